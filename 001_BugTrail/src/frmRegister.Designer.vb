Partial Public Class frmRegister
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
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents regTextBox1 As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents llbDorlefen As System.Windows.Forms.LinkLabel

    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents cmdClose As System.Windows.Forms.Button
    Private WithEvents linkLabel1 As System.Windows.Forms.LinkLabel
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents linkLabel2 As System.Windows.Forms.LinkLabel
    Private WithEvents lblDays As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegister))
        Me.label2 = New System.Windows.Forms.Label
        Me.regTextBox1 = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.llbDorlefen = New System.Windows.Forms.LinkLabel
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.linkLabel1 = New System.Windows.Forms.LinkLabel
        Me.label1 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.linkLabel2 = New System.Windows.Forms.LinkLabel
        Me.lblDays = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(12, 134)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(28, 13)
        Me.label2.TabIndex = 1
        Me.label2.Text = "Key"
        '
        'regTextBox1
        '
        Me.regTextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.regTextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.regTextBox1.Location = New System.Drawing.Point(64, 134)
        Me.regTextBox1.MaxLength = 30
        Me.regTextBox1.Name = "regTextBox1"
        Me.regTextBox1.Size = New System.Drawing.Size(337, 21)
        Me.regTextBox1.TabIndex = 1
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(8, 66)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(393, 13)
        Me.label3.TabIndex = 7
        Me.label3.Text = "You are currently running the trial version of Bug Trail. "
        '
        'llbDorlefen
        '
        Me.llbDorlefen.ActiveLinkColor = System.Drawing.Color.Red
        Me.llbDorlefen.BackColor = System.Drawing.SystemColors.Control
        Me.llbDorlefen.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.llbDorlefen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llbDorlefen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llbDorlefen.Image = CType(resources.GetObject("llbDorlefen.Image"), System.Drawing.Image)
        Me.llbDorlefen.Location = New System.Drawing.Point(175, -1)
        Me.llbDorlefen.Name = "llbDorlefen"
        Me.llbDorlefen.Size = New System.Drawing.Size(223, 68)
        Me.llbDorlefen.TabIndex = 104
        Me.llbDorlefen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(224, 161)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 23)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(320, 161)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(81, 23)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "&Continue"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'linkLabel1
        '
        Me.linkLabel1.Location = New System.Drawing.Point(45, 111)
        Me.linkLabel1.Name = "linkLabel1"
        Me.linkLabel1.Size = New System.Drawing.Size(32, 16)
        Me.linkLabel1.TabIndex = 105
        Me.linkLabel1.TabStop = True
        Me.linkLabel1.Text = "here"
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(83, 111)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(144, 16)
        Me.label1.TabIndex = 106
        Me.label1.Text = "to get your activation code."
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(8, 111)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(32, 16)
        Me.label4.TabIndex = 107
        Me.label4.Text = "Click"
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(8, 96)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(400, 13)
        Me.label5.TabIndex = 108
        Me.label5.Text = "To activate the fully featured version enter the activation keycode below."
        '
        'linkLabel2
        '
        Me.linkLabel2.Location = New System.Drawing.Point(58, 161)
        Me.linkLabel2.Name = "linkLabel2"
        Me.linkLabel2.Size = New System.Drawing.Size(128, 23)
        Me.linkLabel2.TabIndex = 109
        Me.linkLabel2.TabStop = True
        Me.linkLabel2.Text = "www.dorlefen.example"
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDays.Location = New System.Drawing.Point(370, 66)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(0, 13)
        Me.lblDays.TabIndex = 111
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(8, 81)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(247, 13)
        Me.label6.TabIndex = 113
        Me.label6.Text = "By using trial version only 10 bugs can be logged. "
        '
        'frmRegister
        '
        Me.ClientSize = New System.Drawing.Size(410, 196)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.lblDays)
        Me.Controls.Add(Me.linkLabel2)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.linkLabel1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.llbDorlefen)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.regTextBox1)
        Me.Controls.Add(Me.label2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegister"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bug Trail Registration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
