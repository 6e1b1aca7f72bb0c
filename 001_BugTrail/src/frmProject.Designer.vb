Partial Class frmProject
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents gbProject As System.Windows.Forms.GroupBox
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents dtpEnddate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEnddate As System.Windows.Forms.Label
    Friend WithEvents lblStartdate As System.Windows.Forms.Label
    Friend WithEvents cmbProject As System.Windows.Forms.ComboBox
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents cmbCustomer As System.Windows.Forms.ComboBox
    Friend WithEvents gbContacts As System.Windows.Forms.GroupBox
    Friend WithEvents btnaddcontact As System.Windows.Forms.Button
    Friend WithEvents cmbContact As System.Windows.Forms.ComboBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents btnDeletecontact As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblProjects As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnContacts As System.Windows.Forms.Button
    Friend WithEvents dtgContacts As System.Windows.Forms.DataGrid
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents txtShortName As System.Windows.Forms.TextBox
    Friend WithEvents lblShortName As System.Windows.Forms.Label
    Friend WithEvents txtProject As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ProjectsHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents btnDeActivate As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbProject = New System.Windows.Forms.GroupBox()
        Me.btnDeActivate = New System.Windows.Forms.Button()
        Me.lblShortName = New System.Windows.Forms.Label()
        Me.txtShortName = New System.Windows.Forms.TextBox()
        Me.lblProject = New System.Windows.Forms.Label()
        Me.txtProject = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.cmbCustomer = New System.Windows.Forms.ComboBox()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.lblRemarks = New System.Windows.Forms.Label()
        Me.dtpEnddate = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartdate = New System.Windows.Forms.DateTimePicker()
        Me.lblEnddate = New System.Windows.Forms.Label()
        Me.lblStartdate = New System.Windows.Forms.Label()
        Me.cmbProject = New System.Windows.Forms.ComboBox()
        Me.lblProjects = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.gbContacts = New System.Windows.Forms.GroupBox()
        Me.btnContacts = New System.Windows.Forms.Button()
        Me.btnaddcontact = New System.Windows.Forms.Button()
        Me.cmbContact = New System.Windows.Forms.ComboBox()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.dtgContacts = New System.Windows.Forms.DataGrid()
        Me.btnDeletecontact = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ProjectsHelp = New System.Windows.Forms.HelpProvider()
        Me.gbProject.SuspendLayout()
        Me.gbContacts.SuspendLayout()
        CType(Me.dtgContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbProject
        '
        Me.gbProject.Controls.Add(Me.btnDeActivate)
        Me.gbProject.Controls.Add(Me.lblShortName)
        Me.gbProject.Controls.Add(Me.txtShortName)
        Me.gbProject.Controls.Add(Me.lblProject)
        Me.gbProject.Controls.Add(Me.txtProject)
        Me.gbProject.Controls.Add(Me.btnClose)
        Me.gbProject.Controls.Add(Me.btnSave)
        Me.gbProject.Controls.Add(Me.btnDelete)
        Me.gbProject.Controls.Add(Me.cmbCustomer)
        Me.gbProject.Controls.Add(Me.lblCustomer)
        Me.gbProject.Controls.Add(Me.txtRemarks)
        Me.gbProject.Controls.Add(Me.lblRemarks)
        Me.gbProject.Controls.Add(Me.dtpEnddate)
        Me.gbProject.Controls.Add(Me.dtpStartdate)
        Me.gbProject.Controls.Add(Me.lblEnddate)
        Me.gbProject.Controls.Add(Me.lblStartdate)
        Me.gbProject.Controls.Add(Me.cmbProject)
        Me.gbProject.Controls.Add(Me.lblProjects)
        Me.gbProject.Controls.Add(Me.GroupBox2)
        Me.gbProject.Controls.Add(Me.gbContacts)
        Me.gbProject.Controls.Add(Me.GroupBox1)
        Me.gbProject.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbProject.Location = New System.Drawing.Point(197, 56)
        Me.gbProject.Name = "gbProject"
        Me.gbProject.Size = New System.Drawing.Size(428, 482)
        Me.gbProject.TabIndex = 55
        Me.gbProject.TabStop = False
        '
        'btnDeActivate
        '
        Me.btnDeActivate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDeActivate.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeActivate.Location = New System.Drawing.Point(219, 449)
        Me.btnDeActivate.Name = "btnDeActivate"
        Me.btnDeActivate.Size = New System.Drawing.Size(88, 25)
        Me.btnDeActivate.TabIndex = 10
        Me.btnDeActivate.Text = "De&activate"
        '
        'lblShortName
        '
        Me.lblShortName.AutoSize = True
        Me.lblShortName.Location = New System.Drawing.Point(15, 90)
        Me.lblShortName.Name = "lblShortName"
        Me.lblShortName.Size = New System.Drawing.Size(76, 18)
        Me.lblShortName.TabIndex = 4
        Me.lblShortName.Text = "Short Name"
        '
        'txtShortName
        '
        Me.txtShortName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShortName.Location = New System.Drawing.Point(95, 88)
        Me.txtShortName.MaxLength = 5
        Me.txtShortName.Name = "txtShortName"
        Me.txtShortName.Size = New System.Drawing.Size(112, 23)
        Me.txtShortName.TabIndex = 2
        '
        'lblProject
        '
        Me.lblProject.AutoSize = True
        Me.lblProject.Location = New System.Drawing.Point(15, 58)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(50, 18)
        Me.lblProject.TabIndex = 2
        Me.lblProject.Text = "Project"
        '
        'txtProject
        '
        Me.txtProject.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProject.Location = New System.Drawing.Point(95, 56)
        Me.txtProject.MaxLength = 50
        Me.txtProject.Name = "txtProject"
        Me.txtProject.Size = New System.Drawing.Size(321, 23)
        Me.txtProject.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(317, 449)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 25)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "&Close"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(23, 449)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 25)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "&Save"
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(121, 449)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(88, 25)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "&Delete"
        '
        'cmbCustomer
        '
        Me.cmbCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomer.Location = New System.Drawing.Point(95, 152)
        Me.cmbCustomer.Name = "cmbCustomer"
        Me.cmbCustomer.Size = New System.Drawing.Size(321, 26)
        Me.cmbCustomer.TabIndex = 5
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Location = New System.Drawing.Point(15, 154)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(68, 18)
        Me.lblCustomer.TabIndex = 10
        Me.lblCustomer.Text = "Customer "
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(95, 184)
        Me.txtRemarks.MaxLength = 300
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(321, 46)
        Me.txtRemarks.TabIndex = 6
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.Location = New System.Drawing.Point(15, 184)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(59, 18)
        Me.lblRemarks.TabIndex = 12
        Me.lblRemarks.Text = "Remarks"
        '
        'dtpEnddate
        '
        Me.dtpEnddate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpEnddate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEnddate.Location = New System.Drawing.Point(290, 120)
        Me.dtpEnddate.Name = "dtpEnddate"
        Me.dtpEnddate.ShowCheckBox = True
        Me.dtpEnddate.Size = New System.Drawing.Size(126, 23)
        Me.dtpEnddate.TabIndex = 4
        '
        'dtpStartdate
        '
        Me.dtpStartdate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpStartdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartdate.Location = New System.Drawing.Point(95, 120)
        Me.dtpStartdate.Name = "dtpStartdate"
        Me.dtpStartdate.ShowCheckBox = True
        Me.dtpStartdate.Size = New System.Drawing.Size(128, 23)
        Me.dtpStartdate.TabIndex = 3
        '
        'lblEnddate
        '
        Me.lblEnddate.AutoSize = True
        Me.lblEnddate.Location = New System.Drawing.Point(226, 122)
        Me.lblEnddate.Name = "lblEnddate"
        Me.lblEnddate.Size = New System.Drawing.Size(60, 18)
        Me.lblEnddate.TabIndex = 8
        Me.lblEnddate.Text = "End Date"
        '
        'lblStartdate
        '
        Me.lblStartdate.AutoSize = True
        Me.lblStartdate.Location = New System.Drawing.Point(15, 122)
        Me.lblStartdate.Name = "lblStartdate"
        Me.lblStartdate.Size = New System.Drawing.Size(68, 18)
        Me.lblStartdate.TabIndex = 6
        Me.lblStartdate.Text = "Start Date"
        '
        'cmbProject
        '
        Me.cmbProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProject.Location = New System.Drawing.Point(95, 24)
        Me.cmbProject.Name = "cmbProject"
        Me.cmbProject.Size = New System.Drawing.Size(321, 26)
        Me.cmbProject.TabIndex = 0
        '
        'lblProjects
        '
        Me.lblProjects.AutoSize = True
        Me.lblProjects.Location = New System.Drawing.Point(15, 28)
        Me.lblProjects.Name = "lblProjects"
        Me.lblProjects.Size = New System.Drawing.Size(56, 18)
        Me.lblProjects.TabIndex = 0
        Me.lblProjects.Text = "Projects"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(1, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(426, 232)
        Me.GroupBox2.TabIndex = 88
        Me.GroupBox2.TabStop = False
        '
        'gbContacts
        '
        Me.gbContacts.Controls.Add(Me.btnContacts)
        Me.gbContacts.Controls.Add(Me.btnaddcontact)
        Me.gbContacts.Controls.Add(Me.cmbContact)
        Me.gbContacts.Controls.Add(Me.lblContact)
        Me.gbContacts.Controls.Add(Me.dtgContacts)
        Me.gbContacts.Controls.Add(Me.btnDeletecontact)
        Me.gbContacts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbContacts.Location = New System.Drawing.Point(1, 233)
        Me.gbContacts.Name = "gbContacts"
        Me.gbContacts.Size = New System.Drawing.Size(426, 206)
        Me.gbContacts.TabIndex = 7
        Me.gbContacts.TabStop = False
        Me.gbContacts.Text = "Contacts"
        '
        'btnContacts
        '
        Me.btnContacts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnContacts.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContacts.Location = New System.Drawing.Point(320, 24)
        Me.btnContacts.Name = "btnContacts"
        Me.btnContacts.Size = New System.Drawing.Size(88, 24)
        Me.btnContacts.TabIndex = 3
        Me.btnContacts.Text = "Con&tacts..."
        '
        'btnaddcontact
        '
        Me.btnaddcontact.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnaddcontact.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaddcontact.Location = New System.Drawing.Point(256, 24)
        Me.btnaddcontact.Name = "btnaddcontact"
        Me.btnaddcontact.Size = New System.Drawing.Size(32, 24)
        Me.btnaddcontact.TabIndex = 1
        Me.btnaddcontact.Text = "+"
        '
        'cmbContact
        '
        Me.cmbContact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContact.Location = New System.Drawing.Point(80, 24)
        Me.cmbContact.Name = "cmbContact"
        Me.cmbContact.Size = New System.Drawing.Size(176, 26)
        Me.cmbContact.TabIndex = 0
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.Location = New System.Drawing.Point(15, 31)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(53, 18)
        Me.lblContact.TabIndex = 0
        Me.lblContact.Text = "Contact"
        '
        'dtgContacts
        '
        Me.dtgContacts.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.dtgContacts.CaptionVisible = False
        Me.dtgContacts.DataMember = ""
        Me.dtgContacts.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtgContacts.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dtgContacts.Location = New System.Drawing.Point(16, 56)
        Me.dtgContacts.Name = "dtgContacts"
        Me.dtgContacts.ReadOnly = True
        Me.dtgContacts.Size = New System.Drawing.Size(395, 136)
        Me.dtgContacts.TabIndex = 4
        '
        'btnDeletecontact
        '
        Me.btnDeletecontact.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDeletecontact.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeletecontact.Location = New System.Drawing.Point(288, 24)
        Me.btnDeletecontact.Name = "btnDeletecontact"
        Me.btnDeletecontact.Size = New System.Drawing.Size(32, 24)
        Me.btnDeletecontact.TabIndex = 2
        Me.btnDeletecontact.Text = "-"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(1, 431)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(426, 50)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        '
        'ProjectsHelp
        '
        Me.ProjectsHelp.HelpNamespace = "BugTrail.chm"
        '
        'frmProject
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.Controls.Add(Me.gbProject)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ProjectsHelp.SetHelpKeyword(Me, "Masters\Soltazo_projects.htm")
        Me.ProjectsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmProject"
        Me.ProjectsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Projects Master"
        Me.gbProject.ResumeLayout(False)
        Me.gbProject.PerformLayout()
        Me.gbContacts.ResumeLayout(False)
        Me.gbContacts.PerformLayout()
        CType(Me.dtgContacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
