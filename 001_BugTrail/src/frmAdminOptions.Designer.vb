Partial Class frmAdminOptions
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
    Friend WithEvents gbAdminOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnMailOptions As System.Windows.Forms.Button
    Friend WithEvents btnCompress As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbAdminOptions = New System.Windows.Forms.GroupBox
        Me.btnMailOptions = New System.Windows.Forms.Button
        Me.btnCompress = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.gbAdminOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbAdminOptions
        '
        Me.gbAdminOptions.Controls.Add(Me.btnMailOptions)
        Me.gbAdminOptions.Controls.Add(Me.btnCompress)
        Me.gbAdminOptions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbAdminOptions.Location = New System.Drawing.Point(16, 8)
        Me.gbAdminOptions.Name = "gbAdminOptions"
        Me.gbAdminOptions.Size = New System.Drawing.Size(280, 120)
        Me.gbAdminOptions.TabIndex = 0
        Me.gbAdminOptions.TabStop = False
        '
        'btnMailOptions
        '
        Me.btnMailOptions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMailOptions.Location = New System.Drawing.Point(40, 24)
        Me.btnMailOptions.Name = "btnMailOptions"
        Me.btnMailOptions.Size = New System.Drawing.Size(200, 32)
        Me.btnMailOptions.TabIndex = 0
        Me.btnMailOptions.Text = "&Mail Settings"
        '
        'btnCompress
        '
        Me.btnCompress.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCompress.Location = New System.Drawing.Point(40, 72)
        Me.btnCompress.Name = "btnCompress"
        Me.btnCompress.Size = New System.Drawing.Size(200, 32)
        Me.btnCompress.TabIndex = 1
        Me.btnCompress.Text = "Com&pact Database"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(204, 140)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(92, 32)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "&Close"
        '
        'frmAdminOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(312, 184)
        Me.Controls.Add(Me.gbAdminOptions)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrator Options"
        Me.gbAdminOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
