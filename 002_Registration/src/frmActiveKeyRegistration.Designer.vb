Partial Class frmActiveKeyRegistration
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents bttExit As System.Windows.Forms.Button
    Friend WithEvents lstRegistiationDet As System.Windows.Forms.ListBox
    Friend WithEvents btPopUp As System.Windows.Forms.Button
    Friend WithEvents txtActivationKeyFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblActivationkeyFilePath As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbFRegistration As System.Windows.Forms.GroupBox
    Friend WithEvents lblFResult As System.Windows.Forms.Label
    Friend WithEvents bttFBack As System.Windows.Forms.Button
    Friend WithEvents bttFRegister As System.Windows.Forms.Button
    Friend WithEvents gbORegistration As System.Windows.Forms.GroupBox
    Friend WithEvents bttORegister As System.Windows.Forms.Button
    Friend WithEvents lblOResult As System.Windows.Forms.Label
    Friend WithEvents bttOBack As System.Windows.Forms.Button
    Friend WithEvents txtIp As System.Windows.Forms.TextBox
    Friend WithEvents lblIp As System.Windows.Forms.Label
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents lblPwd As System.Windows.Forms.Label
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents chkProxy As System.Windows.Forms.CheckBox
    Friend WithEvents bttClose As System.Windows.Forms.Button
    Friend WithEvents pctLogo As System.Windows.Forms.PictureBox
    Friend WithEvents bttHelp As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmActiveKeyRegistration))
        Me.bttExit = New System.Windows.Forms.Button()
        Me.lstRegistiationDet = New System.Windows.Forms.ListBox()
        Me.gbFRegistration = New System.Windows.Forms.GroupBox()
        Me.bttFRegister = New System.Windows.Forms.Button()
        Me.lblFResult = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bttFBack = New System.Windows.Forms.Button()
        Me.btPopUp = New System.Windows.Forms.Button()
        Me.txtActivationKeyFilePath = New System.Windows.Forms.TextBox()
        Me.lblActivationkeyFilePath = New System.Windows.Forms.Label()
        Me.gbORegistration = New System.Windows.Forms.GroupBox()
        Me.lblPwd = New System.Windows.Forms.Label()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.lblIp = New System.Windows.Forms.Label()
        Me.chkProxy = New System.Windows.Forms.CheckBox()
        Me.txtIp = New System.Windows.Forms.TextBox()
        Me.bttORegister = New System.Windows.Forms.Button()
        Me.lblOResult = New System.Windows.Forms.Label()
        Me.bttOBack = New System.Windows.Forms.Button()
        Me.bttClose = New System.Windows.Forms.Button()
        Me.pctLogo = New System.Windows.Forms.PictureBox()
        Me.bttHelp = New System.Windows.Forms.Button()
        Me.gbFRegistration.SuspendLayout()
        Me.gbORegistration.SuspendLayout()
        Me.SuspendLayout()
        '
        'bttExit
        '
        Me.bttExit.Enabled = False
        Me.bttExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttExit.Location = New System.Drawing.Point(374, 336)
        Me.bttExit.Name = "bttExit"
        Me.bttExit.Size = New System.Drawing.Size(72, 24)
        Me.bttExit.TabIndex = 8
        Me.bttExit.Text = "&Next"
        '
        'lstRegistiationDet
        '
        Me.lstRegistiationDet.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRegistiationDet.ItemHeight = 18
        Me.lstRegistiationDet.Location = New System.Drawing.Point(10, 49)
        Me.lstRegistiationDet.Name = "lstRegistiationDet"
        Me.lstRegistiationDet.ScrollAlwaysVisible = True
        Me.lstRegistiationDet.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstRegistiationDet.Size = New System.Drawing.Size(438, 76)
        Me.lstRegistiationDet.TabIndex = 38
        '
        'gbFRegistration
        '
        Me.gbFRegistration.Controls.Add(Me.bttFRegister)
        Me.gbFRegistration.Controls.Add(Me.lblFResult)
        Me.gbFRegistration.Controls.Add(Me.Label1)
        Me.gbFRegistration.Controls.Add(Me.bttFBack)
        Me.gbFRegistration.Controls.Add(Me.btPopUp)
        Me.gbFRegistration.Controls.Add(Me.txtActivationKeyFilePath)
        Me.gbFRegistration.Controls.Add(Me.lblActivationkeyFilePath)
        Me.gbFRegistration.Location = New System.Drawing.Point(10, 137)
        Me.gbFRegistration.Name = "gbFRegistration"
        Me.gbFRegistration.Size = New System.Drawing.Size(438, 191)
        Me.gbFRegistration.TabIndex = 39
        Me.gbFRegistration.TabStop = False
        '
        'bttFRegister
        '
        Me.bttFRegister.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttFRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttFRegister.Location = New System.Drawing.Point(360, 99)
        Me.bttFRegister.Name = "bttFRegister"
        Me.bttFRegister.Size = New System.Drawing.Size(72, 24)
        Me.bttFRegister.TabIndex = 1
        Me.bttFRegister.Text = "&Register"
        '
        'lblFResult
        '
        Me.lblFResult.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFResult.Location = New System.Drawing.Point(16, 136)
        Me.lblFResult.Name = "lblFResult"
        Me.lblFResult.Size = New System.Drawing.Size(416, 48)
        Me.lblFResult.TabIndex = 40
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(81, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(356, 16)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "(Specify the activation file you received during your online registration)"
        '
        'bttFBack
        '
        Me.bttFBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttFBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttFBack.Location = New System.Drawing.Point(360, 16)
        Me.bttFBack.Name = "bttFBack"
        Me.bttFBack.Size = New System.Drawing.Size(72, 24)
        Me.bttFBack.TabIndex = 38
        Me.bttFBack.Text = "&Back"
        '
        'btPopUp
        '
        Me.btPopUp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btPopUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPopUp.Location = New System.Drawing.Point(400, 48)
        Me.btPopUp.Name = "btPopUp"
        Me.btPopUp.Size = New System.Drawing.Size(32, 24)
        Me.btPopUp.TabIndex = 33
        Me.btPopUp.Text = "..."
        '
        'txtActivationKeyFilePath
        '
        Me.txtActivationKeyFilePath.Location = New System.Drawing.Point(141, 50)
        Me.txtActivationKeyFilePath.Name = "txtActivationKeyFilePath"
        Me.txtActivationKeyFilePath.Size = New System.Drawing.Size(256, 20)
        Me.txtActivationKeyFilePath.TabIndex = 32
        Me.txtActivationKeyFilePath.Text = ""
        '
        'lblActivationkeyFilePath
        '
        Me.lblActivationkeyFilePath.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblActivationkeyFilePath.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivationkeyFilePath.Location = New System.Drawing.Point(8, 51)
        Me.lblActivationkeyFilePath.Name = "lblActivationkeyFilePath"
        Me.lblActivationkeyFilePath.Size = New System.Drawing.Size(128, 16)
        Me.lblActivationkeyFilePath.TabIndex = 34
        Me.lblActivationkeyFilePath.Text = "Activation File Path"
        '
        'gbORegistration
        '
        Me.gbORegistration.Controls.Add(Me.lblPwd)
        Me.gbORegistration.Controls.Add(Me.txtPwd)
        Me.gbORegistration.Controls.Add(Me.lblUserName)
        Me.gbORegistration.Controls.Add(Me.txtUserName)
        Me.gbORegistration.Controls.Add(Me.lblPort)
        Me.gbORegistration.Controls.Add(Me.txtPort)
        Me.gbORegistration.Controls.Add(Me.lblIp)
        Me.gbORegistration.Controls.Add(Me.chkProxy)
        Me.gbORegistration.Controls.Add(Me.txtIp)
        Me.gbORegistration.Controls.Add(Me.bttORegister)
        Me.gbORegistration.Controls.Add(Me.lblOResult)
        Me.gbORegistration.Controls.Add(Me.bttOBack)
        Me.gbORegistration.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbORegistration.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.gbORegistration.Location = New System.Drawing.Point(9, 131)
        Me.gbORegistration.Name = "gbORegistration"
        Me.gbORegistration.Size = New System.Drawing.Size(438, 197)
        Me.gbORegistration.TabIndex = 40
        Me.gbORegistration.TabStop = False
        '
        'lblPwd
        '
        Me.lblPwd.AutoSize = True
        Me.lblPwd.Enabled = False
        Me.lblPwd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPwd.Location = New System.Drawing.Point(246, 69)
        Me.lblPwd.Name = "lblPwd"
        Me.lblPwd.Size = New System.Drawing.Size(60, 19)
        Me.lblPwd.TabIndex = 49
        Me.lblPwd.Text = "Password"
        '
        'txtPwd
        '
        Me.txtPwd.Enabled = False
        Me.txtPwd.Location = New System.Drawing.Point(309, 67)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(120, 23)
        Me.txtPwd.TabIndex = 48
        Me.txtPwd.Text = ""
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Enabled = False
        Me.lblUserName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblUserName.Location = New System.Drawing.Point(8, 69)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(69, 19)
        Me.lblUserName.TabIndex = 47
        Me.lblUserName.Text = "User Name"
        '
        'txtUserName
        '
        Me.txtUserName.Enabled = False
        Me.txtUserName.Location = New System.Drawing.Point(81, 67)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(144, 23)
        Me.txtUserName.TabIndex = 46
        Me.txtUserName.Text = ""
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Enabled = False
        Me.lblPort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPort.Location = New System.Drawing.Point(246, 42)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(30, 19)
        Me.lblPort.TabIndex = 45
        Me.lblPort.Text = "Port"
        '
        'txtPort
        '
        Me.txtPort.Enabled = False
        Me.txtPort.Location = New System.Drawing.Point(309, 40)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(44, 23)
        Me.txtPort.TabIndex = 44
        Me.txtPort.Text = ""
        '
        'lblIp
        '
        Me.lblIp.AutoSize = True
        Me.lblIp.Enabled = False
        Me.lblIp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblIp.Location = New System.Drawing.Point(9, 42)
        Me.lblIp.Name = "lblIp"
        Me.lblIp.Size = New System.Drawing.Size(43, 19)
        Me.lblIp.TabIndex = 43
        Me.lblIp.Text = "Server"
        '
        'chkProxy
        '
        Me.chkProxy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkProxy.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.chkProxy.Location = New System.Drawing.Point(11, 16)
        Me.chkProxy.Name = "chkProxy"
        Me.chkProxy.Size = New System.Drawing.Size(125, 16)
        Me.chkProxy.TabIndex = 42
        Me.chkProxy.Text = "Use Proxy Server"
        '
        'txtIp
        '
        Me.txtIp.Enabled = False
        Me.txtIp.Location = New System.Drawing.Point(81, 40)
        Me.txtIp.Name = "txtIp"
        Me.txtIp.Size = New System.Drawing.Size(144, 23)
        Me.txtIp.TabIndex = 41
        Me.txtIp.Text = ""
        '
        'bttORegister
        '
        Me.bttORegister.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttORegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttORegister.Location = New System.Drawing.Point(360, 96)
        Me.bttORegister.Name = "bttORegister"
        Me.bttORegister.Size = New System.Drawing.Size(72, 24)
        Me.bttORegister.TabIndex = 0
        Me.bttORegister.Text = "&Register"
        '
        'lblOResult
        '
        Me.lblOResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOResult.Location = New System.Drawing.Point(13, 126)
        Me.lblOResult.Name = "lblOResult"
        Me.lblOResult.Size = New System.Drawing.Size(411, 58)
        Me.lblOResult.TabIndex = 40
        '
        'bttOBack
        '
        Me.bttOBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttOBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttOBack.Location = New System.Drawing.Point(283, 96)
        Me.bttOBack.Name = "bttOBack"
        Me.bttOBack.Size = New System.Drawing.Size(72, 24)
        Me.bttOBack.TabIndex = 38
        Me.bttOBack.Text = "&Back"
        '
        'bttClose
        '
        Me.bttClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttClose.Location = New System.Drawing.Point(296, 337)
        Me.bttClose.Name = "bttClose"
        Me.bttClose.Size = New System.Drawing.Size(72, 24)
        Me.bttClose.TabIndex = 42
        Me.bttClose.Text = "&Close"
        '
        'pctLogo
        '
        Me.pctLogo.Image = CType(resources.GetObject("pctLogo.Image"), System.Drawing.Image)
        Me.pctLogo.Location = New System.Drawing.Point(410, 3)
        Me.pctLogo.Name = "pctLogo"
        Me.pctLogo.Size = New System.Drawing.Size(39, 45)
        Me.pctLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctLogo.TabIndex = 43
        Me.pctLogo.TabStop = False
        '
        'bttHelp
        '
        Me.bttHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttHelp.Location = New System.Drawing.Point(9, 336)
        Me.bttHelp.Name = "bttHelp"
        Me.bttHelp.Size = New System.Drawing.Size(51, 24)
        Me.bttHelp.TabIndex = 44
        Me.bttHelp.Text = "&Help"
        '
        'frmActiveKeyRegistration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(456, 366)
        Me.ControlBox = False
        Me.Controls.Add(Me.bttHelp)
        Me.Controls.Add(Me.pctLogo)
        Me.Controls.Add(Me.bttClose)
        Me.Controls.Add(Me.lstRegistiationDet)
        Me.Controls.Add(Me.bttExit)
        Me.Controls.Add(Me.gbORegistration)
        Me.Controls.Add(Me.gbFRegistration)
        Me.KeyPreview = True
        Me.Name = "frmActiveKeyRegistration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bug Trail Registration"
        Me.gbFRegistration.ResumeLayout(False)
        Me.gbORegistration.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
