Partial Class frmDefectAttachments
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
    Friend WithEvents lstAttachments As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBugId As System.Windows.Forms.Label
    Friend WithEvents btnAttach As System.Windows.Forms.Button
    Friend WithEvents btnRemoveSelected As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents OFDAttachments As System.Windows.Forms.OpenFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDefectAttachments))
        Me.lstAttachments = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblBugId = New System.Windows.Forms.Label()
        Me.btnAttach = New System.Windows.Forms.Button()
        Me.btnRemoveSelected = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.OFDAttachments = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'lstAttachments
        '
        Me.lstAttachments.ItemHeight = 18
        Me.lstAttachments.Location = New System.Drawing.Point(12, 40)
        Me.lstAttachments.Name = "lstAttachments"
        Me.lstAttachments.Size = New System.Drawing.Size(540, 166)
        Me.lstAttachments.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Attachments for Bug with Id:"
        '
        'lblBugId
        '
        Me.lblBugId.Location = New System.Drawing.Point(196, 8)
        Me.lblBugId.Name = "lblBugId"
        Me.lblBugId.Size = New System.Drawing.Size(88, 20)
        Me.lblBugId.TabIndex = 7
        Me.lblBugId.Text = "BugId"
        '
        'btnAttach
        '
        Me.btnAttach.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAttach.Location = New System.Drawing.Point(16, 228)
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.Size = New System.Drawing.Size(128, 28)
        Me.btnAttach.TabIndex = 1
        Me.btnAttach.Text = "Attach &New"
        '
        'btnRemoveSelected
        '
        Me.btnRemoveSelected.Enabled = False
        Me.btnRemoveSelected.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveSelected.Location = New System.Drawing.Point(148, 228)
        Me.btnRemoveSelected.Name = "btnRemoveSelected"
        Me.btnRemoveSelected.Size = New System.Drawing.Size(128, 28)
        Me.btnRemoveSelected.TabIndex = 2
        Me.btnRemoveSelected.Text = "&Delete"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(8, 208)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(548, 60)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(416, 228)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(128, 28)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Close"
        '
        'btnOpen
        '
        Me.btnOpen.Enabled = False
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOpen.Location = New System.Drawing.Point(280, 228)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(128, 28)
        Me.btnOpen.TabIndex = 3
        Me.btnOpen.Text = "&Open Attachment"
        '
        'OFDAttachments
        '
        Me.OFDAttachments.Multiselect = True
        Me.OFDAttachments.Title = "Attach Files"
        '
        'frmDefectAttachments
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(560, 274)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btnRemoveSelected)
        Me.Controls.Add(Me.btnAttach)
        Me.Controls.Add(Me.lblBugId)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstAttachments)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDefectAttachments"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manage Attachments"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
