Partial Public Class frmModule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    Friend WithEvents gbModule As System.Windows.Forms.GroupBox
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents cmbModule As System.Windows.Forms.ComboBox
    Friend WithEvents cmbProject As System.Windows.Forms.ComboBox
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents lblModule As System.Windows.Forms.Label
    Friend WithEvents txtModule As System.Windows.Forms.TextBox
    Friend WithEvents lblModules As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ModulesHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents btnDeActivate As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbModule = New System.Windows.Forms.GroupBox
        Me.btnDeActivate = New System.Windows.Forms.Button
        Me.lblModule = New System.Windows.Forms.Label
        Me.txtModule = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.cmbModule = New System.Windows.Forms.ComboBox
        Me.cmbProject = New System.Windows.Forms.ComboBox
        Me.lblModules = New System.Windows.Forms.Label
        Me.lblProject = New System.Windows.Forms.Label
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.lblRemarks = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.ModulesHelp = New System.Windows.Forms.HelpProvider
        Me.gbModule.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbModule
        '
        Me.gbModule.Controls.Add(Me.btnDeActivate)
        Me.gbModule.Controls.Add(Me.lblModule)
        Me.gbModule.Controls.Add(Me.txtModule)
        Me.gbModule.Controls.Add(Me.btnClose)
        Me.gbModule.Controls.Add(Me.btnSave)
        Me.gbModule.Controls.Add(Me.btnDelete)
        Me.gbModule.Controls.Add(Me.cmbModule)
        Me.gbModule.Controls.Add(Me.cmbProject)
        Me.gbModule.Controls.Add(Me.lblModules)
        Me.gbModule.Controls.Add(Me.lblProject)
        Me.gbModule.Controls.Add(Me.txtRemarks)
        Me.gbModule.Controls.Add(Me.lblRemarks)
        Me.gbModule.Controls.Add(Me.GroupBox2)
        Me.gbModule.Controls.Add(Me.GroupBox1)
        Me.gbModule.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbModule.Location = New System.Drawing.Point(272, 112)
        Me.gbModule.Name = "gbModule"
        Me.gbModule.Size = New System.Drawing.Size(360, 252)
        Me.gbModule.TabIndex = 42
        Me.gbModule.TabStop = False
        '
        'btnDeActivate
        '
        Me.btnDeActivate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDeActivate.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeActivate.Location = New System.Drawing.Point(184, 213)
        Me.btnDeActivate.Name = "btnDeActivate"
        Me.btnDeActivate.Size = New System.Drawing.Size(80, 27)
        Me.btnDeActivate.TabIndex = 10
        Me.btnDeActivate.Text = "De&activate"
        '
        'lblModule
        '
        Me.lblModule.AutoSize = True
        Me.lblModule.Location = New System.Drawing.Point(16, 68)
        Me.lblModule.Name = "lblModule"
        Me.lblModule.Size = New System.Drawing.Size(49, 18)
        Me.lblModule.TabIndex = 2
        Me.lblModule.Text = "Module"
        '
        'txtModule
        '
        Me.txtModule.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModule.Location = New System.Drawing.Point(80, 66)
        Me.txtModule.MaxLength = 50
        Me.txtModule.Name = "txtModule"
        Me.txtModule.Size = New System.Drawing.Size(256, 23)
        Me.txtModule.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(272, 213)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 27)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "&Close"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(8, 213)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 27)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "&Save"
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(96, 213)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(80, 27)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "&Delete"
        '
        'cmbModule
        '
        Me.cmbModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModule.Location = New System.Drawing.Point(80, 32)
        Me.cmbModule.Name = "cmbModule"
        Me.cmbModule.Size = New System.Drawing.Size(256, 26)
        Me.cmbModule.TabIndex = 1
        '
        'cmbProject
        '
        Me.cmbProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProject.Location = New System.Drawing.Point(80, 97)
        Me.cmbProject.Name = "cmbProject"
        Me.cmbProject.Size = New System.Drawing.Size(256, 26)
        Me.cmbProject.TabIndex = 5
        '
        'lblModules
        '
        Me.lblModules.AutoSize = True
        Me.lblModules.Location = New System.Drawing.Point(16, 36)
        Me.lblModules.Name = "lblModules"
        Me.lblModules.Size = New System.Drawing.Size(55, 18)
        Me.lblModules.TabIndex = 0
        Me.lblModules.Text = "Modules"
        '
        'lblProject
        '
        Me.lblProject.AutoSize = True
        Me.lblProject.Location = New System.Drawing.Point(16, 101)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(54, 18)
        Me.lblProject.TabIndex = 4
        Me.lblProject.Text = "Project "
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(80, 131)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(256, 48)
        Me.txtRemarks.TabIndex = 7
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.Location = New System.Drawing.Point(16, 136)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(59, 18)
        Me.lblRemarks.TabIndex = 6
        Me.lblRemarks.Text = "Remarks"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(0, 1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 194)
        Me.GroupBox2.TabIndex = 101
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(0, 187)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 64)
        Me.GroupBox1.TabIndex = 100
        Me.GroupBox1.TabStop = False
        '
        'btnEdit
        '
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(513, 295)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(72, 24)
        Me.btnEdit.TabIndex = 98
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(433, 295)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 97
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.Visible = False
        '
        'ModulesHelp
        '
        Me.ModulesHelp.HelpNamespace = "BugTrail.chm"
        '
        'frmModule
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.Controls.Add(Me.gbModule)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnAdd)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ModulesHelp.SetHelpKeyword(Me, "Masters\Soltazo_Modules.htm")
        Me.ModulesHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmModule"
        Me.ModulesHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Modules Master"
        Me.gbModule.ResumeLayout(False)
        Me.gbModule.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
