<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsersInformation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents bttExit As System.Windows.Forms.Button
    Friend WithEvents bttHelp As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents lblMobile As System.Windows.Forms.Label
    Friend WithEvents txtEMail As System.Windows.Forms.TextBox
    Friend WithEvents lblEMail As System.Windows.Forms.Label
    Friend WithEvents bttNext As System.Windows.Forms.Button
    Friend WithEvents rbOnLineRegistration As System.Windows.Forms.RadioButton
    Friend WithEvents rbActivationKey As System.Windows.Forms.RadioButton
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents bttBack As System.Windows.Forms.Button
    Friend WithEvents rbOffLineRegistration As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmUsersInformation))
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.lblAddress2 = New System.Windows.Forms.Label
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.lblPhone = New System.Windows.Forms.Label
        Me.txtMobile = New System.Windows.Forms.TextBox
        Me.lblMobile = New System.Windows.Forms.Label
        Me.txtEMail = New System.Windows.Forms.TextBox
        Me.lblEMail = New System.Windows.Forms.Label
        Me.bttExit = New System.Windows.Forms.Button
        Me.bttNext = New System.Windows.Forms.Button
        Me.bttHelp = New System.Windows.Forms.Button
        Me.rbOnLineRegistration = New System.Windows.Forms.RadioButton
        Me.rbActivationKey = New System.Windows.Forms.RadioButton
        Me.txtCompany = New System.Windows.Forms.TextBox
        Me.lblCompany = New System.Windows.Forms.Label
        Me.bttBack = New System.Windows.Forms.Button
        Me.rbOffLineRegistration = New System.Windows.Forms.RadioButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtZip = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(115, 54)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(270, 23)
        Me.txtName.TabIndex = 0
        Me.txtName.Text = ""
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(14, 56)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(73, 19)
        Me.lblName.TabIndex = 14
        Me.lblName.Text = "First Name"
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(115, 141)
        Me.txtAddress1.MaxLength = 30
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(270, 23)
        Me.txtAddress1.TabIndex = 3
        Me.txtAddress1.Text = ""
        '
        'lblAddress1
        '
        Me.lblAddress1.AutoSize = True
        Me.lblAddress1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAddress1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress1.Location = New System.Drawing.Point(14, 143)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(67, 19)
        Me.lblAddress1.TabIndex = 16
        Me.lblAddress1.Text = "Address-1"
        '
        'lblAddress2
        '
        Me.lblAddress2.AutoSize = True
        Me.lblAddress2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAddress2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress2.Location = New System.Drawing.Point(14, 172)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(67, 19)
        Me.lblAddress2.TabIndex = 17
        Me.lblAddress2.Text = "Address-2"
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(115, 170)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(270, 23)
        Me.txtAddress2.TabIndex = 4
        Me.txtAddress2.Text = ""
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(115, 286)
        Me.txtPhone.MaxLength = 20
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(270, 23)
        Me.txtPhone.TabIndex = 8
        Me.txtPhone.Text = ""
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPhone.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.Location = New System.Drawing.Point(14, 288)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(44, 19)
        Me.lblPhone.TabIndex = 19
        Me.lblPhone.Text = "Phone"
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(115, 317)
        Me.txtMobile.MaxLength = 20
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(270, 23)
        Me.txtMobile.TabIndex = 5
        Me.txtMobile.Text = ""
        Me.txtMobile.Visible = False
        '
        'lblMobile
        '
        Me.lblMobile.AutoSize = True
        Me.lblMobile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMobile.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobile.Location = New System.Drawing.Point(14, 319)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.Size = New System.Drawing.Size(46, 19)
        Me.lblMobile.TabIndex = 21
        Me.lblMobile.Text = "Mobile"
        Me.lblMobile.Visible = False
        '
        'txtEMail
        '
        Me.txtEMail.Location = New System.Drawing.Point(115, 315)
        Me.txtEMail.MaxLength = 50
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Size = New System.Drawing.Size(270, 23)
        Me.txtEMail.TabIndex = 9
        Me.txtEMail.Text = ""
        '
        'lblEMail
        '
        Me.lblEMail.AutoSize = True
        Me.lblEMail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblEMail.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMail.Location = New System.Drawing.Point(14, 317)
        Me.lblEMail.Name = "lblEMail"
        Me.lblEMail.Size = New System.Drawing.Size(93, 19)
        Me.lblEMail.TabIndex = 23
        Me.lblEMail.Text = "E Mail address"
        '
        'bttExit
        '
        Me.bttExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttExit.Location = New System.Drawing.Point(314, 378)
        Me.bttExit.Name = "bttExit"
        ' 25 high, not 24: Mono draws no caption on a button whose text does not fit whole.
        Me.bttExit.Size = New System.Drawing.Size(72, 25)
        Me.bttExit.TabIndex = 14
        Me.bttExit.Text = "E&xit"
        '
        'bttNext
        '
        Me.bttNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttNext.Location = New System.Drawing.Point(238, 378)
        Me.bttNext.Name = "bttNext"
        Me.bttNext.Size = New System.Drawing.Size(72, 25)
        Me.bttNext.TabIndex = 12
        Me.bttNext.Text = "&Next"
        '
        'bttHelp
        '
        Me.bttHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttHelp.Location = New System.Drawing.Point(13, 378)
        Me.bttHelp.Name = "bttHelp"
        Me.bttHelp.Size = New System.Drawing.Size(51, 25)
        Me.bttHelp.TabIndex = 15
        Me.bttHelp.Text = "&Help"
        '
        'rbOnLineRegistration
        '
        Me.rbOnLineRegistration.Checked = True
        Me.rbOnLineRegistration.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbOnLineRegistration.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOnLineRegistration.Location = New System.Drawing.Point(10, 347)
        Me.rbOnLineRegistration.Name = "rbOnLineRegistration"
        Me.rbOnLineRegistration.Size = New System.Drawing.Size(175, 24)
        Me.rbOnLineRegistration.TabIndex = 10
        Me.rbOnLineRegistration.TabStop = True
        Me.rbOnLineRegistration.Text = "On Line Registration"
        '
        'rbActivationKey
        '
        Me.rbActivationKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbActivationKey.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbActivationKey.Location = New System.Drawing.Point(229, 347)
        Me.rbActivationKey.Name = "rbActivationKey"
        Me.rbActivationKey.Size = New System.Drawing.Size(165, 24)
        Me.rbActivationKey.TabIndex = 11
        Me.rbActivationKey.Text = "I have  Activation Key"
        '
        'txtCompany
        '
        Me.txtCompany.Location = New System.Drawing.Point(115, 112)
        Me.txtCompany.MaxLength = 50
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(270, 23)
        Me.txtCompany.TabIndex = 2
        Me.txtCompany.Text = ""
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCompany.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(14, 114)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(62, 19)
        Me.lblCompany.TabIndex = 31
        Me.lblCompany.Text = "Company"
        '
        'bttBack
        '
        Me.bttBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttBack.Location = New System.Drawing.Point(161, 378)
        Me.bttBack.Name = "bttBack"
        Me.bttBack.Size = New System.Drawing.Size(72, 25)
        Me.bttBack.TabIndex = 13
        Me.bttBack.Text = "&Back"
        '
        'rbOffLineRegistration
        '
        Me.rbOffLineRegistration.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbOffLineRegistration.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOffLineRegistration.Location = New System.Drawing.Point(85, 347)
        Me.rbOffLineRegistration.Name = "rbOffLineRegistration"
        Me.rbOffLineRegistration.Size = New System.Drawing.Size(160, 24)
        Me.rbOffLineRegistration.TabIndex = 8
        Me.rbOffLineRegistration.Text = "Off Line Registration"
        Me.rbOffLineRegistration.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(347, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(39, 45)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(115, 83)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(270, 23)
        Me.txtLastName.TabIndex = 1
        Me.txtLastName.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 19)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Last Name"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(115, 199)
        Me.txtCity.MaxLength = 30
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(270, 23)
        Me.txtCity.TabIndex = 5
        Me.txtCity.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 201)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 19)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "City"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(115, 228)
        Me.txtState.MaxLength = 30
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(270, 23)
        Me.txtState.TabIndex = 6
        Me.txtState.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 230)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 19)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "State"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(115, 257)
        Me.txtZip.MaxLength = 30
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(270, 23)
        Me.txtZip.TabIndex = 7
        Me.txtZip.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(14, 259)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 19)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Zip"
        '
        'frmUsersInformation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.bttBack)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.txtEMail)
        Me.Controls.Add(Me.lblEMail)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.lblAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.lblAddress1)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.rbActivationKey)
        Me.Controls.Add(Me.rbOnLineRegistration)
        Me.Controls.Add(Me.bttExit)
        Me.Controls.Add(Me.bttNext)
        Me.Controls.Add(Me.bttHelp)
        Me.Controls.Add(Me.rbOffLineRegistration)
        Me.Controls.Add(Me.txtMobile)
        Me.Controls.Add(Me.lblMobile)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmUsersInformation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attachmail Registration"
        ' Set last: Mono keeps the window size worked out here, and only now is the title bar (ControlBox, Text) known.
        Me.ClientSize = New System.Drawing.Size(394, 408)
        Me.ResumeLayout(False)

    End Sub

End Class
