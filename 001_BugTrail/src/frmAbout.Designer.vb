Partial Class frmAbout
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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblCdKey As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents AboutHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents btnBuy As System.Windows.Forms.Button
    Friend WithEvents LinkToDorlefen As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkToBugTrail As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPersonal As System.Windows.Forms.Label
    Friend WithEvents lblWorkgroup As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.lblPersonal = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblCdKey = New System.Windows.Forms.Label()
        Me.AboutHelp = New System.Windows.Forms.HelpProvider()
        Me.lblWorkgroup = New System.Windows.Forms.Label()
        Me.btnBuy = New System.Windows.Forms.Button()
        Me.LinkToDorlefen = New System.Windows.Forms.LinkLabel()
        Me.LinkToBugTrail = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPersonal
        '
        Me.lblPersonal.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutHelp.SetHelpKeyword(Me.lblPersonal, "About Us")
        Me.lblPersonal.Location = New System.Drawing.Point(192, 16)
        Me.lblPersonal.Name = "lblPersonal"
        Me.AboutHelp.SetShowHelp(Me.lblPersonal, True)
        Me.lblPersonal.Size = New System.Drawing.Size(224, 24)
        Me.lblPersonal.TabIndex = 0
        Me.lblPersonal.Text = "Bug Trail Personal Edition"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(184, 288)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(192, 40)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(160, 24)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "Version"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(192, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 32)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Copyright © Dorlefen. All rights reserved."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(192, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 18)
        Me.Label4.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(192, 190)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(376, 80)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = resources.GetString("Label5.Text")
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(480, 16)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 27)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Close"
        '
        'lblCdKey
        '
        Me.lblCdKey.Location = New System.Drawing.Point(248, 152)
        Me.lblCdKey.Name = "lblCdKey"
        Me.lblCdKey.Size = New System.Drawing.Size(344, 19)
        Me.lblCdKey.TabIndex = 7
        '
        'AboutHelp
        '
        Me.AboutHelp.HelpNamespace = ".\BugTrail.chm"
        '
        'lblWorkgroup
        '
        Me.lblWorkgroup.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutHelp.SetHelpKeyword(Me.lblWorkgroup, "About Us")
        Me.lblWorkgroup.Location = New System.Drawing.Point(192, 16)
        Me.lblWorkgroup.Name = "lblWorkgroup"
        Me.AboutHelp.SetShowHelp(Me.lblWorkgroup, True)
        Me.lblWorkgroup.Size = New System.Drawing.Size(224, 24)
        Me.lblWorkgroup.TabIndex = 11
        Me.lblWorkgroup.Text = "Bug Trail Work Group Edition"
        Me.lblWorkgroup.Visible = False
        '
        'btnBuy
        '
        Me.btnBuy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBuy.Location = New System.Drawing.Point(480, 48)
        Me.btnBuy.Name = "btnBuy"
        Me.btnBuy.Size = New System.Drawing.Size(88, 27)
        Me.btnBuy.TabIndex = 8
        Me.btnBuy.Text = "&Buy Now"
        '
        'LinkToDorlefen
        '
        Me.LinkToDorlefen.AutoSize = True
        Me.LinkToDorlefen.Location = New System.Drawing.Point(424, 96)
        Me.LinkToDorlefen.Name = "LinkToDorlefen"
        Me.LinkToDorlefen.Size = New System.Drawing.Size(147, 18)
        Me.LinkToDorlefen.TabIndex = 9
        Me.LinkToDorlefen.TabStop = True
        Me.LinkToDorlefen.Text = "www.dorlefen.example"
        '
        'LinkToBugTrail
        '
        Me.LinkToBugTrail.AutoSize = True
        Me.LinkToBugTrail.Location = New System.Drawing.Point(424, 120)
        Me.LinkToBugTrail.Name = "LinkToBugTrail"
        Me.LinkToBugTrail.Size = New System.Drawing.Size(109, 18)
        Me.LinkToBugTrail.TabIndex = 10
        Me.LinkToBugTrail.TabStop = True
        Me.LinkToBugTrail.Text = "www.bugtrail.example"
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(578, 288)
        Me.Controls.Add(Me.lblWorkgroup)
        Me.Controls.Add(Me.LinkToBugTrail)
        Me.Controls.Add(Me.LinkToDorlefen)
        Me.Controls.Add(Me.btnBuy)
        Me.Controls.Add(Me.lblCdKey)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblPersonal)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.AboutHelp.SetHelpKeyword(Me, "Help\About.htm#About us")
        Me.AboutHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.AboutHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "About Bug Trail"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
