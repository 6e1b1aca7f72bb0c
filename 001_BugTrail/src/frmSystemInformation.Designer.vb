Partial Class frmSystemInformation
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
    Friend WithEvents gbSysInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblSysInfo As System.Windows.Forms.Label
    Friend WithEvents lstSysInfo As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbSysInfo = New System.Windows.Forms.GroupBox
        Me.lblSysInfo = New System.Windows.Forms.Label
        Me.lstSysInfo = New System.Windows.Forms.CheckedListBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.gbSysInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSysInfo
        '
        Me.gbSysInfo.Controls.Add(Me.lblSysInfo)
        Me.gbSysInfo.Controls.Add(Me.lstSysInfo)
        Me.gbSysInfo.Controls.Add(Me.btnSave)
        Me.gbSysInfo.Controls.Add(Me.btnClose)
        Me.gbSysInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbSysInfo.Location = New System.Drawing.Point(104, 32)
        Me.gbSysInfo.Name = "gbSysInfo"
        Me.gbSysInfo.Size = New System.Drawing.Size(400, 320)
        Me.gbSysInfo.TabIndex = 0
        Me.gbSysInfo.TabStop = False
        Me.gbSysInfo.Text = "System Parameters"
        '
        'lblSysInfo
        '
        Me.lblSysInfo.Location = New System.Drawing.Point(16, 24)
        Me.lblSysInfo.Name = "lblSysInfo"
        Me.lblSysInfo.Size = New System.Drawing.Size(368, 24)
        Me.lblSysInfo.TabIndex = 0
        Me.lblSysInfo.Text = "Information captured with every defect saved"
        '
        'lstSysInfo
        '
        Me.lstSysInfo.CheckOnClick = True
        Me.lstSysInfo.Location = New System.Drawing.Point(16, 56)
        Me.lstSysInfo.Name = "lstSysInfo"
        Me.lstSysInfo.Size = New System.Drawing.Size(368, 202)
        Me.lstSysInfo.TabIndex = 1
        Me.lstSysInfo.ThreeDCheckBoxes = True
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(16, 272)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(92, 32)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(292, 272)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(92, 32)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Close"
        '
        'frmSystemInformation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.Controls.Add(Me.gbSysInfo)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmSystemInformation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "System Parameters"
        Me.gbSysInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
