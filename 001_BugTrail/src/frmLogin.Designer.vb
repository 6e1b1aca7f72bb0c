Partial Class frmLogin
Inherits System.Windows.Forms.Form

Friend WithEvents txtServerName As System.Windows.Forms.TextBox
Friend WithEvents lblServerName As System.Windows.Forms.Label
Friend WithEvents btnSNChange As System.Windows.Forms.Button
Friend WithEvents txtNewServerName As System.Windows.Forms.TextBox
Friend WithEvents lblNewServerName As System.Windows.Forms.Label
Friend WithEvents txtDBName As System.Windows.Forms.TextBox
Friend WithEvents lblDBName As System.Windows.Forms.Label
Friend WithEvents txtNewDBName As System.Windows.Forms.TextBox
Friend WithEvents lblNewDBName As System.Windows.Forms.Label
Friend WithEvents llbDorlefen As System.Windows.Forms.LinkLabel
Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
Friend WithEvents btnDetails As System.Windows.Forms.Button
Friend WithEvents btnCancel As System.Windows.Forms.Button
Friend WithEvents btnOk As System.Windows.Forms.Button
Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
Friend WithEvents txtPassword As System.Windows.Forms.TextBox
Friend WithEvents txtUserName As System.Windows.Forms.TextBox
Friend WithEvents LoginHelp As System.Windows.Forms.HelpProvider
Friend WithEvents lblPassword As System.Windows.Forms.Label
Friend WithEvents lblLoginId As System.Windows.Forms.Label
Friend WithEvents btnAbout As System.Windows.Forms.Button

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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
    Me.txtServerName = New System.Windows.Forms.TextBox
    Me.lblServerName = New System.Windows.Forms.Label
    Me.btnSNChange = New System.Windows.Forms.Button
    Me.txtNewServerName = New System.Windows.Forms.TextBox
    Me.lblNewServerName = New System.Windows.Forms.Label
    Me.txtDBName = New System.Windows.Forms.TextBox
    Me.lblDBName = New System.Windows.Forms.Label
    Me.txtNewDBName = New System.Windows.Forms.TextBox
    Me.lblNewDBName = New System.Windows.Forms.Label
    Me.llbDorlefen = New System.Windows.Forms.LinkLabel
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.btnAbout = New System.Windows.Forms.Button
    Me.btnDetails = New System.Windows.Forms.Button
    Me.btnCancel = New System.Windows.Forms.Button
    Me.btnOk = New System.Windows.Forms.Button
    Me.GroupBox4 = New System.Windows.Forms.GroupBox
    Me.lblPassword = New System.Windows.Forms.Label
    Me.lblLoginId = New System.Windows.Forms.Label
    Me.txtPassword = New System.Windows.Forms.TextBox
    Me.txtUserName = New System.Windows.Forms.TextBox
    Me.LoginHelp = New System.Windows.Forms.HelpProvider
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    Me.SuspendLayout()
    '
    'txtServerName
    '
    Me.txtServerName.Enabled = False
    Me.txtServerName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtServerName.Location = New System.Drawing.Point(144, 244)
    Me.txtServerName.Name = "txtServerName"
    Me.txtServerName.Size = New System.Drawing.Size(161, 23)
    Me.txtServerName.TabIndex = 11
    '
    'lblServerName
    '
    Me.lblServerName.AutoSize = True
    Me.lblServerName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblServerName.Location = New System.Drawing.Point(32, 244)
    Me.lblServerName.Name = "lblServerName"
    Me.lblServerName.Size = New System.Drawing.Size(83, 18)
    Me.lblServerName.TabIndex = 10
    Me.lblServerName.Text = "Server Name"
    '
    'btnSNChange
    '
    Me.btnSNChange.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnSNChange.Location = New System.Drawing.Point(232, 380)
    Me.btnSNChange.Name = "btnSNChange"
    Me.btnSNChange.Size = New System.Drawing.Size(72, 24)
    Me.btnSNChange.TabIndex = 18
    Me.btnSNChange.TabStop = False
    Me.btnSNChange.Text = "Connect"
    '
    'txtNewServerName
    '
    Me.txtNewServerName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtNewServerName.Location = New System.Drawing.Point(144, 308)
    Me.txtNewServerName.Name = "txtNewServerName"
    Me.txtNewServerName.Size = New System.Drawing.Size(161, 23)
    Me.txtNewServerName.TabIndex = 15
    Me.txtNewServerName.TabStop = False
    '
    'lblNewServerName
    '
    Me.lblNewServerName.AutoSize = True
    Me.lblNewServerName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblNewServerName.Location = New System.Drawing.Point(32, 308)
    Me.lblNewServerName.Name = "lblNewServerName"
    Me.lblNewServerName.Size = New System.Drawing.Size(111, 18)
    Me.lblNewServerName.TabIndex = 14
    Me.lblNewServerName.Text = "New Server Name"
    '
    'txtDBName
    '
    Me.txtDBName.Enabled = False
    Me.txtDBName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtDBName.Location = New System.Drawing.Point(144, 276)
    Me.txtDBName.Name = "txtDBName"
    Me.txtDBName.Size = New System.Drawing.Size(161, 23)
    Me.txtDBName.TabIndex = 13
    '
    'lblDBName
    '
    Me.lblDBName.AutoSize = True
    Me.lblDBName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDBName.Location = New System.Drawing.Point(32, 276)
    Me.lblDBName.Name = "lblDBName"
    Me.lblDBName.Size = New System.Drawing.Size(99, 18)
    Me.lblDBName.TabIndex = 12
    Me.lblDBName.Text = "Database Name"
    '
    'txtNewDBName
    '
    Me.txtNewDBName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtNewDBName.Location = New System.Drawing.Point(144, 344)
    Me.txtNewDBName.Name = "txtNewDBName"
    Me.txtNewDBName.Size = New System.Drawing.Size(161, 23)
    Me.txtNewDBName.TabIndex = 17
    Me.txtNewDBName.TabStop = False
    '
    'lblNewDBName
    '
    Me.lblNewDBName.AutoSize = True
    Me.lblNewDBName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblNewDBName.Location = New System.Drawing.Point(32, 344)
    Me.lblNewDBName.Name = "lblNewDBName"
    Me.lblNewDBName.Size = New System.Drawing.Size(90, 18)
    Me.lblNewDBName.TabIndex = 16
    Me.lblNewDBName.Text = "New Database"
    '
    'llbDorlefen
    '
    Me.llbDorlefen.ActiveLinkColor = System.Drawing.Color.Red
    Me.llbDorlefen.BackColor = System.Drawing.SystemColors.Control
    Me.llbDorlefen.Cursor = System.Windows.Forms.Cursors.Hand
    Me.llbDorlefen.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.llbDorlefen.Image = CType(resources.GetObject("llbDorlefen.Image"), System.Drawing.Image)
    Me.llbDorlefen.Location = New System.Drawing.Point(225, 4)
    Me.llbDorlefen.Name = "llbDorlefen"
    Me.llbDorlefen.Size = New System.Drawing.Size(111, 31)
    Me.llbDorlefen.TabIndex = 102
    Me.llbDorlefen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.btnAbout)
    Me.GroupBox2.Controls.Add(Me.btnDetails)
    Me.GroupBox2.Controls.Add(Me.btnCancel)
    Me.GroupBox2.Controls.Add(Me.btnOk)
    Me.GroupBox2.Location = New System.Drawing.Point(16, 116)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(321, 56)
    Me.GroupBox2.TabIndex = 1
    Me.GroupBox2.TabStop = False
    '
    'btnAbout
    '
    Me.btnAbout.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnAbout.Location = New System.Drawing.Point(12, 20)
    Me.btnAbout.Name = "btnAbout"
    Me.btnAbout.Size = New System.Drawing.Size(88, 27)
    Me.btnAbout.TabIndex = 0
    Me.btnAbout.Text = "&About"
    '
    'btnDetails
    '
    Me.btnDetails.Enabled = False
    Me.btnDetails.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnDetails.Location = New System.Drawing.Point(288, 0)
    Me.btnDetails.Name = "btnDetails"
    Me.btnDetails.Size = New System.Drawing.Size(88, 27)
    Me.btnDetails.TabIndex = 9
    Me.btnDetails.TabStop = False
    Me.btnDetails.Text = "D&etails"
    Me.btnDetails.Visible = False
    '
    'btnCancel
    '
    Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancel.Location = New System.Drawing.Point(220, 20)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(88, 27)
    Me.btnCancel.TabIndex = 2
    Me.btnCancel.Text = "&Close"
    '
    'btnOk
    '
    Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnOk.Location = New System.Drawing.Point(116, 20)
    Me.btnOk.Name = "btnOk"
    Me.btnOk.Size = New System.Drawing.Size(88, 27)
    Me.btnOk.TabIndex = 1
    Me.btnOk.Text = "&OK"
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.lblPassword)
    Me.GroupBox4.Controls.Add(Me.lblLoginId)
    Me.GroupBox4.Controls.Add(Me.txtPassword)
    Me.GroupBox4.Controls.Add(Me.txtUserName)
    Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.GroupBox4.Location = New System.Drawing.Point(16, 12)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(321, 112)
    Me.GroupBox4.TabIndex = 0
    Me.GroupBox4.TabStop = False
    '
    'lblPassword
    '
    Me.lblPassword.AutoSize = True
    Me.lblPassword.Font = New System.Drawing.Font("Trebuchet MS", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPassword.Location = New System.Drawing.Point(16, 74)
    Me.lblPassword.Name = "lblPassword"
    Me.lblPassword.Size = New System.Drawing.Size(67, 18)
    Me.lblPassword.TabIndex = 2
    Me.lblPassword.Text = "Password"
    '
    'lblLoginId
    '
    Me.lblLoginId.AutoSize = True
    Me.lblLoginId.Font = New System.Drawing.Font("Trebuchet MS", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblLoginId.Location = New System.Drawing.Point(16, 42)
    Me.lblLoginId.Name = "lblLoginId"
    Me.lblLoginId.Size = New System.Drawing.Size(75, 18)
    Me.lblLoginId.TabIndex = 0
    Me.lblLoginId.Text = "User Name"
    '
    'txtPassword
    '
    Me.txtPassword.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LoginHelp.SetHelpString(Me.txtPassword, """Please enter a valid password (case sensitive)""")
    Me.txtPassword.Location = New System.Drawing.Point(120, 72)
    Me.txtPassword.MaxLength = 20
    Me.txtPassword.Name = "txtPassword"
    Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.LoginHelp.SetShowHelp(Me.txtPassword, True)
    Me.txtPassword.Size = New System.Drawing.Size(176, 23)
    Me.txtPassword.TabIndex = 3
    '
    'txtUserName
    '
    Me.txtUserName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LoginHelp.SetHelpString(Me.txtUserName, """Please enter a valid User Name (case sensitive)""")
    Me.txtUserName.Location = New System.Drawing.Point(120, 40)
    Me.txtUserName.MaxLength = 20
    Me.txtUserName.Name = "txtUserName"
    Me.LoginHelp.SetShowHelp(Me.txtUserName, True)
    Me.txtUserName.Size = New System.Drawing.Size(176, 23)
    Me.txtUserName.TabIndex = 1
    '
    'frmLogin
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
    Me.ClientSize = New System.Drawing.Size(354, 180)
    Me.Controls.Add(Me.llbDorlefen)
    Me.Controls.Add(Me.txtNewDBName)
    Me.Controls.Add(Me.lblNewDBName)
    Me.Controls.Add(Me.txtDBName)
    Me.Controls.Add(Me.lblDBName)
    Me.Controls.Add(Me.txtNewServerName)
    Me.Controls.Add(Me.lblNewServerName)
    Me.Controls.Add(Me.txtServerName)
    Me.Controls.Add(Me.lblServerName)
    Me.Controls.Add(Me.btnSNChange)
    Me.Controls.Add(Me.GroupBox4)
    Me.Controls.Add(Me.GroupBox2)
    Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmLogin"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Login - Bug Trail"
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub

End Class
