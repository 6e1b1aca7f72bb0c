Partial Class frmThanks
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bttClose As System.Windows.Forms.Button
    Friend WithEvents llbDorlefen As System.Windows.Forms.LinkLabel
    Friend WithEvents FAQSiteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents BugTrailLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DorlefenLink As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmThanks))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.bttClose = New System.Windows.Forms.Button
        Me.llbDorlefen = New System.Windows.Forms.LinkLabel
        Me.FAQSiteLink = New System.Windows.Forms.LinkLabel
        Me.BugTrailLink = New System.Windows.Forms.LinkLabel
        Me.DorlefenLink = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(213, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Thank you for registering Bug Trail"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(336, 62)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "You may now use Bug Trail for unlimited number of defects. You also get unlimited" & _
        " e-mail support for a period of three months from the date of purchase of this l" & _
        "icense. "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bttClose
        '
        Me.bttClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttClose.Location = New System.Drawing.Point(277, 248)
        Me.bttClose.Name = "bttClose"
        Me.bttClose.Size = New System.Drawing.Size(72, 24)
        Me.bttClose.TabIndex = 6
        Me.bttClose.Text = "Close"
        '
        'llbDorlefen
        '
        Me.llbDorlefen.ActiveLinkColor = System.Drawing.Color.Red
        Me.llbDorlefen.BackColor = System.Drawing.SystemColors.Control
        Me.llbDorlefen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.llbDorlefen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llbDorlefen.Image = CType(resources.GetObject("llbDorlefen.Image"), System.Drawing.Image)
        Me.llbDorlefen.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.llbDorlefen.Location = New System.Drawing.Point(208, 0)
        Me.llbDorlefen.Name = "llbDorlefen"
        Me.llbDorlefen.Size = New System.Drawing.Size(152, 49)
        Me.llbDorlefen.TabIndex = 105
        '
        'FAQSiteLink
        '
        Me.FAQSiteLink.Location = New System.Drawing.Point(72, 200)
        Me.FAQSiteLink.Name = "FAQSiteLink"
        Me.FAQSiteLink.Size = New System.Drawing.Size(56, 24)
        Me.FAQSiteLink.TabIndex = 106
        Me.FAQSiteLink.TabStop = True
        Me.FAQSiteLink.Text = "FAQ Site"
        Me.FAQSiteLink.Visible = False
        '
        'BugTrailLink
        '
        Me.BugTrailLink.AutoSize = True
        Me.BugTrailLink.Location = New System.Drawing.Point(16, 232)
        Me.BugTrailLink.Name = "BugTrailLink"
        Me.BugTrailLink.Size = New System.Drawing.Size(113, 19)
        Me.BugTrailLink.TabIndex = 108
        Me.BugTrailLink.TabStop = True
        Me.BugTrailLink.Text = "www.product.example"
        '
        'DorlefenLink
        '
        Me.DorlefenLink.AutoSize = True
        Me.DorlefenLink.Location = New System.Drawing.Point(16, 256)
        Me.DorlefenLink.Name = "DorlefenLink"
        Me.DorlefenLink.Size = New System.Drawing.Size(147, 19)
        Me.DorlefenLink.TabIndex = 109
        Me.DorlefenLink.TabStop = True
        Me.DorlefenLink.Text = "www.vendor.example"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(334, 19)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = "For any issues or clarifications you may have regarding"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Location = New System.Drawing.Point(189, 169)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(168, 24)
        Me.LinkLabel1.TabIndex = 111
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "support@vendor.example"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 169)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(181, 19)
        Me.Label3.TabIndex = 112
        Me.Label3.Text = " this product. Please write to"
        '
        'frmThanks
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(362, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.DorlefenLink)
        Me.Controls.Add(Me.BugTrailLink)
        Me.Controls.Add(Me.FAQSiteLink)
        Me.Controls.Add(Me.llbDorlefen)
        Me.Controls.Add(Me.bttClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmThanks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bug Trail Registration"
        Me.ResumeLayout(False)

    End Sub

End Class
