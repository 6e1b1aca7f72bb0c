Partial Class BugTrailRegistration
    Inherits System.Windows.Forms.Form
#Region "Controls"
    Private linkLabel2 As System.Windows.Forms.LinkLabel
    Private cmdClose As System.Windows.Forms.Button
    Private cmdOK As System.Windows.Forms.Button
    Private label3 As System.Windows.Forms.Label
    Private components As System.ComponentModel.IContainer
    Public llbDorlefen As System.Windows.Forms.LinkLabel

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region " Windows Form Designer generated code "
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BugTrailRegistration))
        Me.linkLabel2 = New System.Windows.Forms.LinkLabel
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.llbDorlefen = New System.Windows.Forms.LinkLabel
        Me.label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'linkLabel2
        '
        Me.linkLabel2.Location = New System.Drawing.Point(48, 136)
        Me.linkLabel2.Name = "linkLabel2"
        Me.linkLabel2.Size = New System.Drawing.Size(128, 23)
        Me.linkLabel2.TabIndex = 120
        Me.linkLabel2.TabStop = True
        Me.linkLabel2.Text = "www.vendor.example"
        AddHandler Me.linkLabel2.LinkClicked, AddressOf Me.linkLabel2_LinkClicked
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(312, 128)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(81, 23)
        Me.cmdClose.TabIndex = 117
        Me.cmdClose.Text = "&Continue"
        Me.cmdClose.UseVisualStyleBackColor = False
        AddHandler Me.cmdClose.Click, AddressOf Me.cmdClose_Click
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(216, 128)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 23)
        Me.cmdOK.TabIndex = 116
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'llbDorlefen
        '
        Me.llbDorlefen.ActiveLinkColor = System.Drawing.Color.Red
        Me.llbDorlefen.BackColor = System.Drawing.SystemColors.Control
        Me.llbDorlefen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.llbDorlefen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llbDorlefen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llbDorlefen.Image = CType(resources.GetObject("llbDorlefen.Image"), System.Drawing.Image)
        Me.llbDorlefen.Location = New System.Drawing.Point(168, 5)
        Me.llbDorlefen.Name = "llbDorlefen"
        Me.llbDorlefen.Size = New System.Drawing.Size(225, 76)
        Me.llbDorlefen.TabIndex = 119
        Me.llbDorlefen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        AddHandler Me.llbDorlefen.LinkClicked, AddressOf Me.llbDorlefen_LinkClicked
        AddHandler Me.llbDorlefen.Click, AddressOf Me.llbDorlefen_Click
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(8, 86)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(380, 28)
        Me.label3.TabIndex = 118
        Me.label3.Text = "You are already registered. Thank you."
        '
        'BugTrailRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 158)
        Me.Controls.Add(Me.linkLabel2)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.llbDorlefen)
        Me.Controls.Add(Me.label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BugTrailRegistration"
        Me.Text = "Bug Trail - Registration"
        AddHandler Me.Load, AddressOf Me.BugTrailRegistration_Load
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
