Partial Public Class frmPreferences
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
    Friend WithEvents gbPreferences As System.Windows.Forms.GroupBox
    Friend WithEvents gbDefaults As System.Windows.Forms.GroupBox
    Friend WithEvents cmbModule As System.Windows.Forms.ComboBox
    Friend WithEvents cmbProject As System.Windows.Forms.ComboBox
    Friend WithEvents lblModuleId As System.Windows.Forms.Label
    Friend WithEvents lblProjectId As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPassword As System.Windows.Forms.Label
    Friend WithEvents txtConfirmPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirmPassword As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDSave As System.Windows.Forms.Button
    Friend WithEvents gbUserSettings As System.Windows.Forms.GroupBox
    Friend WithEvents gbUserName As System.Windows.Forms.GroupBox
    Friend WithEvents txtDisplayName As System.Windows.Forms.TextBox
    Friend WithEvents lblDisplayName As System.Windows.Forms.Label
    Friend WithEvents btnUPSave As System.Windows.Forms.Button
    Friend WithEvents btnUNSave As System.Windows.Forms.Button
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents PreferencesHelp As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbPreferences = New System.Windows.Forms.GroupBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.gbUserName = New System.Windows.Forms.GroupBox()
        Me.btnUNSave = New System.Windows.Forms.Button()
        Me.txtDisplayName = New System.Windows.Forms.TextBox()
        Me.lblDisplayName = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbUserSettings = New System.Windows.Forms.GroupBox()
        Me.btnUPSave = New System.Windows.Forms.Button()
        Me.txtConfirmPassword = New System.Windows.Forms.TextBox()
        Me.lblConfirmPassword = New System.Windows.Forms.Label()
        Me.txtNewPassword = New System.Windows.Forms.TextBox()
        Me.lblNewPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.gbDefaults = New System.Windows.Forms.GroupBox()
        Me.btnDSave = New System.Windows.Forms.Button()
        Me.cmbModule = New System.Windows.Forms.ComboBox()
        Me.cmbProject = New System.Windows.Forms.ComboBox()
        Me.lblModuleId = New System.Windows.Forms.Label()
        Me.lblProjectId = New System.Windows.Forms.Label()
        Me.PreferencesHelp = New System.Windows.Forms.HelpProvider()
        Me.gbPreferences.SuspendLayout()
        Me.gbUserName.SuspendLayout()
        Me.gbUserSettings.SuspendLayout()
        Me.gbDefaults.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbPreferences
        '
        Me.gbPreferences.Controls.Add(Me.txtUsername)
        Me.gbPreferences.Controls.Add(Me.lblUserName)
        Me.gbPreferences.Controls.Add(Me.gbUserName)
        Me.gbPreferences.Controls.Add(Me.btnClose)
        Me.gbPreferences.Controls.Add(Me.gbUserSettings)
        Me.gbPreferences.Controls.Add(Me.gbDefaults)
        Me.gbPreferences.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbPreferences.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPreferences.Location = New System.Drawing.Point(208, 16)
        Me.gbPreferences.Name = "gbPreferences"
        Me.gbPreferences.Size = New System.Drawing.Size(498, 472)
        Me.gbPreferences.TabIndex = 12
        Me.gbPreferences.TabStop = False
        '
        'txtUsername
        '
        Me.txtUsername.Enabled = False
        Me.txtUsername.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.Location = New System.Drawing.Point(197, 32)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(184, 23)
        Me.txtUsername.TabIndex = 1
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.Location = New System.Drawing.Point(117, 32)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(71, 18)
        Me.lblUserName.TabIndex = 33
        Me.lblUserName.Text = "User Name"
        '
        'gbUserName
        '
        Me.gbUserName.Controls.Add(Me.btnUNSave)
        Me.gbUserName.Controls.Add(Me.txtDisplayName)
        Me.gbUserName.Controls.Add(Me.lblDisplayName)
        Me.gbUserName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbUserName.Location = New System.Drawing.Point(24, 344)
        Me.gbUserName.Name = "gbUserName"
        Me.gbUserName.Size = New System.Drawing.Size(456, 72)
        Me.gbUserName.TabIndex = 26
        Me.gbUserName.TabStop = False
        Me.gbUserName.Text = "User Display Name  "
        '
        'btnUNSave
        '
        Me.btnUNSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUNSave.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUNSave.Location = New System.Drawing.Point(368, 24)
        Me.btnUNSave.Name = "btnUNSave"
        Me.btnUNSave.Size = New System.Drawing.Size(72, 25)
        Me.btnUNSave.TabIndex = 1
        Me.btnUNSave.Text = "Set"
        '
        'txtDisplayName
        '
        Me.txtDisplayName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplayName.Location = New System.Drawing.Point(136, 24)
        Me.txtDisplayName.Name = "txtDisplayName"
        Me.txtDisplayName.Size = New System.Drawing.Size(224, 23)
        Me.txtDisplayName.TabIndex = 0
        '
        'lblDisplayName
        '
        Me.lblDisplayName.AutoSize = True
        Me.lblDisplayName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisplayName.Location = New System.Drawing.Point(24, 26)
        Me.lblDisplayName.Name = "lblDisplayName"
        Me.lblDisplayName.Size = New System.Drawing.Size(86, 18)
        Me.lblDisplayName.TabIndex = 29
        Me.lblDisplayName.Text = "Display Name"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(208, 432)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(83, 27)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "&Close"
        '
        'gbUserSettings
        '
        Me.gbUserSettings.Controls.Add(Me.btnUPSave)
        Me.gbUserSettings.Controls.Add(Me.txtConfirmPassword)
        Me.gbUserSettings.Controls.Add(Me.lblConfirmPassword)
        Me.gbUserSettings.Controls.Add(Me.txtNewPassword)
        Me.gbUserSettings.Controls.Add(Me.lblNewPassword)
        Me.gbUserSettings.Controls.Add(Me.txtPassword)
        Me.gbUserSettings.Controls.Add(Me.lblPassword)
        Me.gbUserSettings.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbUserSettings.Location = New System.Drawing.Point(24, 192)
        Me.gbUserSettings.Name = "gbUserSettings"
        Me.gbUserSettings.Size = New System.Drawing.Size(456, 144)
        Me.gbUserSettings.TabIndex = 20
        Me.gbUserSettings.TabStop = False
        Me.gbUserSettings.Text = "User Password"
        '
        'btnUPSave
        '
        Me.btnUPSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUPSave.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUPSave.Location = New System.Drawing.Point(368, 96)
        Me.btnUPSave.Name = "btnUPSave"
        Me.btnUPSave.Size = New System.Drawing.Size(72, 25)
        Me.btnUPSave.TabIndex = 3
        Me.btnUPSave.Text = "Set"
        '
        'txtConfirmPassword
        '
        Me.txtConfirmPassword.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfirmPassword.Location = New System.Drawing.Point(136, 96)
        Me.txtConfirmPassword.MaxLength = 50
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPassword.Size = New System.Drawing.Size(224, 23)
        Me.txtConfirmPassword.TabIndex = 2
        '
        'lblConfirmPassword
        '
        Me.lblConfirmPassword.AutoSize = True
        Me.lblConfirmPassword.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmPassword.Location = New System.Drawing.Point(24, 98)
        Me.lblConfirmPassword.Name = "lblConfirmPassword"
        Me.lblConfirmPassword.Size = New System.Drawing.Size(113, 18)
        Me.lblConfirmPassword.TabIndex = 8
        Me.lblConfirmPassword.Text = "Confirm Password"
        '
        'txtNewPassword
        '
        Me.txtNewPassword.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewPassword.Location = New System.Drawing.Point(136, 64)
        Me.txtNewPassword.MaxLength = 50
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassword.Size = New System.Drawing.Size(224, 23)
        Me.txtNewPassword.TabIndex = 1
        '
        'lblNewPassword
        '
        Me.lblNewPassword.AutoSize = True
        Me.lblNewPassword.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewPassword.Location = New System.Drawing.Point(24, 66)
        Me.lblNewPassword.Name = "lblNewPassword"
        Me.lblNewPassword.Size = New System.Drawing.Size(90, 18)
        Me.lblNewPassword.TabIndex = 6
        Me.lblNewPassword.Text = "New Password"
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(136, 32)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(224, 23)
        Me.txtPassword.TabIndex = 0
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(24, 34)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(62, 18)
        Me.lblPassword.TabIndex = 4
        Me.lblPassword.Text = "Password"
        '
        'gbDefaults
        '
        Me.gbDefaults.Controls.Add(Me.btnDSave)
        Me.gbDefaults.Controls.Add(Me.cmbModule)
        Me.gbDefaults.Controls.Add(Me.cmbProject)
        Me.gbDefaults.Controls.Add(Me.lblModuleId)
        Me.gbDefaults.Controls.Add(Me.lblProjectId)
        Me.gbDefaults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbDefaults.Location = New System.Drawing.Point(24, 64)
        Me.gbDefaults.Name = "gbDefaults"
        Me.gbDefaults.Size = New System.Drawing.Size(456, 120)
        Me.gbDefaults.TabIndex = 19
        Me.gbDefaults.TabStop = False
        Me.gbDefaults.Text = "Defaults"
        '
        'btnDSave
        '
        Me.btnDSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDSave.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDSave.Location = New System.Drawing.Point(368, 72)
        Me.btnDSave.Name = "btnDSave"
        Me.btnDSave.Size = New System.Drawing.Size(72, 25)
        Me.btnDSave.TabIndex = 2
        Me.btnDSave.Text = "Set"
        '
        'cmbModule
        '
        Me.cmbModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModule.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModule.Location = New System.Drawing.Point(136, 72)
        Me.cmbModule.Name = "cmbModule"
        Me.cmbModule.Size = New System.Drawing.Size(224, 26)
        Me.cmbModule.TabIndex = 1
        '
        'cmbProject
        '
        Me.cmbProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProject.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProject.Location = New System.Drawing.Point(136, 37)
        Me.cmbProject.Name = "cmbProject"
        Me.cmbProject.Size = New System.Drawing.Size(224, 26)
        Me.cmbProject.TabIndex = 0
        '
        'lblModuleId
        '
        Me.lblModuleId.AutoSize = True
        Me.lblModuleId.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModuleId.Location = New System.Drawing.Point(24, 76)
        Me.lblModuleId.Name = "lblModuleId"
        Me.lblModuleId.Size = New System.Drawing.Size(53, 18)
        Me.lblModuleId.TabIndex = 21
        Me.lblModuleId.Text = "Module "
        '
        'lblProjectId
        '
        Me.lblProjectId.AutoSize = True
        Me.lblProjectId.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjectId.Location = New System.Drawing.Point(24, 41)
        Me.lblProjectId.Name = "lblProjectId"
        Me.lblProjectId.Size = New System.Drawing.Size(50, 18)
        Me.lblProjectId.TabIndex = 19
        Me.lblProjectId.Text = "Project"
        '
        'PreferencesHelp
        '
        Me.PreferencesHelp.HelpNamespace = "BugTrail.chm"
        '
        'frmPreferences
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.Controls.Add(Me.gbPreferences)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.PreferencesHelp.SetHelpKeyword(Me, "Options\Soltazo_Preferences.htm")
        Me.PreferencesHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmPreferences"
        Me.PreferencesHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Preferences"
        Me.gbPreferences.ResumeLayout(False)
        Me.gbPreferences.PerformLayout()
        Me.gbUserName.ResumeLayout(False)
        Me.gbUserName.PerformLayout()
        Me.gbUserSettings.ResumeLayout(False)
        Me.gbUserSettings.PerformLayout()
        Me.gbDefaults.ResumeLayout(False)
        Me.gbDefaults.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
