Partial Public Class frmCDKeyRegistration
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents bttExit As System.Windows.Forms.Button
    Friend WithEvents bttHelp As System.Windows.Forms.Button
    Friend WithEvents txtCDKey1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCDKey4 As System.Windows.Forms.TextBox
    Friend WithEvents lblCDKey As System.Windows.Forms.Label
    Friend WithEvents txtCDKey2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCDKey3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCDKey5 As System.Windows.Forms.TextBox
    Friend WithEvents bttNext As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents llbDorlefen As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RegistrationHelp As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCDKeyRegistration))
        Me.txtCDKey1 = New System.Windows.Forms.TextBox()
        Me.lblCDKey = New System.Windows.Forms.Label()
        Me.txtCDKey2 = New System.Windows.Forms.TextBox()
        Me.txtCDKey3 = New System.Windows.Forms.TextBox()
        Me.txtCDKey4 = New System.Windows.Forms.TextBox()
        Me.txtCDKey5 = New System.Windows.Forms.TextBox()
        Me.bttExit = New System.Windows.Forms.Button()
        Me.bttNext = New System.Windows.Forms.Button()
        Me.bttHelp = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.llbDorlefen = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RegistrationHelp = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'txtCDKey1
        '
        Me.txtCDKey1.Location = New System.Drawing.Point(81, 112)
        Me.txtCDKey1.MaxLength = 0
        Me.txtCDKey1.Name = "txtCDKey1"
        Me.txtCDKey1.Size = New System.Drawing.Size(60, 23)
        Me.txtCDKey1.TabIndex = 0
        Me.txtCDKey1.Text = ""
        '
        'lblCDKey
        '
        Me.lblCDKey.AutoSize = True
        Me.lblCDKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCDKey.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCDKey.Location = New System.Drawing.Point(13, 113)
        Me.lblCDKey.Name = "lblCDKey"
        Me.lblCDKey.Size = New System.Drawing.Size(58, 19)
        Me.lblCDKey.TabIndex = 12
        Me.lblCDKey.Text = "CD - Key"
        '
        'txtCDKey2
        '
        Me.txtCDKey2.Location = New System.Drawing.Point(147, 111)
        Me.txtCDKey2.MaxLength = 5
        Me.txtCDKey2.Name = "txtCDKey2"
        Me.txtCDKey2.Size = New System.Drawing.Size(60, 23)
        Me.txtCDKey2.TabIndex = 1
        Me.txtCDKey2.Text = ""
        '
        'txtCDKey3
        '
        Me.txtCDKey3.Location = New System.Drawing.Point(213, 111)
        Me.txtCDKey3.MaxLength = 5
        Me.txtCDKey3.Name = "txtCDKey3"
        Me.txtCDKey3.Size = New System.Drawing.Size(60, 23)
        Me.txtCDKey3.TabIndex = 2
        Me.txtCDKey3.Text = ""
        '
        'txtCDKey4
        '
        Me.txtCDKey4.Location = New System.Drawing.Point(278, 111)
        Me.txtCDKey4.MaxLength = 5
        Me.txtCDKey4.Name = "txtCDKey4"
        Me.txtCDKey4.Size = New System.Drawing.Size(60, 23)
        Me.txtCDKey4.TabIndex = 3
        Me.txtCDKey4.Text = ""
        '
        'txtCDKey5
        '
        Me.txtCDKey5.Location = New System.Drawing.Point(343, 111)
        Me.txtCDKey5.MaxLength = 5
        Me.txtCDKey5.Name = "txtCDKey5"
        Me.txtCDKey5.Size = New System.Drawing.Size(60, 23)
        Me.txtCDKey5.TabIndex = 4
        Me.txtCDKey5.Text = ""
        '
        'bttExit
        '
        Me.bttExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttExit.Location = New System.Drawing.Point(333, 163)
        Me.bttExit.Name = "bttExit"
        ' 25 high, not 24: Mono draws no caption on a button whose text does not fit whole.
        Me.bttExit.Size = New System.Drawing.Size(72, 25)
        Me.bttExit.TabIndex = 6
        Me.bttExit.Text = "&Close"
        Me.bttExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bttNext
        '
        Me.bttNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttNext.Location = New System.Drawing.Point(257, 163)
        Me.bttNext.Name = "bttNext"
        Me.bttNext.Size = New System.Drawing.Size(72, 25)
        Me.bttNext.TabIndex = 5
        Me.bttNext.Text = "&Ok"
        Me.bttNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bttHelp
        '
        Me.bttHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttHelp.Location = New System.Drawing.Point(13, 163)
        Me.bttHelp.Name = "bttHelp"
        Me.bttHelp.Size = New System.Drawing.Size(51, 25)
        Me.bttHelp.TabIndex = 7
        Me.bttHelp.Text = "Help"
        Me.bttHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Please enter the CD-Key that is given during the purchase of this software"
        Me.Label1.Visible = False
        '
        'llbDorlefen
        '
        Me.llbDorlefen.ActiveLinkColor = System.Drawing.Color.Red
        Me.llbDorlefen.BackColor = System.Drawing.SystemColors.Control
        Me.llbDorlefen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.llbDorlefen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llbDorlefen.Image = CType(resources.GetObject("llbDorlefen.Image"), System.Drawing.Image)
        Me.llbDorlefen.Location = New System.Drawing.Point(282, -4)
        Me.llbDorlefen.Name = "llbDorlefen"
        Me.llbDorlefen.Size = New System.Drawing.Size(136, 48)
        Me.llbDorlefen.TabIndex = 103
        Me.llbDorlefen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(392, 48)
        Me.Label2.TabIndex = 104
        Me.Label2.Text = "Thank you for your interest in Bug Trail. You can use the trial version upto 10 d" & _
        "efects for an unlimited period of time. If you want to use further, please enter" & _
        " the serial key  received on purchase of this product."
        '
        'RegistrationHelp
        '
        Me.RegistrationHelp.HelpNamespace = "BugTrail.chm"
        '
        'frmCDKeyRegistration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.llbDorlefen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bttExit)
        Me.Controls.Add(Me.bttNext)
        Me.Controls.Add(Me.bttHelp)
        Me.Controls.Add(Me.txtCDKey5)
        Me.Controls.Add(Me.txtCDKey4)
        Me.Controls.Add(Me.txtCDKey3)
        Me.Controls.Add(Me.txtCDKey2)
        Me.Controls.Add(Me.txtCDKey1)
        Me.Controls.Add(Me.lblCDKey)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCDKeyRegistration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bug Trail Registration"
        ' Set last: Mono keeps the window size worked out here, and only now is the title bar (ControlBox, Text) known.
        Me.ClientSize = New System.Drawing.Size(418, 200)
        Me.ResumeLayout(False)

    End Sub

End Class
