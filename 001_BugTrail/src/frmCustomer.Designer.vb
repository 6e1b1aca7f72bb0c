Partial Public Class frmCustomer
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
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents gbCustomer As System.Windows.Forms.GroupBox
    Friend WithEvents gbContacts As System.Windows.Forms.GroupBox
    Friend WithEvents cmbContact As System.Windows.Forms.ComboBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents btnDeletecontact As System.Windows.Forms.Button
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents btnContacts As System.Windows.Forms.Button
    Friend WithEvents btnAddContact As System.Windows.Forms.Button
    Friend WithEvents dtgContacts As System.Windows.Forms.DataGrid
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cmbCustomers As System.Windows.Forms.ComboBox
    Friend WithEvents lblCustomers As System.Windows.Forms.Label
    Friend WithEvents txtCustomer As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CustomersHelp As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbCustomer = New System.Windows.Forms.GroupBox()
        Me.gbContacts = New System.Windows.Forms.GroupBox()
        Me.btnContacts = New System.Windows.Forms.Button()
        Me.btnAddContact = New System.Windows.Forms.Button()
        Me.cmbContact = New System.Windows.Forms.ComboBox()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.dtgContacts = New System.Windows.Forms.DataGrid()
        Me.btnDeletecontact = New System.Windows.Forms.Button()
        Me.txtCustomer = New System.Windows.Forms.TextBox()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.cmbCustomers = New System.Windows.Forms.ComboBox()
        Me.lblCustomers = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.CustomersHelp = New System.Windows.Forms.HelpProvider()
        Me.gbCustomer.SuspendLayout()
        Me.gbContacts.SuspendLayout()
        CType(Me.dtgContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbCustomer
        '
        Me.gbCustomer.Controls.Add(Me.gbContacts)
        Me.gbCustomer.Controls.Add(Me.txtCustomer)
        Me.gbCustomer.Controls.Add(Me.lblCustomer)
        Me.gbCustomer.Controls.Add(Me.txtFax)
        Me.gbCustomer.Controls.Add(Me.txtPhone)
        Me.gbCustomer.Controls.Add(Me.lblFax)
        Me.gbCustomer.Controls.Add(Me.lblPhone)
        Me.gbCustomer.Controls.Add(Me.btnClose)
        Me.gbCustomer.Controls.Add(Me.btnSave)
        Me.gbCustomer.Controls.Add(Me.btnDelete)
        Me.gbCustomer.Controls.Add(Me.txtAddress)
        Me.gbCustomer.Controls.Add(Me.lblAddress)
        Me.gbCustomer.Controls.Add(Me.cmbCustomers)
        Me.gbCustomer.Controls.Add(Me.lblCustomers)
        Me.gbCustomer.Controls.Add(Me.GroupBox2)
        Me.gbCustomer.Controls.Add(Me.GroupBox1)
        Me.gbCustomer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbCustomer.Location = New System.Drawing.Point(184, 48)
        Me.gbCustomer.Name = "gbCustomer"
        Me.gbCustomer.Size = New System.Drawing.Size(488, 456)
        Me.gbCustomer.TabIndex = 22
        Me.gbCustomer.TabStop = False
        '
        'gbContacts
        '
        Me.gbContacts.Controls.Add(Me.btnContacts)
        Me.gbContacts.Controls.Add(Me.btnAddContact)
        Me.gbContacts.Controls.Add(Me.cmbContact)
        Me.gbContacts.Controls.Add(Me.lblContact)
        Me.gbContacts.Controls.Add(Me.dtgContacts)
        Me.gbContacts.Controls.Add(Me.btnDeletecontact)
        Me.gbContacts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbContacts.Location = New System.Drawing.Point(13, 200)
        Me.gbContacts.Name = "gbContacts"
        Me.gbContacts.Size = New System.Drawing.Size(467, 206)
        Me.gbContacts.TabIndex = 5
        Me.gbContacts.TabStop = False
        Me.gbContacts.Text = "Contacts"
        '
        'btnContacts
        '
        Me.btnContacts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnContacts.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContacts.Location = New System.Drawing.Point(368, 24)
        Me.btnContacts.Name = "btnContacts"
        Me.btnContacts.Size = New System.Drawing.Size(87, 24)
        Me.btnContacts.TabIndex = 3
        Me.btnContacts.Text = "Con&tacts..."
        '
        'btnAddContact
        '
        Me.btnAddContact.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddContact.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddContact.Location = New System.Drawing.Point(304, 24)
        Me.btnAddContact.Name = "btnAddContact"
        Me.btnAddContact.Size = New System.Drawing.Size(32, 24)
        Me.btnAddContact.TabIndex = 1
        Me.btnAddContact.Text = "+"
        '
        'cmbContact
        '
        Me.cmbContact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContact.Location = New System.Drawing.Point(80, 24)
        Me.cmbContact.Name = "cmbContact"
        Me.cmbContact.Size = New System.Drawing.Size(224, 26)
        Me.cmbContact.TabIndex = 0
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.Location = New System.Drawing.Point(15, 28)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(53, 18)
        Me.lblContact.TabIndex = 0
        Me.lblContact.Text = "Contact"
        '
        'dtgContacts
        '
        Me.dtgContacts.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.dtgContacts.CaptionVisible = False
        Me.dtgContacts.DataMember = ""
        Me.dtgContacts.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtgContacts.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dtgContacts.Location = New System.Drawing.Point(14, 63)
        Me.dtgContacts.Name = "dtgContacts"
        Me.dtgContacts.ReadOnly = True
        Me.dtgContacts.Size = New System.Drawing.Size(442, 129)
        Me.dtgContacts.TabIndex = 4
        '
        'btnDeletecontact
        '
        Me.btnDeletecontact.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDeletecontact.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeletecontact.Location = New System.Drawing.Point(336, 24)
        Me.btnDeletecontact.Name = "btnDeletecontact"
        Me.btnDeletecontact.Size = New System.Drawing.Size(32, 24)
        Me.btnDeletecontact.TabIndex = 2
        Me.btnDeletecontact.Text = "-"
        '
        'txtCustomer
        '
        Me.txtCustomer.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomer.Location = New System.Drawing.Point(96, 67)
        Me.txtCustomer.Multiline = True
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.Size = New System.Drawing.Size(368, 24)
        Me.txtCustomer.TabIndex = 1
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer.Location = New System.Drawing.Point(24, 70)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(64, 18)
        Me.lblCustomer.TabIndex = 2
        Me.lblCustomer.Text = "Customer"
        '
        'txtFax
        '
        Me.txtFax.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax.Location = New System.Drawing.Point(96, 165)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(216, 23)
        Me.txtFax.TabIndex = 4
        '
        'txtPhone
        '
        Me.txtPhone.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(96, 133)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(216, 23)
        Me.txtPhone.TabIndex = 3
        '
        'lblFax
        '
        Me.lblFax.AutoSize = True
        Me.lblFax.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFax.Location = New System.Drawing.Point(24, 167)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(29, 18)
        Me.lblFax.TabIndex = 8
        Me.lblFax.Text = "Fax"
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.Location = New System.Drawing.Point(24, 135)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(47, 18)
        Me.lblPhone.TabIndex = 6
        Me.lblPhone.Text = "Phone "
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(296, 421)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 27)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Close"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(104, 421)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 27)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "&Save"
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(200, 421)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(88, 27)
        Me.btnDelete.TabIndex = 7
        Me.btnDelete.Text = "&Delete"
        '
        'txtAddress
        '
        Me.txtAddress.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(96, 100)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(368, 24)
        Me.txtAddress.TabIndex = 2
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.Location = New System.Drawing.Point(24, 103)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(54, 18)
        Me.lblAddress.TabIndex = 4
        Me.lblAddress.Text = "Address"
        '
        'cmbCustomers
        '
        Me.cmbCustomers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomers.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustomers.Location = New System.Drawing.Point(96, 32)
        Me.cmbCustomers.Name = "cmbCustomers"
        Me.cmbCustomers.Size = New System.Drawing.Size(368, 26)
        Me.cmbCustomers.TabIndex = 0
        '
        'lblCustomers
        '
        Me.lblCustomers.AutoSize = True
        Me.lblCustomers.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomers.Location = New System.Drawing.Point(24, 36)
        Me.lblCustomers.Name = "lblCustomers"
        Me.lblCustomers.Size = New System.Drawing.Size(70, 18)
        Me.lblCustomers.TabIndex = 0
        Me.lblCustomers.Text = "Customers"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(0, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(488, 413)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(0, 405)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(488, 50)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'btnEdit
        '
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(513, 295)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(72, 24)
        Me.btnEdit.TabIndex = 30
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(433, 295)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 29
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.Visible = False
        '
        'CustomersHelp
        '
        Me.CustomersHelp.HelpNamespace = "BugTrail.chm"
        '
        'frmCustomer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.Controls.Add(Me.gbCustomer)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnAdd)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.CustomersHelp.SetHelpKeyword(Me, "Masters\Soltazo_Customers.htm")
        Me.CustomersHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmCustomer"
        Me.CustomersHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Customers Master"
        Me.gbCustomer.ResumeLayout(False)
        Me.gbCustomer.PerformLayout()
        Me.gbContacts.ResumeLayout(False)
        Me.gbContacts.PerformLayout()
        CType(Me.dtgContacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
