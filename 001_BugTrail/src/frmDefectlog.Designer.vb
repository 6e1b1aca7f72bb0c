Partial Class frmDefectlog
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
    Friend gbDefectLog As System.Windows.Forms.GroupBox
    Friend btnAdd As System.Windows.Forms.Button
    Friend cmbDefectSeverity As System.Windows.Forms.ComboBox
    Friend cmbDefecttype As System.Windows.Forms.ComboBox
    Friend lblDefectseverity As System.Windows.Forms.Label
    Friend lblDefecttype As System.Windows.Forms.Label
    Friend cmbRaisedby As System.Windows.Forms.ComboBox
    Friend dtpReporteddate As System.Windows.Forms.DateTimePicker
    Friend lblRaisedby As System.Windows.Forms.Label
    Friend lblProgramId As System.Windows.Forms.Label
    Friend lblModuleId As System.Windows.Forms.Label
    Friend lblProjectId As System.Windows.Forms.Label
    Friend lblReporteddate As System.Windows.Forms.Label
    Friend lblDefectId As System.Windows.Forms.Label
    Friend lblDefectPriority As System.Windows.Forms.Label
    Friend cmbDefectPriority As System.Windows.Forms.ComboBox
    Friend cmbProgram As System.Windows.Forms.ComboBox
    Friend cmbModule As System.Windows.Forms.ComboBox
    Friend cmbProject As System.Windows.Forms.ComboBox
    Friend cmbDefectId As System.Windows.Forms.ComboBox
    Friend GroupBox1 As System.Windows.Forms.GroupBox
    Friend txtRemarks As System.Windows.Forms.TextBox
    Friend gbSnapshot As System.Windows.Forms.GroupBox
    Friend txtImageRemarks As System.Windows.Forms.TextBox
    Friend btnAddImage As System.Windows.Forms.Button
    Friend btnDeleteImg As System.Windows.Forms.Button
    Friend btnINext As System.Windows.Forms.Button
    Friend btnILast As System.Windows.Forms.Button
    Friend btnIPrevious As System.Windows.Forms.Button
    Friend btnIFirst As System.Windows.Forms.Button
    Friend pnImgOperations As System.Windows.Forms.Panel
    Friend imlToolbarButtons As System.Windows.Forms.ImageList
    Friend lblNoOfImages As System.Windows.Forms.Label
    Friend btnExit As System.Windows.Forms.Button
    Friend cmbReproducible As System.Windows.Forms.ComboBox
    Friend lblReproducible As System.Windows.Forms.Label
    Friend lblDefectStatus As System.Windows.Forms.Label
    Friend cmbDefectStatus As System.Windows.Forms.ComboBox
    Friend gbSysInformation As System.Windows.Forms.GroupBox
    Friend txtSysParameters As System.Windows.Forms.TextBox
    Friend Office2003MenuPainter1 As ControlVault.MenuSuite.Office2003MenuPainter
    Friend MenuEx1 As ControlVault.MenuSuite.MenuEx
    Friend Panel1 As System.Windows.Forms.Panel
    Friend lblPasteImage As System.Windows.Forms.Label
    Friend picSnapshot As ImageAnnotation.oImageAnnotate
    Friend Label1 As System.Windows.Forms.Label
    Friend btnUpdateImage As System.Windows.Forms.Button
    Friend btnSave As System.Windows.Forms.Button
    Friend btnDelete As System.Windows.Forms.Button
    Friend btnClose As System.Windows.Forms.Button
    Friend btnSysParameters As System.Windows.Forms.Button
    Friend NewDefectHelp As System.Windows.Forms.HelpProvider
    Friend lblDStatus As System.Windows.Forms.Label
    Friend lblTodayDate As System.Windows.Forms.Label
    Friend lblRaisedByName As System.Windows.Forms.Label
    Friend btnAttachments As System.Windows.Forms.Button
    Friend chkAll As System.Windows.Forms.CheckBox
    Friend lblAssignedName As System.Windows.Forms.Label
    Friend lblAssignedTo As System.Windows.Forms.Label
    Friend btnChangeStatus As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDefectlog))
        Me.gbDefectLog = New System.Windows.Forms.GroupBox
        Me.btnChangeStatus = New System.Windows.Forms.Button
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.btnAttachments = New System.Windows.Forms.Button
        Me.lblRaisedByName = New System.Windows.Forms.Label
        Me.lblTodayDate = New System.Windows.Forms.Label
        Me.lblDStatus = New System.Windows.Forms.Label
        Me.btnSysParameters = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblDefectStatus = New System.Windows.Forms.Label
        Me.cmbDefectStatus = New System.Windows.Forms.ComboBox
        Me.cmbReproducible = New System.Windows.Forms.ComboBox
        Me.lblReproducible = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.cmbDefectPriority = New System.Windows.Forms.ComboBox
        Me.lblDefectPriority = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.cmbDefectSeverity = New System.Windows.Forms.ComboBox
        Me.lblDefectseverity = New System.Windows.Forms.Label
        Me.lblDefecttype = New System.Windows.Forms.Label
        Me.lblDefectId = New System.Windows.Forms.Label
        Me.cmbRaisedby = New System.Windows.Forms.ComboBox
        Me.dtpReporteddate = New System.Windows.Forms.DateTimePicker
        Me.cmbProgram = New System.Windows.Forms.ComboBox
        Me.cmbModule = New System.Windows.Forms.ComboBox
        Me.cmbProject = New System.Windows.Forms.ComboBox
        Me.lblRaisedby = New System.Windows.Forms.Label
        Me.lblProgramId = New System.Windows.Forms.Label
        Me.lblModuleId = New System.Windows.Forms.Label
        Me.lblProjectId = New System.Windows.Forms.Label
        Me.lblReporteddate = New System.Windows.Forms.Label
        Me.cmbDefectId = New System.Windows.Forms.ComboBox
        Me.cmbDefecttype = New System.Windows.Forms.ComboBox
        Me.gbSnapshot = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblPasteImage = New System.Windows.Forms.Label
        Me.picSnapshot = New ImageAnnotation.oImageAnnotate
        Me.lblNoOfImages = New System.Windows.Forms.Label
        Me.pnImgOperations = New System.Windows.Forms.Panel
        Me.btnAddImage = New System.Windows.Forms.Button
        Me.btnDeleteImg = New System.Windows.Forms.Button
        Me.btnINext = New System.Windows.Forms.Button
        Me.btnILast = New System.Windows.Forms.Button
        Me.btnIPrevious = New System.Windows.Forms.Button
        Me.btnIFirst = New System.Windows.Forms.Button
        Me.txtImageRemarks = New System.Windows.Forms.TextBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnUpdateImage = New System.Windows.Forms.Button
        Me.imlToolbarButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.gbSysInformation = New System.Windows.Forms.GroupBox
        Me.txtSysParameters = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Office2003MenuPainter1 = New ControlVault.MenuSuite.Office2003MenuPainter(Me.components)
        Me.MenuEx1 = New ControlVault.MenuSuite.MenuEx(Me.components)
        Me.NewDefectHelp = New System.Windows.Forms.HelpProvider
        Me.lblAssignedTo = New System.Windows.Forms.Label
        Me.lblAssignedName = New System.Windows.Forms.Label
        Me.gbDefectLog.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbSnapshot.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picSnapshot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnImgOperations.SuspendLayout()
        Me.gbSysInformation.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDefectLog
        '
        Me.gbDefectLog.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.gbDefectLog.Controls.Add(Me.GroupBox1)
        Me.gbDefectLog.Controls.Add(Me.btnChangeStatus)
        Me.gbDefectLog.Controls.Add(Me.chkAll)
        Me.gbDefectLog.Controls.Add(Me.btnAttachments)
        Me.gbDefectLog.Controls.Add(Me.lblAssignedName)
        Me.gbDefectLog.Controls.Add(Me.lblRaisedByName)
        Me.gbDefectLog.Controls.Add(Me.lblTodayDate)
        Me.gbDefectLog.Controls.Add(Me.lblDStatus)
        Me.gbDefectLog.Controls.Add(Me.btnSysParameters)
        Me.gbDefectLog.Controls.Add(Me.btnClose)
        Me.gbDefectLog.Controls.Add(Me.btnDelete)
        Me.gbDefectLog.Controls.Add(Me.btnSave)
        Me.gbDefectLog.Controls.Add(Me.lblDefectStatus)
        Me.gbDefectLog.Controls.Add(Me.cmbDefectStatus)
        Me.gbDefectLog.Controls.Add(Me.cmbReproducible)
        Me.gbDefectLog.Controls.Add(Me.lblReproducible)
        Me.gbDefectLog.Controls.Add(Me.cmbDefectPriority)
        Me.gbDefectLog.Controls.Add(Me.lblDefectPriority)
        Me.gbDefectLog.Controls.Add(Me.btnAdd)
        Me.gbDefectLog.Controls.Add(Me.cmbDefectSeverity)
        Me.gbDefectLog.Controls.Add(Me.lblDefectseverity)
        Me.gbDefectLog.Controls.Add(Me.lblDefecttype)
        Me.gbDefectLog.Controls.Add(Me.lblDefectId)
        Me.gbDefectLog.Controls.Add(Me.cmbRaisedby)
        Me.gbDefectLog.Controls.Add(Me.dtpReporteddate)
        Me.gbDefectLog.Controls.Add(Me.cmbProgram)
        Me.gbDefectLog.Controls.Add(Me.cmbModule)
        Me.gbDefectLog.Controls.Add(Me.cmbProject)
        Me.gbDefectLog.Controls.Add(Me.lblAssignedTo)
        Me.gbDefectLog.Controls.Add(Me.lblRaisedby)
        Me.gbDefectLog.Controls.Add(Me.lblProgramId)
        Me.gbDefectLog.Controls.Add(Me.lblModuleId)
        Me.gbDefectLog.Controls.Add(Me.lblProjectId)
        Me.gbDefectLog.Controls.Add(Me.lblReporteddate)
        Me.gbDefectLog.Controls.Add(Me.cmbDefectId)
        Me.gbDefectLog.Controls.Add(Me.cmbDefecttype)
        Me.gbDefectLog.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbDefectLog.Location = New System.Drawing.Point(8, 4)
        Me.gbDefectLog.Name = "gbDefectLog"
        Me.gbDefectLog.Size = New System.Drawing.Size(1008, 604)
        Me.gbDefectLog.TabIndex = 0
        Me.gbDefectLog.TabStop = False
        '
        'btnChangeStatus
        '
        Me.btnChangeStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChangeStatus.Location = New System.Drawing.Point(336, 564)
        Me.btnChangeStatus.Name = "btnChangeStatus"
        Me.btnChangeStatus.Size = New System.Drawing.Size(104, 27)
        Me.btnChangeStatus.TabIndex = 14
        Me.btnChangeStatus.Text = "Change Status"
        Me.btnChangeStatus.Visible = False
        AddHandler Me.btnChangeStatus.Click, AddressOf Me.btnChangeStatus_Click
        '
        'chkAll
        '
        Me.chkAll.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAll.Location = New System.Drawing.Point(216, 14)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(66, 24)
        Me.chkAll.TabIndex = 2
        Me.chkAll.Text = "Active"
        AddHandler Me.chkAll.CheckedChanged, AddressOf Me.chkAll_CheckedChanged
        '
        'btnAttachments
        '
        Me.btnAttachments.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAttachments.Location = New System.Drawing.Point(176, 564)
        Me.btnAttachments.Name = "btnAttachments"
        Me.btnAttachments.Size = New System.Drawing.Size(160, 27)
        Me.btnAttachments.TabIndex = 13
        Me.btnAttachments.Text = "&Attachments"
        AddHandler Me.btnAttachments.Click, AddressOf Me.btnAttachments_Click
        '
        'lblRaisedByName
        '
        Me.lblRaisedByName.BackColor = System.Drawing.SystemColors.Window
        Me.lblRaisedByName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRaisedByName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRaisedByName.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblRaisedByName.Location = New System.Drawing.Point(320, 234)
        Me.lblRaisedByName.Name = "lblRaisedByName"
        Me.lblRaisedByName.Size = New System.Drawing.Size(128, 21)
        Me.lblRaisedByName.TabIndex = 22
        '
        'lblTodayDate
        '
        Me.lblTodayDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblTodayDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTodayDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTodayDate.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblTodayDate.Location = New System.Drawing.Point(328, 16)
        Me.lblTodayDate.Name = "lblTodayDate"
        Me.lblTodayDate.Size = New System.Drawing.Size(120, 21)
        Me.lblTodayDate.TabIndex = 59
        '
        'lblDStatus
        '
        Me.lblDStatus.BackColor = System.Drawing.SystemColors.Window
        Me.lblDStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDStatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDStatus.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblDStatus.Location = New System.Drawing.Point(104, 234)
        Me.lblDStatus.Name = "lblDStatus"
        Me.lblDStatus.Size = New System.Drawing.Size(113, 21)
        Me.lblDStatus.TabIndex = 20
        '
        'btnSysParameters
        '
        Me.btnSysParameters.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSysParameters.Location = New System.Drawing.Point(16, 564)
        Me.btnSysParameters.Name = "btnSysParameters"
        Me.btnSysParameters.Size = New System.Drawing.Size(160, 27)
        Me.btnSysParameters.TabIndex = 12
        Me.btnSysParameters.Text = "Show S&ystem Parameters"
        AddHandler Me.btnSysParameters.Click, AddressOf Me.btnSysParameters_Click
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(680, 564)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 27)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "&Close"
        AddHandler Me.btnClose.Click, AddressOf Me.btnClose_Click
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(584, 564)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(88, 27)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "&Delete"
        AddHandler Me.btnDelete.Click, AddressOf Me.btnDelete_Click
        AddHandler Me.btnDelete.EnabledChanged, AddressOf Me.btnDelete_EnabledChanged
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(488, 564)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 27)
        Me.btnSave.TabIndex = 15
        Me.btnSave.Text = "&Save"
        AddHandler Me.btnSave.Click, AddressOf Me.btnOk_Click
        AddHandler Me.btnSave.EnabledChanged, AddressOf Me.btnSave_EnabledChanged
        '
        'lblDefectStatus
        '
        Me.lblDefectStatus.AutoSize = True
        Me.lblDefectStatus.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectStatus.Location = New System.Drawing.Point(16, 235)
        Me.lblDefectStatus.Name = "lblDefectStatus"
        Me.lblDefectStatus.Size = New System.Drawing.Size(89, 18)
        Me.lblDefectStatus.TabIndex = 19
        Me.lblDefectStatus.Text = "Defect Status"
        '
        'cmbDefectStatus
        '
        Me.cmbDefectStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefectStatus.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefectStatus.Location = New System.Drawing.Point(104, 229)
        Me.cmbDefectStatus.Name = "cmbDefectStatus"
        Me.cmbDefectStatus.Size = New System.Drawing.Size(113, 26)
        Me.cmbDefectStatus.TabIndex = 19
        Me.cmbDefectStatus.Visible = False
        AddHandler Me.cmbDefectStatus.SelectedIndexChanged, AddressOf Me.cmbDefectStatus_SelectedIndexChanged
        '
        'cmbReproducible
        '
        Me.cmbReproducible.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReproducible.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReproducible.Location = New System.Drawing.Point(320, 193)
        Me.cmbReproducible.Name = "cmbReproducible"
        Me.cmbReproducible.Size = New System.Drawing.Size(128, 26)
        Me.cmbReproducible.TabIndex = 18
        '
        'lblReproducible
        '
        Me.lblReproducible.AutoSize = True
        Me.lblReproducible.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReproducible.Location = New System.Drawing.Point(224, 198)
        Me.lblReproducible.Name = "lblReproducible"
        Me.lblReproducible.Size = New System.Drawing.Size(90, 18)
        Me.lblReproducible.TabIndex = 17
        Me.lblReproducible.Text = "Reproducible"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtRemarks)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 288)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(450, 263)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Steps"
        '
        'txtRemarks
        '
        Me.txtRemarks.AcceptsReturn = True
        Me.txtRemarks.CausesValidation = False
        Me.txtRemarks.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.Location = New System.Drawing.Point(5, 21)
        Me.txtRemarks.MaxLength = 2000
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(436, 231)
        Me.txtRemarks.TabIndex = 0
        '
        'cmbDefectPriority
        '
        Me.cmbDefectPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefectPriority.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefectPriority.Location = New System.Drawing.Point(104, 157)
        Me.cmbDefectPriority.Name = "cmbDefectPriority"
        Me.cmbDefectPriority.Size = New System.Drawing.Size(113, 26)
        Me.cmbDefectPriority.TabIndex = 12
        '
        'lblDefectPriority
        '
        Me.lblDefectPriority.AutoSize = True
        Me.lblDefectPriority.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectPriority.Location = New System.Drawing.Point(16, 162)
        Me.lblDefectPriority.Name = "lblDefectPriority"
        Me.lblDefectPriority.Size = New System.Drawing.Size(55, 18)
        Me.lblDefectPriority.TabIndex = 11
        Me.lblDefectPriority.Text = "Priority"
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(16, 442)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 30)
        Me.btnAdd.TabIndex = 58
        Me.btnAdd.Text = "Add"
        Me.btnAdd.Visible = False
        AddHandler Me.btnAdd.Click, AddressOf Me.btnAdd_Click
        '
        'cmbDefectSeverity
        '
        Me.cmbDefectSeverity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefectSeverity.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefectSeverity.Location = New System.Drawing.Point(320, 157)
        Me.cmbDefectSeverity.Name = "cmbDefectSeverity"
        Me.cmbDefectSeverity.Size = New System.Drawing.Size(128, 26)
        Me.cmbDefectSeverity.TabIndex = 14
        '
        'lblDefectseverity
        '
        Me.lblDefectseverity.AutoSize = True
        Me.lblDefectseverity.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectseverity.Location = New System.Drawing.Point(224, 162)
        Me.lblDefectseverity.Name = "lblDefectseverity"
        Me.lblDefectseverity.Size = New System.Drawing.Size(58, 18)
        Me.lblDefectseverity.TabIndex = 13
        Me.lblDefectseverity.Text = "Severity"
        '
        'lblDefecttype
        '
        Me.lblDefecttype.AutoSize = True
        Me.lblDefecttype.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefecttype.Location = New System.Drawing.Point(16, 198)
        Me.lblDefecttype.Name = "lblDefecttype"
        Me.lblDefecttype.Size = New System.Drawing.Size(81, 18)
        Me.lblDefecttype.TabIndex = 15
        Me.lblDefecttype.Text = "Defect Type"
        '
        'lblDefectId
        '
        Me.lblDefectId.AutoSize = True
        Me.lblDefectId.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectId.Location = New System.Drawing.Point(16, 17)
        Me.lblDefectId.Name = "lblDefectId"
        Me.lblDefectId.Size = New System.Drawing.Size(63, 18)
        Me.lblDefectId.TabIndex = 0
        Me.lblDefectId.Text = "Defect Id"
        '
        'cmbRaisedby
        '
        Me.cmbRaisedby.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRaisedby.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRaisedby.Location = New System.Drawing.Point(320, 296)
        Me.cmbRaisedby.Name = "cmbRaisedby"
        Me.cmbRaisedby.Size = New System.Drawing.Size(128, 26)
        Me.cmbRaisedby.TabIndex = 10
        '
        'dtpReporteddate
        '
        Me.dtpReporteddate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpReporteddate.Enabled = False
        Me.dtpReporteddate.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpReporteddate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReporteddate.Location = New System.Drawing.Point(328, 16)
        Me.dtpReporteddate.Name = "dtpReporteddate"
        Me.dtpReporteddate.Size = New System.Drawing.Size(120, 23)
        Me.dtpReporteddate.TabIndex = 4
        Me.dtpReporteddate.Value = New Date(2006, 1, 17, 0, 0, 0, 0)
        Me.dtpReporteddate.Visible = False
        '
        'cmbProgram
        '
        Me.cmbProgram.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProgram.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProgram.Location = New System.Drawing.Point(104, 121)
        Me.cmbProgram.Name = "cmbProgram"
        Me.cmbProgram.Size = New System.Drawing.Size(344, 26)
        Me.cmbProgram.TabIndex = 10
        AddHandler Me.cmbProgram.SelectedIndexChanged, AddressOf Me.cmbProgram_SelectedIndexChanged
        '
        'cmbModule
        '
        Me.cmbModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModule.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModule.Location = New System.Drawing.Point(104, 85)
        Me.cmbModule.Name = "cmbModule"
        Me.cmbModule.Size = New System.Drawing.Size(344, 26)
        Me.cmbModule.TabIndex = 8
        AddHandler Me.cmbModule.SelectedIndexChanged, AddressOf Me.cmbModule_SelectedIndexChanged
        '
        'cmbProject
        '
        Me.cmbProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProject.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProject.Location = New System.Drawing.Point(104, 49)
        Me.cmbProject.Name = "cmbProject"
        Me.cmbProject.Size = New System.Drawing.Size(344, 26)
        Me.cmbProject.TabIndex = 6
        AddHandler Me.cmbProject.SelectedIndexChanged, AddressOf Me.cmbProject_SelectedIndexChanged
        '
        'lblRaisedby
        '
        Me.lblRaisedby.AutoSize = True
        Me.lblRaisedby.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRaisedby.Location = New System.Drawing.Point(224, 235)
        Me.lblRaisedby.Name = "lblRaisedby"
        Me.lblRaisedby.Size = New System.Drawing.Size(67, 18)
        Me.lblRaisedby.TabIndex = 21
        Me.lblRaisedby.Text = "Raised by"
        '
        'lblProgramId
        '
        Me.lblProgramId.AutoSize = True
        Me.lblProgramId.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgramId.Location = New System.Drawing.Point(16, 126)
        Me.lblProgramId.Name = "lblProgramId"
        Me.lblProgramId.Size = New System.Drawing.Size(64, 18)
        Me.lblProgramId.TabIndex = 9
        Me.lblProgramId.Text = "Program "
        '
        'lblModuleId
        '
        Me.lblModuleId.AutoSize = True
        Me.lblModuleId.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModuleId.Location = New System.Drawing.Point(16, 90)
        Me.lblModuleId.Name = "lblModuleId"
        Me.lblModuleId.Size = New System.Drawing.Size(56, 18)
        Me.lblModuleId.TabIndex = 7
        Me.lblModuleId.Text = "Module "
        '
        'lblProjectId
        '
        Me.lblProjectId.AutoSize = True
        Me.lblProjectId.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjectId.Location = New System.Drawing.Point(16, 53)
        Me.lblProjectId.Name = "lblProjectId"
        Me.lblProjectId.Size = New System.Drawing.Size(53, 18)
        Me.lblProjectId.TabIndex = 5
        Me.lblProjectId.Text = "Project"
        '
        'lblReporteddate
        '
        Me.lblReporteddate.AutoSize = True
        Me.lblReporteddate.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReporteddate.Location = New System.Drawing.Point(288, 17)
        Me.lblReporteddate.Name = "lblReporteddate"
        Me.lblReporteddate.Size = New System.Drawing.Size(35, 18)
        Me.lblReporteddate.TabIndex = 3
        Me.lblReporteddate.Text = "Date"
        '
        'cmbDefectId
        '
        Me.cmbDefectId.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefectId.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefectId.Location = New System.Drawing.Point(104, 13)
        Me.cmbDefectId.Name = "cmbDefectId"
        Me.cmbDefectId.Size = New System.Drawing.Size(109, 26)
        Me.cmbDefectId.TabIndex = 1
        AddHandler Me.cmbDefectId.SelectedIndexChanged, AddressOf Me.cmbDefectId_SelectedIndexChanged
        '
        'cmbDefecttype
        '
        Me.cmbDefecttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefecttype.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefecttype.Location = New System.Drawing.Point(104, 193)
        Me.cmbDefecttype.Name = "cmbDefecttype"
        Me.cmbDefecttype.Size = New System.Drawing.Size(113, 26)
        Me.cmbDefecttype.TabIndex = 16
        '
        'gbSnapshot
        '
        Me.gbSnapshot.Controls.Add(Me.Panel1)
        Me.gbSnapshot.Controls.Add(Me.lblNoOfImages)
        Me.gbSnapshot.Controls.Add(Me.pnImgOperations)
        Me.gbSnapshot.Controls.Add(Me.txtImageRemarks)
        Me.gbSnapshot.Controls.Add(Me.btnExit)
        Me.gbSnapshot.Controls.Add(Me.btnUpdateImage)
        Me.gbSnapshot.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbSnapshot.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSnapshot.Location = New System.Drawing.Point(472, 4)
        Me.gbSnapshot.Name = "gbSnapshot"
        Me.gbSnapshot.Size = New System.Drawing.Size(543, 551)
        Me.gbSnapshot.TabIndex = 1
        Me.gbSnapshot.TabStop = False
        Me.gbSnapshot.Text = "Snapshot && Additional Comments "
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.lblPasteImage)
        Me.Panel1.Controls.Add(Me.picSnapshot)
        Me.Panel1.Location = New System.Drawing.Point(8, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(520, 368)
        Me.Panel1.TabIndex = 0
        '
        'lblPasteImage
        '
        Me.lblPasteImage.Font = New System.Drawing.Font("Trebuchet MS", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasteImage.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblPasteImage.Location = New System.Drawing.Point(23, 128)
        Me.lblPasteImage.Name = "lblPasteImage"
        Me.lblPasteImage.Size = New System.Drawing.Size(488, 120)
        Me.lblPasteImage.TabIndex = 0
        Me.lblPasteImage.Text = "Paste Image"
        Me.lblPasteImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        AddHandler Me.lblPasteImage.MouseDown, AddressOf Me.lblPasteImage_MouseDown
        '
        'picSnapshot
        '
        Me.picSnapshot.ActiveTool = ImageAnnotation.oImageAnnotate.DrawToolType.SELECT_TOOL
        Me.picSnapshot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSnapshot.DrawNetRectangle = False
        Me.picSnapshot.GraphicsList = Nothing
        Me.picSnapshot.ImageChanged = True
        Me.picSnapshot.InputImage = Nothing
        Me.picSnapshot.Location = New System.Drawing.Point(6, 4)
        Me.picSnapshot.Name = "picSnapshot"
        Me.picSnapshot.NetRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.picSnapshot.Owner = Nothing
        Me.picSnapshot.Size = New System.Drawing.Size(512, 360)
        Me.picSnapshot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSnapshot.TabIndex = 93
        Me.picSnapshot.TabStop = False
        AddHandler Me.picSnapshot.DoubleClick, AddressOf Me.picSnapshot_DoubleClick
        AddHandler Me.picSnapshot.MouseDown, AddressOf Me.picSnapshot_MouseDown
        '
        'lblNoOfImages
        '
        Me.lblNoOfImages.BackColor = System.Drawing.SystemColors.Control
        Me.lblNoOfImages.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoOfImages.Location = New System.Drawing.Point(184, 512)
        Me.lblNoOfImages.Name = "lblNoOfImages"
        Me.lblNoOfImages.Size = New System.Drawing.Size(133, 24)
        Me.lblNoOfImages.TabIndex = 89
        '
        'pnImgOperations
        '
        Me.pnImgOperations.Controls.Add(Me.btnAddImage)
        Me.pnImgOperations.Controls.Add(Me.btnDeleteImg)
        Me.pnImgOperations.Controls.Add(Me.btnINext)
        Me.pnImgOperations.Controls.Add(Me.btnILast)
        Me.pnImgOperations.Controls.Add(Me.btnIPrevious)
        Me.pnImgOperations.Controls.Add(Me.btnIFirst)
        Me.pnImgOperations.Location = New System.Drawing.Point(8, 511)
        Me.pnImgOperations.Name = "pnImgOperations"
        Me.pnImgOperations.Size = New System.Drawing.Size(520, 33)
        Me.pnImgOperations.TabIndex = 2
        '
        'btnAddImage
        '
        Me.btnAddImage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddImage.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddImage.Location = New System.Drawing.Point(328, 5)
        Me.btnAddImage.Name = "btnAddImage"
        Me.btnAddImage.Size = New System.Drawing.Size(85, 26)
        Me.btnAddImage.TabIndex = 4
        Me.btnAddImage.Text = "Add Image"
        AddHandler Me.btnAddImage.Click, AddressOf Me.btnAddImage_Click
        '
        'btnDeleteImg
        '
        Me.btnDeleteImg.Enabled = False
        Me.btnDeleteImg.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDeleteImg.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteImg.Location = New System.Drawing.Point(416, 5)
        Me.btnDeleteImg.Name = "btnDeleteImg"
        Me.btnDeleteImg.Size = New System.Drawing.Size(96, 26)
        Me.btnDeleteImg.TabIndex = 5
        Me.btnDeleteImg.Text = "Delete Image"
        AddHandler Me.btnDeleteImg.Click, AddressOf Me.btnDeleteImg_Click
        '
        'btnINext
        '
        Me.btnINext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnINext.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINext.Location = New System.Drawing.Point(86, 5)
        Me.btnINext.Name = "btnINext"
        Me.btnINext.Size = New System.Drawing.Size(30, 26)
        Me.btnINext.TabIndex = 2
        Me.btnINext.Text = ">"
        AddHandler Me.btnINext.Click, AddressOf Me.btnINext_Click
        '
        'btnILast
        '
        Me.btnILast.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnILast.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnILast.Location = New System.Drawing.Point(118, 5)
        Me.btnILast.Name = "btnILast"
        Me.btnILast.Size = New System.Drawing.Size(30, 26)
        Me.btnILast.TabIndex = 3
        Me.btnILast.Text = ">>"
        AddHandler Me.btnILast.Click, AddressOf Me.btnILast_Click
        '
        'btnIPrevious
        '
        Me.btnIPrevious.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnIPrevious.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIPrevious.Location = New System.Drawing.Point(46, 5)
        Me.btnIPrevious.Name = "btnIPrevious"
        Me.btnIPrevious.Size = New System.Drawing.Size(30, 26)
        Me.btnIPrevious.TabIndex = 1
        Me.btnIPrevious.Text = "<"
        AddHandler Me.btnIPrevious.Click, AddressOf Me.btnIPrevious_Click
        '
        'btnIFirst
        '
        Me.btnIFirst.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnIFirst.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIFirst.Location = New System.Drawing.Point(14, 5)
        Me.btnIFirst.Name = "btnIFirst"
        Me.btnIFirst.Size = New System.Drawing.Size(30, 26)
        Me.btnIFirst.TabIndex = 0
        Me.btnIFirst.Text = "<<"
        AddHandler Me.btnIFirst.Click, AddressOf Me.btnIFirst_Click
        '
        'txtImageRemarks
        '
        Me.txtImageRemarks.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImageRemarks.Location = New System.Drawing.Point(16, 400)
        Me.txtImageRemarks.MaxLength = 2000
        Me.txtImageRemarks.Multiline = True
        Me.txtImageRemarks.Name = "txtImageRemarks"
        Me.txtImageRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtImageRemarks.Size = New System.Drawing.Size(512, 104)
        Me.txtImageRemarks.TabIndex = 1
        AddHandler Me.txtImageRemarks.Validating, AddressOf Me.txtImageRemarks_Validating
        '
        'btnExit
        '
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnExit.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(228, 254)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 30)
        Me.btnExit.TabIndex = 90
        Me.btnExit.Text = "Exit"
        Me.btnExit.Visible = False
        AddHandler Me.btnExit.Click, AddressOf Me.btnExit_Click
        '
        'btnUpdateImage
        '
        Me.btnUpdateImage.Enabled = False
        Me.btnUpdateImage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUpdateImage.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateImage.Location = New System.Drawing.Point(424, 496)
        Me.btnUpdateImage.Name = "btnUpdateImage"
        Me.btnUpdateImage.Size = New System.Drawing.Size(96, 26)
        Me.btnUpdateImage.TabIndex = 93
        Me.btnUpdateImage.Text = "Update Image"
        Me.btnUpdateImage.Visible = False
        AddHandler Me.btnUpdateImage.Click, AddressOf Me.btnUpdateImage_Click
        '
        'imlToolbarButtons
        '
        Me.imlToolbarButtons.ImageStream = CType(resources.GetObject("imlToolbarButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarButtons.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolbarButtons.Images.SetKeyName(0, "")
        Me.imlToolbarButtons.Images.SetKeyName(1, "")
        Me.imlToolbarButtons.Images.SetKeyName(2, "")
        Me.imlToolbarButtons.Images.SetKeyName(3, "")
        Me.imlToolbarButtons.Images.SetKeyName(4, "")
        Me.imlToolbarButtons.Images.SetKeyName(5, "")
        Me.imlToolbarButtons.Images.SetKeyName(6, "")
        Me.imlToolbarButtons.Images.SetKeyName(7, "")
        '
        'gbSysInformation
        '
        Me.gbSysInformation.Controls.Add(Me.txtSysParameters)
        Me.gbSysInformation.Controls.Add(Me.Label1)
        Me.gbSysInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbSysInformation.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSysInformation.Location = New System.Drawing.Point(8, 4)
        Me.gbSysInformation.Name = "gbSysInformation"
        Me.gbSysInformation.Size = New System.Drawing.Size(466, 551)
        Me.gbSysInformation.TabIndex = 105
        Me.gbSysInformation.TabStop = False
        Me.gbSysInformation.Visible = False
        '
        'txtSysParameters
        '
        Me.txtSysParameters.Location = New System.Drawing.Point(8, 40)
        Me.txtSysParameters.Multiline = True
        Me.txtSysParameters.Name = "txtSysParameters"
        Me.txtSysParameters.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSysParameters.Size = New System.Drawing.Size(449, 505)
        Me.txtSysParameters.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 21)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "System Parameters"
        '
        'MenuEx1
        '
        Me.MenuEx1.MenuPainter = Me.Office2003MenuPainter1
        '
        'NewDefectHelp
        '
        Me.NewDefectHelp.HelpNamespace = ".\BugTrail.chm"
        '
        'lblAssignedTo
        '
        Me.lblAssignedTo.AutoSize = True
        Me.lblAssignedTo.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssignedTo.Location = New System.Drawing.Point(16, 264)
        Me.lblAssignedTo.Name = "lblAssignedTo"
        Me.lblAssignedTo.Size = New System.Drawing.Size(81, 18)
        Me.lblAssignedTo.TabIndex = 21
        Me.lblAssignedTo.Text = "Assigned To"
        '
        'lblAssignedName
        '
        Me.lblAssignedName.BackColor = System.Drawing.SystemColors.Window
        Me.lblAssignedName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAssignedName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAssignedName.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblAssignedName.Location = New System.Drawing.Point(104, 264)
        Me.lblAssignedName.Name = "lblAssignedName"
        Me.lblAssignedName.Size = New System.Drawing.Size(113, 21)
        Me.lblAssignedName.TabIndex = 22
        '
        'frmDefectlog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbSysInformation)
        Me.Controls.Add(Me.gbSnapshot)
        Me.Controls.Add(Me.gbDefectLog)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.NewDefectHelp.SetHelpKeyword(Me, "Defects\Soltazo_New_Defect.htm")
        Me.NewDefectHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmDefectlog"
        Me.NewDefectHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Defect Log"
        AddHandler Me.Deactivate, AddressOf Me.frmDefectlog_Deactivate
        AddHandler Me.Load, AddressOf Me.frmDefectlog_Load
        AddHandler Me.Closed, AddressOf Me.frmDefectlog_Closed
        AddHandler Me.Activated, AddressOf Me.frmDefectlog_Activated
        AddHandler Me.KeyDown, AddressOf Me.frmDefectlog_KeyDown
        Me.gbDefectLog.ResumeLayout(False)
        Me.gbDefectLog.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbSnapshot.ResumeLayout(False)
        Me.gbSnapshot.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.picSnapshot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnImgOperations.ResumeLayout(False)
        Me.gbSysInformation.ResumeLayout(False)
        Me.gbSysInformation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
