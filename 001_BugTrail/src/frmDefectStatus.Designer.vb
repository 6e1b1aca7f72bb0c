Partial Class frmDefectStatus
    Inherits System.Windows.Forms.Form

#Region "Controls"
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    Friend gbDStatus As System.Windows.Forms.GroupBox
    Friend Label1 As System.Windows.Forms.Label
    Friend Label2 As System.Windows.Forms.Label
    Friend Label3 As System.Windows.Forms.Label
    Friend GroupBox2 As System.Windows.Forms.GroupBox
    Friend cmbDStatus As System.Windows.Forms.ComboBox
    Friend txtNewValue As System.Windows.Forms.TextBox
    Friend DSPosition As System.Windows.Forms.NumericUpDown
    Friend btnClose As System.Windows.Forms.Button
    Friend btnDelete As System.Windows.Forms.Button
    Friend btnSave As System.Windows.Forms.Button
    Friend btnEditOrder As System.Windows.Forms.Button
    Friend DStatusHelp As System.Windows.Forms.HelpProvider
    Friend chkArchival As System.Windows.Forms.CheckBox
#End Region

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Designer"

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbDStatus = New System.Windows.Forms.GroupBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnEditOrder = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkArchival = New System.Windows.Forms.CheckBox
        Me.DSPosition = New System.Windows.Forms.NumericUpDown
        Me.txtNewValue = New System.Windows.Forms.TextBox
        Me.cmbDStatus = New System.Windows.Forms.ComboBox
        Me.DStatusHelp = New System.Windows.Forms.HelpProvider
        Me.gbDStatus.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DSPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbDStatus
        '
        Me.gbDStatus.Controls.Add(Me.btnClose)
        Me.gbDStatus.Controls.Add(Me.btnDelete)
        Me.gbDStatus.Controls.Add(Me.btnSave)
        Me.gbDStatus.Controls.Add(Me.btnEditOrder)
        Me.gbDStatus.Controls.Add(Me.Label3)
        Me.gbDStatus.Controls.Add(Me.Label2)
        Me.gbDStatus.Controls.Add(Me.Label1)
        Me.gbDStatus.Controls.Add(Me.GroupBox2)
        Me.gbDStatus.Location = New System.Drawing.Point(104, 32)
        Me.gbDStatus.Name = "gbDStatus"
        Me.gbDStatus.Size = New System.Drawing.Size(344, 216)
        Me.gbDStatus.TabIndex = 0
        Me.gbDStatus.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(226, 168)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(92, 32)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "&Close"
        AddHandler Me.btnClose.Click, AddressOf Me.btnClose_Click
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(126, 168)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(92, 32)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "&Delete"
        AddHandler Me.btnDelete.Click, AddressOf Me.btnDelete_Click
        AddHandler Me.btnDelete.EnabledChanged, AddressOf Me.btnDelete_EnabledChanged
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(26, 168)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(92, 32)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Save"
        AddHandler Me.btnSave.Click, AddressOf Me.btnSave_Click
        AddHandler Me.btnSave.EnabledChanged, AddressOf Me.btnSave_EnabledChanged
        '
        'btnEditOrder
        '
        Me.btnEditOrder.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditOrder.Location = New System.Drawing.Point(168, 91)
        Me.btnEditOrder.Name = "btnEditOrder"
        Me.btnEditOrder.Size = New System.Drawing.Size(152, 23)
        Me.btnEditOrder.TabIndex = 4
        Me.btnEditOrder.Text = "&Edit Status Order"
        AddHandler Me.btnEditOrder.Click, AddressOf Me.btnEditOrder_Click
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 18)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Current Position"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Status Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Defect Status"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkArchival)
        Me.GroupBox2.Controls.Add(Me.DSPosition)
        Me.GroupBox2.Controls.Add(Me.txtNewValue)
        Me.GroupBox2.Controls.Add(Me.cmbDStatus)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(344, 160)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Defect Status Types"
        '
        'chkArchival
        '
        Me.chkArchival.Location = New System.Drawing.Point(16, 128)
        Me.chkArchival.Name = "chkArchival"
        Me.chkArchival.Size = New System.Drawing.Size(304, 24)
        Me.chkArchival.TabIndex = 3
        Me.chkArchival.Text = "Archive Defects with this status."
        '
        'DSPosition
        '
        Me.DSPosition.Enabled = False
        Me.DSPosition.Location = New System.Drawing.Point(120, 91)
        Me.DSPosition.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.DSPosition.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DSPosition.Name = "DSPosition"
        Me.DSPosition.ReadOnly = True
        Me.DSPosition.Size = New System.Drawing.Size(40, 23)
        Me.DSPosition.TabIndex = 2
        Me.DSPosition.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtNewValue
        '
        Me.txtNewValue.Location = New System.Drawing.Point(120, 59)
        Me.txtNewValue.Name = "txtNewValue"
        Me.txtNewValue.Size = New System.Drawing.Size(200, 23)
        Me.txtNewValue.TabIndex = 1
        '
        'cmbDStatus
        '
        Me.cmbDStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDStatus.Location = New System.Drawing.Point(120, 24)
        Me.cmbDStatus.Name = "cmbDStatus"
        Me.cmbDStatus.Size = New System.Drawing.Size(200, 26)
        Me.cmbDStatus.TabIndex = 0
        AddHandler Me.cmbDStatus.SelectedIndexChanged, AddressOf Me.cmbDStatus_SelectedIndexChanged
        '
        'DStatusHelp
        '
        Me.DStatusHelp.HelpNamespace = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "BugTrail.chm")
        '
        'frmDefectStatus
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(576, 456)
        Me.Controls.Add(Me.gbDStatus)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.DStatusHelp.SetHelpKeyword(Me, "Masters\Soltazo_Defect_Status_Types.htm")
        Me.DStatusHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmDefectStatus"
        Me.DStatusHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Defect Status Master"
        AddHandler Me.Load, AddressOf Me.frmDefectStatus_Load
        AddHandler Me.Activated, AddressOf Me.frmDefectStatus_Activated
        Me.gbDStatus.ResumeLayout(False)
        Me.gbDStatus.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DSPosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
