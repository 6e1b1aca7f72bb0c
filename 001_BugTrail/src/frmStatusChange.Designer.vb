Partial Class frmStatusChange
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents gbStatusChange As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDefectId As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbDefectIds As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUsers As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cmbDStatus As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCurrentStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOtherEmails As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAllContacts As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkAllUsers As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SCHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents dgBugHistory As System.Windows.Forms.DataGrid
    Friend WithEvents btnSendNotification As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbStatusChange = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkAllUsers = New System.Windows.Forms.CheckedListBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dgBugHistory = New System.Windows.Forms.DataGrid
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnSendNotification = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtCurrentStatus = New System.Windows.Forms.TextBox
        Me.cmbDStatus = New System.Windows.Forms.ComboBox
        Me.cmbUsers = New System.Windows.Forms.ComboBox
        Me.cmbDefectIds = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDefectId = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtOtherEmails = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkAllContacts = New System.Windows.Forms.CheckedListBox
        Me.SCHelp = New System.Windows.Forms.HelpProvider
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.gbStatusChange.SuspendLayout()
        CType(Me.dgBugHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbStatusChange
        '
        Me.gbStatusChange.Controls.Add(Me.Label9)
        Me.gbStatusChange.Controls.Add(Me.chkAllUsers)
        Me.gbStatusChange.Controls.Add(Me.Label8)
        Me.gbStatusChange.Controls.Add(Me.txtRemarks)
        Me.gbStatusChange.Controls.Add(Me.Label3)
        Me.gbStatusChange.Controls.Add(Me.dgBugHistory)
        Me.gbStatusChange.Controls.Add(Me.btnClose)
        Me.gbStatusChange.Controls.Add(Me.btnReset)
        Me.gbStatusChange.Controls.Add(Me.btnSave)
        Me.gbStatusChange.Controls.Add(Me.btnSendNotification)
        Me.gbStatusChange.Controls.Add(Me.GroupBox1)
        Me.gbStatusChange.Controls.Add(Me.GroupBox2)
        Me.gbStatusChange.Location = New System.Drawing.Point(88, 24)
        Me.gbStatusChange.Name = "gbStatusChange"
        Me.gbStatusChange.Size = New System.Drawing.Size(888, 567)
        Me.gbStatusChange.TabIndex = 0
        Me.gbStatusChange.TabStop = False
        Me.gbStatusChange.Text = " Bug History "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Italic)
        Me.Label9.Location = New System.Drawing.Point(8, 264)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(337, 18)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "(Double click on an item row to see the complete remarks.)"
        '
        'chkAllUsers
        '
        Me.chkAllUsers.CheckOnClick = True
        Me.chkAllUsers.HorizontalScrollbar = True
        Me.chkAllUsers.Location = New System.Drawing.Point(592, 16)
        Me.chkAllUsers.Name = "chkAllUsers"
        Me.chkAllUsers.Size = New System.Drawing.Size(288, 184)
        Me.chkAllUsers.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(608, -2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(246, 18)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "All users who have access to this project"
        '
        'txtRemarks
        '
        Me.txtRemarks.AcceptsReturn = True
        Me.txtRemarks.Location = New System.Drawing.Point(8, 104)
        Me.txtRemarks.MaxLength = 0
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(584, 96)
        Me.txtRemarks.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(16, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 18)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Remarks"
        '
        'dgBugHistory
        '
        Me.dgBugHistory.CaptionVisible = False
        Me.dgBugHistory.DataMember = ""
        Me.dgBugHistory.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgBugHistory.Location = New System.Drawing.Point(8, 288)
        Me.dgBugHistory.Name = "dgBugHistory"
        Me.dgBugHistory.ReadOnly = True
        Me.dgBugHistory.Size = New System.Drawing.Size(872, 272)
        Me.dgBugHistory.TabIndex = 10
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(508, 220)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(104, 32)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Close"
        '
        'btnReset
        '
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReset.Location = New System.Drawing.Point(388, 220)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(112, 32)
        Me.btnReset.TabIndex = 7
        Me.btnReset.Text = "C&lear fields"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(276, 220)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(104, 32)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "&Save"
        '
        'btnSendNotification
        '
        Me.btnSendNotification.Enabled = False
        Me.btnSendNotification.Location = New System.Drawing.Point(96, 220)
        Me.btnSendNotification.Name = "btnSendNotification"
        Me.btnSendNotification.Size = New System.Drawing.Size(160, 32)
        Me.btnSendNotification.TabIndex = 5
        Me.btnSendNotification.Text = "Send Notification"
        Me.btnSendNotification.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCurrentStatus)
        Me.GroupBox1.Controls.Add(Me.cmbDStatus)
        Me.GroupBox1.Controls.Add(Me.cmbUsers)
        Me.GroupBox1.Controls.Add(Me.cmbDefectIds)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblDefectId)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkBlue
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(584, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtCurrentStatus
        '
        Me.txtCurrentStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCurrentStatus.ForeColor = System.Drawing.Color.Blue
        Me.txtCurrentStatus.Location = New System.Drawing.Point(392, 24)
        Me.txtCurrentStatus.Name = "txtCurrentStatus"
        Me.txtCurrentStatus.ReadOnly = True
        Me.txtCurrentStatus.Size = New System.Drawing.Size(184, 23)
        Me.txtCurrentStatus.TabIndex = 3
        Me.txtCurrentStatus.TabStop = False
        '
        'cmbDStatus
        '
        Me.cmbDStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDStatus.Location = New System.Drawing.Point(96, 56)
        Me.cmbDStatus.Name = "cmbDStatus"
        Me.cmbDStatus.Size = New System.Drawing.Size(192, 26)
        Me.cmbDStatus.TabIndex = 5
        '
        'cmbUsers
        '
        Me.cmbUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUsers.Location = New System.Drawing.Point(392, 56)
        Me.cmbUsers.Name = "cmbUsers"
        Me.cmbUsers.Size = New System.Drawing.Size(184, 26)
        Me.cmbUsers.TabIndex = 7
        '
        'cmbDefectIds
        '
        Me.cmbDefectIds.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefectIds.Location = New System.Drawing.Point(96, 24)
        Me.cmbDefectIds.Name = "cmbDefectIds"
        Me.cmbDefectIds.Size = New System.Drawing.Size(125, 26)
        Me.cmbDefectIds.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(296, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 18)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Assigned To"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 18)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "New Status"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(296, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Current Status"
        '
        'lblDefectId
        '
        Me.lblDefectId.AutoSize = True
        Me.lblDefectId.BackColor = System.Drawing.SystemColors.Control
        Me.lblDefectId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefectId.Location = New System.Drawing.Point(24, 28)
        Me.lblDefectId.Name = "lblDefectId"
        Me.lblDefectId.Size = New System.Drawing.Size(61, 18)
        Me.lblDefectId.TabIndex = 0
        Me.lblDefectId.Text = "Defect Id"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(0, 200)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(888, 64)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.txtOtherEmails)
        Me.GroupBox4.Location = New System.Drawing.Point(-16, 160)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(288, 120)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label6.Location = New System.Drawing.Point(52, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 18)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Others"
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Italic)
        Me.Label7.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label7.Location = New System.Drawing.Point(24, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(228, 18)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "(Enter comma separated values here)"
        '
        'txtOtherEmails
        '
        Me.txtOtherEmails.AcceptsReturn = True
        Me.txtOtherEmails.Location = New System.Drawing.Point(9, 24)
        Me.txtOtherEmails.Multiline = True
        Me.txtOtherEmails.Name = "txtOtherEmails"
        Me.txtOtherEmails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOtherEmails.Size = New System.Drawing.Size(271, 67)
        Me.txtOtherEmails.TabIndex = 3
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.chkAllContacts)
        Me.GroupBox3.ForeColor = System.Drawing.Color.DarkBlue
        Me.GroupBox3.Location = New System.Drawing.Point(0, 272)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 120)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label5.Location = New System.Drawing.Point(52, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 18)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Notify Contacts"
        Me.Label5.Visible = False
        '
        'chkAllContacts
        '
        Me.chkAllContacts.CheckOnClick = True
        Me.chkAllContacts.HorizontalScrollbar = True
        Me.chkAllContacts.Location = New System.Drawing.Point(-8, 19)
        Me.chkAllContacts.MultiColumn = True
        Me.chkAllContacts.Name = "chkAllContacts"
        Me.chkAllContacts.Size = New System.Drawing.Size(288, 94)
        Me.chkAllContacts.TabIndex = 0
        '
        'SCHelp
        '
        Me.SCHelp.HelpNamespace = "BugTrail.chm"
        '
        'chkAll
        '
        Me.chkAll.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAll.Location = New System.Drawing.Point(312, 48)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(64, 24)
        Me.chkAll.TabIndex = 0
        Me.chkAll.Text = "Active"
        '
        'frmStatusChange
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.gbStatusChange)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.SCHelp.SetHelpKeyword(Me, "Defects\Soltazo_Change_Status.htm")
        Me.SCHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmStatusChange"
        Me.SCHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Change Status for a Defect - Bug Trail"
        Me.gbStatusChange.ResumeLayout(False)
        Me.gbStatusChange.PerformLayout()
        CType(Me.dgBugHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
