<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RegistrationMess
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    Friend WithEvents bttCancel As System.Windows.Forms.Button
    Friend WithEvents bttRegister As System.Windows.Forms.Button
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents llbDorlefen As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RegistrationMess))
        Me.bttCancel = New System.Windows.Forms.Button()
        Me.bttRegister = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.llbDorlefen = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'bttCancel
        '
        Me.bttCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bttCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bttCancel.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttCancel.Location = New System.Drawing.Point(184, 104)
        Me.bttCancel.Name = "bttCancel"
        Me.bttCancel.Size = New System.Drawing.Size(72, 26)
        Me.bttCancel.TabIndex = 5
        Me.bttCancel.Text = "Cancel"
        '
        'bttRegister
        '
        Me.bttRegister.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bttRegister.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttRegister.Location = New System.Drawing.Point(104, 104)
        Me.bttRegister.Name = "bttRegister"
        Me.bttRegister.Size = New System.Drawing.Size(72, 26)
        Me.bttRegister.TabIndex = 4
        Me.bttRegister.Text = "Register"
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.SystemColors.Control
        Me.label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.label1.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(8, 48)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(256, 40)
        Me.label1.TabIndex = 3
        Me.label1.Text = "The trial period is complete. Please register the product to use it further."
        '
        'llbDorlefen
        '
        Me.llbDorlefen.ActiveLinkColor = System.Drawing.Color.Red
        Me.llbDorlefen.BackColor = System.Drawing.SystemColors.Control
        Me.llbDorlefen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.llbDorlefen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.llbDorlefen.Image = CType(resources.GetObject("llbDorlefen.Image"), System.Drawing.Image)
        Me.llbDorlefen.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.llbDorlefen.Location = New System.Drawing.Point(128, -2)
        Me.llbDorlefen.Name = "llbDorlefen"
        Me.llbDorlefen.Size = New System.Drawing.Size(144, 49)
        Me.llbDorlefen.TabIndex = 104
        '
        'RegistrationMess
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bttCancel
        Me.ClientSize = New System.Drawing.Size(274, 144)
        Me.Controls.Add(Me.llbDorlefen)
        Me.Controls.Add(Me.bttCancel)
        Me.Controls.Add(Me.bttRegister)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegistrationMess"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bug Trail"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
