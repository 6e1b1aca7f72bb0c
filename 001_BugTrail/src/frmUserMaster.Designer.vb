Partial Class frmUserMaster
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
   Friend WithEvents gbUserMaster As System.Windows.Forms.GroupBox
   Friend WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents Label3 As System.Windows.Forms.Label
   Friend WithEvents Label6 As System.Windows.Forms.Label
   Friend WithEvents txtLoginName As System.Windows.Forms.TextBox
   Friend WithEvents txtUserName As System.Windows.Forms.TextBox
   Friend WithEvents Label5 As System.Windows.Forms.Label
   Friend WithEvents cmbContacts As System.Windows.Forms.ComboBox
   Friend WithEvents cmbRoles As System.Windows.Forms.ComboBox
   Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
   Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
   Friend WithEvents btnSave As System.Windows.Forms.Button
   Friend WithEvents Label4 As System.Windows.Forms.Label
   Friend WithEvents cmbAllUsers As System.Windows.Forms.ComboBox
   Friend WithEvents btnDelete As System.Windows.Forms.Button
   Friend WithEvents btnClose As System.Windows.Forms.Button
   Friend WithEvents UsersHelp As System.Windows.Forms.HelpProvider
   Friend WithEvents Label7 As System.Windows.Forms.Label
   Friend WithEvents txtConfPassword As System.Windows.Forms.TextBox
   Friend WithEvents txtPassword As System.Windows.Forms.TextBox
   Friend WithEvents btnDeactivate As System.Windows.Forms.Button
   Friend WithEvents btnProjects As System.Windows.Forms.Button
   Friend WithEvents btnChangePassword As System.Windows.Forms.Button
   <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
       Me.gbUserMaster = New System.Windows.Forms.GroupBox
       Me.btnChangePassword = New System.Windows.Forms.Button
       Me.btnProjects = New System.Windows.Forms.Button
       Me.txtConfPassword = New System.Windows.Forms.TextBox
       Me.Label7 = New System.Windows.Forms.Label
       Me.cmbAllUsers = New System.Windows.Forms.ComboBox
       Me.Label4 = New System.Windows.Forms.Label
       Me.cmbRoles = New System.Windows.Forms.ComboBox
       Me.cmbContacts = New System.Windows.Forms.ComboBox
       Me.txtPassword = New System.Windows.Forms.TextBox
       Me.txtUserName = New System.Windows.Forms.TextBox
       Me.txtLoginName = New System.Windows.Forms.TextBox
       Me.Label6 = New System.Windows.Forms.Label
       Me.Label5 = New System.Windows.Forms.Label
       Me.Label3 = New System.Windows.Forms.Label
       Me.Label2 = New System.Windows.Forms.Label
       Me.Label1 = New System.Windows.Forms.Label
       Me.GroupBox1 = New System.Windows.Forms.GroupBox
       Me.btnDeactivate = New System.Windows.Forms.Button
       Me.btnClose = New System.Windows.Forms.Button
       Me.btnDelete = New System.Windows.Forms.Button
       Me.btnSave = New System.Windows.Forms.Button
       Me.GroupBox2 = New System.Windows.Forms.GroupBox
       Me.UsersHelp = New System.Windows.Forms.HelpProvider
       Me.gbUserMaster.SuspendLayout()
       Me.GroupBox1.SuspendLayout()
       Me.SuspendLayout()
       '
       'gbUserMaster
       '
       Me.gbUserMaster.Controls.Add(Me.btnChangePassword)
       Me.gbUserMaster.Controls.Add(Me.btnProjects)
       Me.gbUserMaster.Controls.Add(Me.txtConfPassword)
       Me.gbUserMaster.Controls.Add(Me.Label7)
       Me.gbUserMaster.Controls.Add(Me.cmbAllUsers)
       Me.gbUserMaster.Controls.Add(Me.Label4)
       Me.gbUserMaster.Controls.Add(Me.cmbRoles)
       Me.gbUserMaster.Controls.Add(Me.cmbContacts)
       Me.gbUserMaster.Controls.Add(Me.txtPassword)
       Me.gbUserMaster.Controls.Add(Me.txtUserName)
       Me.gbUserMaster.Controls.Add(Me.txtLoginName)
       Me.gbUserMaster.Controls.Add(Me.Label6)
       Me.gbUserMaster.Controls.Add(Me.Label5)
       Me.gbUserMaster.Controls.Add(Me.Label3)
       Me.gbUserMaster.Controls.Add(Me.Label2)
       Me.gbUserMaster.Controls.Add(Me.Label1)
       Me.gbUserMaster.Controls.Add(Me.GroupBox1)
       Me.gbUserMaster.Controls.Add(Me.GroupBox2)
       Me.gbUserMaster.Location = New System.Drawing.Point(112, 56)
       Me.gbUserMaster.Name = "gbUserMaster"
       Me.gbUserMaster.Size = New System.Drawing.Size(424, 328)
       Me.gbUserMaster.TabIndex = 0
       Me.gbUserMaster.TabStop = False
       '
       'btnChangePassword
       '
       Me.btnChangePassword.Enabled = False
       Me.btnChangePassword.FlatStyle = System.Windows.Forms.FlatStyle.System
       Me.btnChangePassword.Location = New System.Drawing.Point(341, 118)
       Me.btnChangePassword.Name = "btnChangePassword"
       Me.btnChangePassword.Size = New System.Drawing.Size(76, 26)
       Me.btnChangePassword.TabIndex = 10
       Me.btnChangePassword.Text = "Chan&ge"
       '
       'btnProjects
       '
       Me.btnProjects.FlatStyle = System.Windows.Forms.FlatStyle.System
       Me.btnProjects.Location = New System.Drawing.Point(341, 24)
       Me.btnProjects.Name = "btnProjects"
       Me.btnProjects.Size = New System.Drawing.Size(76, 26)
       Me.btnProjects.TabIndex = 3
       Me.btnProjects.Text = "&Projects"
       '
       'txtConfPassword
       '
       Me.txtConfPassword.Location = New System.Drawing.Point(128, 151)
       Me.txtConfPassword.MaxLength = 20
       Me.txtConfPassword.Name = "txtConfPassword"
       Me.txtConfPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
       Me.txtConfPassword.Size = New System.Drawing.Size(215, 23)
       Me.txtConfPassword.TabIndex = 12
       '
       'Label7
       '
       Me.Label7.AutoSize = True
       Me.Label7.Location = New System.Drawing.Point(16, 153)
       Me.Label7.Name = "Label7"
       Me.Label7.Size = New System.Drawing.Size(117, 18)
       Me.Label7.TabIndex = 11
       Me.Label7.Text = "Confirm password "
       '
       'cmbAllUsers
       '
       Me.cmbAllUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
       Me.cmbAllUsers.Location = New System.Drawing.Point(128, 24)
       Me.cmbAllUsers.Name = "cmbAllUsers"
       Me.cmbAllUsers.Size = New System.Drawing.Size(215, 26)
       Me.cmbAllUsers.TabIndex = 2
       '
       'Label4
       '
       Me.Label4.AutoSize = True
       Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
       Me.Label4.Location = New System.Drawing.Point(16, 28)
       Me.Label4.Name = "Label4"
       Me.Label4.Size = New System.Drawing.Size(58, 18)
       Me.Label4.TabIndex = 1
       Me.Label4.Text = "All Users"
       '
       'cmbRoles
       '
       Me.cmbRoles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
       Me.cmbRoles.Location = New System.Drawing.Point(128, 216)
       Me.cmbRoles.Name = "cmbRoles"
       Me.cmbRoles.Size = New System.Drawing.Size(288, 26)
       Me.cmbRoles.TabIndex = 16
       '
       'cmbContacts
       '
       Me.cmbContacts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
       Me.cmbContacts.Location = New System.Drawing.Point(128, 182)
       Me.cmbContacts.Name = "cmbContacts"
       Me.cmbContacts.Size = New System.Drawing.Size(288, 26)
       Me.cmbContacts.TabIndex = 14
       '
       'txtPassword
       '
       Me.txtPassword.Location = New System.Drawing.Point(128, 120)
       Me.txtPassword.MaxLength = 20
       Me.txtPassword.Name = "txtPassword"
       Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
       Me.txtPassword.Size = New System.Drawing.Size(215, 23)
       Me.txtPassword.TabIndex = 9
       '
       'txtUserName
       '
       Me.txtUserName.Location = New System.Drawing.Point(128, 58)
       Me.txtUserName.MaxLength = 20
       Me.txtUserName.Name = "txtUserName"
       Me.txtUserName.Size = New System.Drawing.Size(288, 23)
       Me.txtUserName.TabIndex = 5
       '
       'txtLoginName
       '
       Me.txtLoginName.Location = New System.Drawing.Point(128, 89)
       Me.txtLoginName.MaxLength = 20
       Me.txtLoginName.Name = "txtLoginName"
       Me.txtLoginName.Size = New System.Drawing.Size(288, 23)
       Me.txtLoginName.TabIndex = 7
       '
       'Label6
       '
       Me.Label6.AutoSize = True
       Me.Label6.Location = New System.Drawing.Point(16, 220)
       Me.Label6.Name = "Label6"
       Me.Label6.Size = New System.Drawing.Size(33, 18)
       Me.Label6.TabIndex = 15
       Me.Label6.Text = "Role"
       '
       'Label5
       '
       Me.Label5.AutoSize = True
       Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
       Me.Label5.Location = New System.Drawing.Point(16, 186)
       Me.Label5.Name = "Label5"
       Me.Label5.Size = New System.Drawing.Size(90, 18)
       Me.Label5.TabIndex = 13
       Me.Label5.Text = "Contact Name"
       '
       'Label3
       '
       Me.Label3.AutoSize = True
       Me.Label3.Location = New System.Drawing.Point(16, 122)
       Me.Label3.Name = "Label3"
       Me.Label3.Size = New System.Drawing.Size(62, 18)
       Me.Label3.TabIndex = 8
       Me.Label3.Text = "Password"
       '
       'Label2
       '
       Me.Label2.AutoSize = True
       Me.Label2.Location = New System.Drawing.Point(16, 60)
       Me.Label2.Name = "Label2"
       Me.Label2.Size = New System.Drawing.Size(41, 18)
       Me.Label2.TabIndex = 4
       Me.Label2.Text = "Name"
       '
       'Label1
       '
       Me.Label1.AutoSize = True
       Me.Label1.Location = New System.Drawing.Point(16, 91)
       Me.Label1.Name = "Label1"
       Me.Label1.Size = New System.Drawing.Size(77, 18)
       Me.Label1.TabIndex = 6
       Me.Label1.Text = "Login Name"
       '
       'GroupBox1
       '
       Me.GroupBox1.Controls.Add(Me.btnDeactivate)
       Me.GroupBox1.Controls.Add(Me.btnClose)
       Me.GroupBox1.Controls.Add(Me.btnDelete)
       Me.GroupBox1.Controls.Add(Me.btnSave)
       Me.GroupBox1.Location = New System.Drawing.Point(0, 256)
       Me.GroupBox1.Name = "GroupBox1"
       Me.GroupBox1.Size = New System.Drawing.Size(424, 72)
       Me.GroupBox1.TabIndex = 17
       Me.GroupBox1.TabStop = False
       '
       'btnDeactivate
       '
       Me.btnDeactivate.FlatStyle = System.Windows.Forms.FlatStyle.System
       Me.btnDeactivate.Location = New System.Drawing.Point(220, 27)
       Me.btnDeactivate.Name = "btnDeactivate"
       Me.btnDeactivate.Size = New System.Drawing.Size(84, 28)
       Me.btnDeactivate.TabIndex = 2
       Me.btnDeactivate.Text = "De&activate"
       '
       'btnClose
       '
       Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
       Me.btnClose.Location = New System.Drawing.Point(312, 27)
       Me.btnClose.Name = "btnClose"
       Me.btnClose.Size = New System.Drawing.Size(80, 28)
       Me.btnClose.TabIndex = 3
       Me.btnClose.Text = "&Close"
       '
       'btnDelete
       '
       Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
       Me.btnDelete.Location = New System.Drawing.Point(132, 27)
       Me.btnDelete.Name = "btnDelete"
       Me.btnDelete.Size = New System.Drawing.Size(80, 28)
       Me.btnDelete.TabIndex = 1
       Me.btnDelete.Text = "&Delete"
       '
       'btnSave
       '
       Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
       Me.btnSave.Location = New System.Drawing.Point(40, 27)
       Me.btnSave.Name = "btnSave"
       Me.btnSave.Size = New System.Drawing.Size(84, 28)
       Me.btnSave.TabIndex = 0
       Me.btnSave.Text = "&Save"
       '
       'GroupBox2
       '
       Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
       Me.GroupBox2.Name = "GroupBox2"
       Me.GroupBox2.Size = New System.Drawing.Size(424, 264)
       Me.GroupBox2.TabIndex = 0
       Me.GroupBox2.TabStop = False
       '
       'UsersHelp
       '
       Me.UsersHelp.HelpNamespace = "BugTrail.chm"
       '
       'frmUserMaster
       '
       Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
       Me.ClientSize = New System.Drawing.Size(1018, 624)
       Me.Controls.Add(Me.gbUserMaster)
       Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
       Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
       Me.UsersHelp.SetHelpKeyword(Me, "Masters\Soltazo_Users.htm")
       Me.UsersHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
       Me.KeyPreview = True
       Me.Name = "frmUserMaster"
       Me.UsersHelp.SetShowHelp(Me, True)
       Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
       Me.Text = "Users Master"
       Me.gbUserMaster.ResumeLayout(False)
       Me.gbUserMaster.PerformLayout()
       Me.GroupBox1.ResumeLayout(False)
       Me.ResumeLayout(False)

   End Sub

End Class
