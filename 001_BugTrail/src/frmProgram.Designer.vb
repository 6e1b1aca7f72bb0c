<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgram
	Inherits System.Windows.Forms.Form

	Friend WithEvents gbProgramunit As System.Windows.Forms.GroupBox
	Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents btnSave As System.Windows.Forms.Button
	Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents cmbPrograms As System.Windows.Forms.ComboBox
	Friend WithEvents cmbModule As System.Windows.Forms.ComboBox
	Friend WithEvents cmbProject As System.Windows.Forms.ComboBox
	Friend WithEvents lblProject As System.Windows.Forms.Label
	Friend WithEvents txtProgram As System.Windows.Forms.TextBox
	Friend WithEvents btnEdit As System.Windows.Forms.Button
	Friend WithEvents btnAdd As System.Windows.Forms.Button
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents ProgramsHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents btnDeActivate As System.Windows.Forms.Button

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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbProgramunit = New System.Windows.Forms.GroupBox
        Me.btnDeActivate = New System.Windows.Forms.Button
        Me.txtProgram = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.cmbPrograms = New System.Windows.Forms.ComboBox
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.cmbModule = New System.Windows.Forms.ComboBox
        Me.cmbProject = New System.Windows.Forms.ComboBox
        Me.lblRemarks = New System.Windows.Forms.Label
        Me.lblProject = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.ProgramsHelp = New System.Windows.Forms.HelpProvider
        Me.gbProgramunit.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbProgramunit
        '
        Me.gbProgramunit.Controls.Add(Me.btnDeActivate)
        Me.gbProgramunit.Controls.Add(Me.txtProgram)
        Me.gbProgramunit.Controls.Add(Me.btnClose)
        Me.gbProgramunit.Controls.Add(Me.btnSave)
        Me.gbProgramunit.Controls.Add(Me.btnDelete)
        Me.gbProgramunit.Controls.Add(Me.cmbPrograms)
        Me.gbProgramunit.Controls.Add(Me.txtRemarks)
        Me.gbProgramunit.Controls.Add(Me.cmbModule)
        Me.gbProgramunit.Controls.Add(Me.cmbProject)
        Me.gbProgramunit.Controls.Add(Me.lblRemarks)
        Me.gbProgramunit.Controls.Add(Me.lblProject)
        Me.gbProgramunit.Controls.Add(Me.Label2)
        Me.gbProgramunit.Controls.Add(Me.Label3)
        Me.gbProgramunit.Controls.Add(Me.Label4)
        Me.gbProgramunit.Controls.Add(Me.GroupBox2)
        Me.gbProgramunit.Controls.Add(Me.GroupBox1)
        Me.gbProgramunit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbProgramunit.Location = New System.Drawing.Point(192, 80)
        Me.gbProgramunit.Name = "gbProgramunit"
        Me.gbProgramunit.Size = New System.Drawing.Size(416, 288)
        Me.gbProgramunit.TabIndex = 47
        Me.gbProgramunit.TabStop = False
        '
        'btnDeActivate
        '
        Me.btnDeActivate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDeActivate.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeActivate.Location = New System.Drawing.Point(216, 248)
        Me.btnDeActivate.Name = "btnDeActivate"
        Me.btnDeActivate.Size = New System.Drawing.Size(88, 27)
        Me.btnDeActivate.TabIndex = 7
        Me.btnDeActivate.Text = "De&activate"
        '
        'txtProgram
        '
        Me.txtProgram.Location = New System.Drawing.Point(88, 63)
        Me.txtProgram.MaxLength = 50
        Me.txtProgram.Name = "txtProgram"
        Me.txtProgram.Size = New System.Drawing.Size(312, 23)
        Me.txtProgram.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(312, 248)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 27)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Close"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(24, 248)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 27)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Save"
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(120, 248)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(88, 27)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "&Delete"
        '
        'cmbPrograms
        '
        Me.cmbPrograms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrograms.Location = New System.Drawing.Point(88, 30)
        Me.cmbPrograms.Name = "cmbPrograms"
        Me.cmbPrograms.Size = New System.Drawing.Size(312, 26)
        Me.cmbPrograms.TabIndex = 0
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(88, 159)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(312, 56)
        Me.txtRemarks.TabIndex = 4
        '
        'cmbModule
        '
        Me.cmbModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModule.Location = New System.Drawing.Point(88, 126)
        Me.cmbModule.Name = "cmbModule"
        Me.cmbModule.Size = New System.Drawing.Size(312, 26)
        Me.cmbModule.TabIndex = 3
        '
        'cmbProject
        '
        Me.cmbProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProject.Location = New System.Drawing.Point(88, 93)
        Me.cmbProject.Name = "cmbProject"
        Me.cmbProject.Size = New System.Drawing.Size(312, 26)
        Me.cmbProject.TabIndex = 2
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.Location = New System.Drawing.Point(16, 162)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(59, 18)
        Me.lblRemarks.TabIndex = 8
        Me.lblRemarks.Text = "Remarks"
        '
        'lblProject
        '
        Me.lblProject.AutoSize = True
        Me.lblProject.Location = New System.Drawing.Point(16, 97)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(54, 18)
        Me.lblProject.TabIndex = 4
        Me.lblProject.Text = "Project "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 18)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Module "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Programs"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 18)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Program"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(0, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(416, 230)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(0, 224)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(416, 64)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'btnEdit
        '
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(513, 295)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(72, 24)
        Me.btnEdit.TabIndex = 84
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
        Me.btnAdd.TabIndex = 83
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.Visible = False
        '
        'ProgramsHelp
        '
        Me.ProgramsHelp.HelpNamespace = "BugTrail.chm"
        '
        'frmProgram
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.Controls.Add(Me.gbProgramunit)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnAdd)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ProgramsHelp.SetHelpKeyword(Me, "Masters\Soltazo_Programs.htm")
        Me.ProgramsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmProgram"
        Me.ProgramsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Programs Master"
        Me.gbProgramunit.ResumeLayout(False)
        Me.gbProgramunit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
