Partial Class frmEditStatusOrder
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
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lstStatus As System.Windows.Forms.ListBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents gbSortType As System.Windows.Forms.GroupBox
    Friend WithEvents rbSingleStep As System.Windows.Forms.RadioButton
    Friend WithEvents rbMultipleStep As System.Windows.Forms.RadioButton
    Friend WithEvents rbNonSequential As System.Windows.Forms.RadioButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lstStatus = New System.Windows.Forms.ListBox
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnDown = New System.Windows.Forms.Button
        Me.gbSortType = New System.Windows.Forms.GroupBox
        Me.rbSingleStep = New System.Windows.Forms.RadioButton
        Me.rbMultipleStep = New System.Windows.Forms.RadioButton
        Me.rbNonSequential = New System.Windows.Forms.RadioButton
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.gbSortType.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(16, 12)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(254, 18)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Status order (the first is given to new defects)"
        '
        'lstStatus
        '
        Me.lstStatus.ItemHeight = 18
        Me.lstStatus.Location = New System.Drawing.Point(16, 40)
        Me.lstStatus.Name = "lstStatus"
        Me.lstStatus.Size = New System.Drawing.Size(256, 220)
        Me.lstStatus.TabIndex = 1
        '
        'btnUp
        '
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUp.Location = New System.Drawing.Point(288, 40)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(92, 32)
        Me.btnUp.TabIndex = 2
        Me.btnUp.Text = "Move &Up"
        '
        'btnDown
        '
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDown.Location = New System.Drawing.Point(288, 80)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(92, 32)
        Me.btnDown.TabIndex = 3
        Me.btnDown.Text = "Move &Down"
        '
        'gbSortType
        '
        Me.gbSortType.Controls.Add(Me.rbSingleStep)
        Me.gbSortType.Controls.Add(Me.rbMultipleStep)
        Me.gbSortType.Controls.Add(Me.rbNonSequential)
        Me.gbSortType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbSortType.Location = New System.Drawing.Point(16, 272)
        Me.gbSortType.Name = "gbSortType"
        Me.gbSortType.Size = New System.Drawing.Size(364, 112)
        Me.gbSortType.TabIndex = 4
        Me.gbSortType.TabStop = False
        Me.gbSortType.Text = "Status Change Order"
        '
        'rbSingleStep
        '
        Me.rbSingleStep.Location = New System.Drawing.Point(16, 24)
        Me.rbSingleStep.Name = "rbSingleStep"
        Me.rbSingleStep.Size = New System.Drawing.Size(336, 24)
        Me.rbSingleStep.TabIndex = 0
        Me.rbSingleStep.Text = "Sequential Single Step (current or next status)"
        '
        'rbMultipleStep
        '
        Me.rbMultipleStep.Location = New System.Drawing.Point(16, 52)
        Me.rbMultipleStep.Name = "rbMultipleStep"
        Me.rbMultipleStep.Size = New System.Drawing.Size(336, 24)
        Me.rbMultipleStep.TabIndex = 1
        Me.rbMultipleStep.Text = "Sequential Multiple Step (current or any later)"
        '
        'rbNonSequential
        '
        Me.rbNonSequential.Location = New System.Drawing.Point(16, 80)
        Me.rbNonSequential.Name = "rbNonSequential"
        Me.rbNonSequential.Size = New System.Drawing.Size(336, 24)
        Me.rbNonSequential.TabIndex = 2
        Me.rbNonSequential.Text = "Non Sequential (any status)"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(188, 396)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(92, 32)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Save"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(288, 396)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(92, 32)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Close"
        '
        'frmEditStatusOrder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(396, 440)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lstStatus)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.gbSortType)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditStatusOrder"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Status Order"
        Me.gbSortType.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
