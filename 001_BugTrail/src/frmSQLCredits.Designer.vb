Partial Class frmSQLCredits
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
    Friend WithEvents gbSQLCredits As System.Windows.Forms.GroupBox
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents lblDBName As System.Windows.Forms.Label
    Friend WithEvents lblAuthType As System.Windows.Forms.Label
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents txtDBName As System.Windows.Forms.TextBox
    Friend WithEvents cmbAuthType As System.Windows.Forms.ComboBox
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbSQLCredits = New System.Windows.Forms.GroupBox
        Me.lblServerName = New System.Windows.Forms.Label
        Me.lblDBName = New System.Windows.Forms.Label
        Me.lblAuthType = New System.Windows.Forms.Label
        Me.lblLogin = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtServerName = New System.Windows.Forms.TextBox
        Me.txtDBName = New System.Windows.Forms.TextBox
        Me.cmbAuthType = New System.Windows.Forms.ComboBox
        Me.txtLogin = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbSQLCredits.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSQLCredits
        '
        Me.gbSQLCredits.Controls.Add(Me.lblServerName)
        Me.gbSQLCredits.Controls.Add(Me.txtServerName)
        Me.gbSQLCredits.Controls.Add(Me.lblDBName)
        Me.gbSQLCredits.Controls.Add(Me.txtDBName)
        Me.gbSQLCredits.Controls.Add(Me.lblAuthType)
        Me.gbSQLCredits.Controls.Add(Me.cmbAuthType)
        Me.gbSQLCredits.Controls.Add(Me.lblLogin)
        Me.gbSQLCredits.Controls.Add(Me.txtLogin)
        Me.gbSQLCredits.Controls.Add(Me.lblPassword)
        Me.gbSQLCredits.Controls.Add(Me.txtPassword)
        Me.gbSQLCredits.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbSQLCredits.Location = New System.Drawing.Point(16, 8)
        Me.gbSQLCredits.Name = "gbSQLCredits"
        Me.gbSQLCredits.Size = New System.Drawing.Size(376, 200)
        Me.gbSQLCredits.TabIndex = 0
        Me.gbSQLCredits.TabStop = False
        Me.gbSQLCredits.Text = "SQL Server Details"
        '
        'lblServerName
        '
        Me.lblServerName.AutoSize = True
        Me.lblServerName.Location = New System.Drawing.Point(16, 32)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(80, 18)
        Me.lblServerName.TabIndex = 0
        Me.lblServerName.Text = "Server Name"
        '
        'txtServerName
        '
        Me.txtServerName.Location = New System.Drawing.Point(136, 29)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(224, 23)
        Me.txtServerName.TabIndex = 1
        '
        'lblDBName
        '
        Me.lblDBName.AutoSize = True
        Me.lblDBName.Location = New System.Drawing.Point(16, 64)
        Me.lblDBName.Name = "lblDBName"
        Me.lblDBName.Size = New System.Drawing.Size(62, 18)
        Me.lblDBName.TabIndex = 2
        Me.lblDBName.Text = "Database"
        '
        'txtDBName
        '
        Me.txtDBName.Location = New System.Drawing.Point(136, 61)
        Me.txtDBName.Name = "txtDBName"
        Me.txtDBName.Size = New System.Drawing.Size(224, 23)
        Me.txtDBName.TabIndex = 3
        Me.txtDBName.Text = "DefectReporterDB"
        '
        'lblAuthType
        '
        Me.lblAuthType.AutoSize = True
        Me.lblAuthType.Location = New System.Drawing.Point(16, 96)
        Me.lblAuthType.Name = "lblAuthType"
        Me.lblAuthType.Size = New System.Drawing.Size(90, 18)
        Me.lblAuthType.TabIndex = 4
        Me.lblAuthType.Text = "Authentication"
        '
        'cmbAuthType
        '
        Me.cmbAuthType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuthType.Items.AddRange(New Object() {"Windows", "SQL Server"})
        Me.cmbAuthType.Location = New System.Drawing.Point(136, 93)
        Me.cmbAuthType.Name = "cmbAuthType"
        Me.cmbAuthType.Size = New System.Drawing.Size(224, 26)
        Me.cmbAuthType.TabIndex = 5
        '
        'lblLogin
        '
        Me.lblLogin.AutoSize = True
        Me.lblLogin.Location = New System.Drawing.Point(16, 128)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(38, 18)
        Me.lblLogin.TabIndex = 6
        Me.lblLogin.Text = "Login"
        '
        'txtLogin
        '
        Me.txtLogin.Location = New System.Drawing.Point(136, 125)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(224, 23)
        Me.txtLogin.TabIndex = 7
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(16, 160)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(62, 18)
        Me.lblPassword.TabIndex = 8
        Me.lblPassword.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(136, 157)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(224, 23)
        Me.txtPassword.TabIndex = 9
        '
        'btnOk
        '
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOk.Location = New System.Drawing.Point(200, 220)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(92, 32)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(300, 220)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(92, 32)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'frmSQLCredits
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(408, 264)
        Me.Controls.Add(Me.gbSQLCredits)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSQLCredits"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SQL Server Details"
        Me.gbSQLCredits.ResumeLayout(False)
        Me.gbSQLCredits.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
