Partial Public Class frmContacts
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
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneno As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblPhoneno As System.Windows.Forms.Label
    Friend WithEvents gbContacts As System.Windows.Forms.GroupBox
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents cboContact As System.Windows.Forms.ComboBox
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents lblContacts As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents ContactsHelp As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbContacts = New System.Windows.Forms.GroupBox
        Me.txtContact = New System.Windows.Forms.TextBox
        Me.lblContact = New System.Windows.Forms.Label
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.lblRemarks = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtPhoneno = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.lblContacts = New System.Windows.Forms.Label
        Me.lblPhoneno = New System.Windows.Forms.Label
        Me.cboContact = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.ContactsHelp = New System.Windows.Forms.HelpProvider
        Me.gbContacts.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbContacts
        '
        Me.gbContacts.Controls.Add(Me.txtContact)
        Me.gbContacts.Controls.Add(Me.lblContact)
        Me.gbContacts.Controls.Add(Me.txtRemarks)
        Me.gbContacts.Controls.Add(Me.lblRemarks)
        Me.gbContacts.Controls.Add(Me.txtEmail)
        Me.gbContacts.Controls.Add(Me.txtPhoneno)
        Me.gbContacts.Controls.Add(Me.lblEmail)
        Me.gbContacts.Controls.Add(Me.lblContacts)
        Me.gbContacts.Controls.Add(Me.lblPhoneno)
        Me.gbContacts.Controls.Add(Me.cboContact)
        Me.gbContacts.Controls.Add(Me.GroupBox2)
        Me.gbContacts.Controls.Add(Me.GroupBox1)
        Me.gbContacts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbContacts.Location = New System.Drawing.Point(184, 80)
        Me.gbContacts.Name = "gbContacts"
        Me.gbContacts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbContacts.Size = New System.Drawing.Size(392, 295)
        Me.gbContacts.TabIndex = 0
        Me.gbContacts.TabStop = False
        '
        'txtContact
        '
        Me.txtContact.Location = New System.Drawing.Point(88, 60)
        Me.txtContact.MaxLength = 50
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Size = New System.Drawing.Size(289, 23)
        Me.txtContact.TabIndex = 3
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.Location = New System.Drawing.Point(16, 62)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(53, 18)
        Me.lblContact.TabIndex = 2
        Me.lblContact.Text = "Contact"
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(88, 160)
        Me.txtRemarks.MaxLength = 300
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(289, 64)
        Me.txtRemarks.TabIndex = 9
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.Location = New System.Drawing.Point(16, 160)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(59, 18)
        Me.lblRemarks.TabIndex = 8
        Me.lblRemarks.Text = "Remarks"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(88, 126)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(289, 23)
        Me.txtEmail.TabIndex = 7
        '
        'txtPhoneno
        '
        Me.txtPhoneno.Location = New System.Drawing.Point(88, 93)
        Me.txtPhoneno.MaxLength = 20
        Me.txtPhoneno.Name = "txtPhoneno"
        Me.txtPhoneno.Size = New System.Drawing.Size(153, 23)
        Me.txtPhoneno.TabIndex = 5
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(16, 128)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(44, 18)
        Me.lblEmail.TabIndex = 6
        Me.lblEmail.Text = "Email "
        '
        'lblContacts
        '
        Me.lblContacts.AutoSize = True
        Me.lblContacts.Location = New System.Drawing.Point(16, 28)
        Me.lblContacts.Name = "lblContacts"
        Me.lblContacts.Size = New System.Drawing.Size(59, 18)
        Me.lblContacts.TabIndex = 0
        Me.lblContacts.Text = "Contacts"
        '
        'lblPhoneno
        '
        Me.lblPhoneno.AutoSize = True
        Me.lblPhoneno.Location = New System.Drawing.Point(16, 95)
        Me.lblPhoneno.Name = "lblPhoneno"
        Me.lblPhoneno.Size = New System.Drawing.Size(61, 18)
        Me.lblPhoneno.TabIndex = 4
        Me.lblPhoneno.Text = "Phone no"
        '
        'cboContact
        '
        Me.cboContact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContact.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboContact.ItemHeight = 18
        Me.cboContact.Location = New System.Drawing.Point(88, 24)
        Me.cboContact.MaxLength = 50
        Me.cboContact.Name = "cboContact"
        Me.cboContact.Size = New System.Drawing.Size(289, 26)
        Me.cboContact.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(392, 244)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnClose)
        Me.GroupBox1.Controls.Add(Me.btnDelete)
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 232)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 62)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(264, 21)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 27)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "&Close"
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(152, 21)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(88, 27)
        Me.btnDelete.TabIndex = 17
        Me.btnDelete.Text = "&Delete"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(40, 21)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 27)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "&Save"
        '
        'ContactsHelp
        '
        Me.ContactsHelp.HelpNamespace = "BugTrail.chm"
        '
        'frmContacts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.Controls.Add(Me.gbContacts)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ContactsHelp.SetHelpKeyword(Me, "Masters\Soltazo_Contacts.htm")
        Me.ContactsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmContacts"
        Me.ContactsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Contacts Master"
        Me.gbContacts.ResumeLayout(False)
        Me.gbContacts.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
