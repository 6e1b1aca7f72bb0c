Partial Class frmDocument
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

    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmbProject As System.Windows.Forms.ComboBox
    Friend WithEvents btnExpDoc As System.Windows.Forms.Button
    Friend WithEvents cmbDefectPriority As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefectPriority As System.Windows.Forms.Label
    Friend WithEvents cmbDefectSeverity As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefectseverity As System.Windows.Forms.Label
    Friend WithEvents lblDefecttype As System.Windows.Forms.Label
    Friend WithEvents cmbDefecttype As System.Windows.Forms.ComboBox
    Friend WithEvents cmbModule As System.Windows.Forms.ComboBox
    Friend WithEvents cmbProgram As System.Windows.Forms.ComboBox
    Friend WithEvents btnDisplay As System.Windows.Forms.Button
    Friend WithEvents gbDocument As System.Windows.Forms.GroupBox
    Friend WithEvents dtpToDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblToDt As System.Windows.Forms.Label
    Friend WithEvents dtpFromDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFromDt As System.Windows.Forms.Label
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents lblModule As System.Windows.Forms.Label
    Friend WithEvents cmbReproducible As System.Windows.Forms.ComboBox
    Friend WithEvents lblReproducible As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents lblRaisedby As System.Windows.Forms.Label
    Friend WithEvents cmbRaisedby As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pgbDocument As System.Windows.Forms.ProgressBar
    Friend WithEvents lblLoginId As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearchString As System.Windows.Forms.TextBox
    Friend WithEvents lblDefectStatus As System.Windows.Forms.Label
    Friend WithEvents cmbDefectStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cntmDefectList As System.Windows.Forms.ContextMenu
    Friend WithEvents chkSystemInformation As System.Windows.Forms.CheckBox
    Friend WithEvents rdbHTML As System.Windows.Forms.RadioButton
    Friend WithEvents rdbWord As System.Windows.Forms.RadioButton
    Friend WithEvents DefectListHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocument))
        Me.gbDocument = New System.Windows.Forms.GroupBox()
        Me.rdbWord = New System.Windows.Forms.RadioButton()
        Me.rdbHTML = New System.Windows.Forms.RadioButton()
        Me.chkSystemInformation = New System.Windows.Forms.CheckBox()
        Me.lblDefectStatus = New System.Windows.Forms.Label()
        Me.cmbDefectStatus = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtSearchString = New System.Windows.Forms.TextBox()
        Me.lblLoginId = New System.Windows.Forms.Label()
        Me.pgbDocument = New System.Windows.Forms.ProgressBar()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblRaisedby = New System.Windows.Forms.Label()
        Me.cmbRaisedby = New System.Windows.Forms.ComboBox()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.cmbReproducible = New System.Windows.Forms.ComboBox()
        Me.lblReproducible = New System.Windows.Forms.Label()
        Me.btnDisplay = New System.Windows.Forms.Button()
        Me.cmbDefectPriority = New System.Windows.Forms.ComboBox()
        Me.lblDefectPriority = New System.Windows.Forms.Label()
        Me.cmbDefectSeverity = New System.Windows.Forms.ComboBox()
        Me.lblDefectseverity = New System.Windows.Forms.Label()
        Me.lblDefecttype = New System.Windows.Forms.Label()
        Me.cmbDefecttype = New System.Windows.Forms.ComboBox()
        Me.dtpToDt = New System.Windows.Forms.DateTimePicker()
        Me.lblToDt = New System.Windows.Forms.Label()
        Me.dtpFromDt = New System.Windows.Forms.DateTimePicker()
        Me.lblFromDt = New System.Windows.Forms.Label()
        Me.lblProgram = New System.Windows.Forms.Label()
        Me.cmbProgram = New System.Windows.Forms.ComboBox()
        Me.lblModule = New System.Windows.Forms.Label()
        Me.cmbModule = New System.Windows.Forms.ComboBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.lblFilePath = New System.Windows.Forms.Label()
        Me.lblProject = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmbProject = New System.Windows.Forms.ComboBox()
        Me.btnExpDoc = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cntmDefectList = New System.Windows.Forms.ContextMenu()
        Me.DefectListHelp = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbDocument.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbDocument
        '
        Me.gbDocument.Controls.Add(Me.rdbWord)
        Me.gbDocument.Controls.Add(Me.rdbHTML)
        Me.gbDocument.Controls.Add(Me.chkSystemInformation)
        Me.gbDocument.Controls.Add(Me.lblDefectStatus)
        Me.gbDocument.Controls.Add(Me.cmbDefectStatus)
        Me.gbDocument.Controls.Add(Me.btnSearch)
        Me.gbDocument.Controls.Add(Me.txtSearchString)
        Me.gbDocument.Controls.Add(Me.lblLoginId)
        Me.gbDocument.Controls.Add(Me.pgbDocument)
        Me.gbDocument.Controls.Add(Me.btnClose)
        Me.gbDocument.Controls.Add(Me.lblRaisedby)
        Me.gbDocument.Controls.Add(Me.cmbRaisedby)
        Me.gbDocument.Controls.Add(Me.DataGrid1)
        Me.gbDocument.Controls.Add(Me.cmbReproducible)
        Me.gbDocument.Controls.Add(Me.lblReproducible)
        Me.gbDocument.Controls.Add(Me.btnDisplay)
        Me.gbDocument.Controls.Add(Me.cmbDefectPriority)
        Me.gbDocument.Controls.Add(Me.lblDefectPriority)
        Me.gbDocument.Controls.Add(Me.cmbDefectSeverity)
        Me.gbDocument.Controls.Add(Me.lblDefectseverity)
        Me.gbDocument.Controls.Add(Me.lblDefecttype)
        Me.gbDocument.Controls.Add(Me.cmbDefecttype)
        Me.gbDocument.Controls.Add(Me.dtpToDt)
        Me.gbDocument.Controls.Add(Me.lblToDt)
        Me.gbDocument.Controls.Add(Me.dtpFromDt)
        Me.gbDocument.Controls.Add(Me.lblFromDt)
        Me.gbDocument.Controls.Add(Me.lblProgram)
        Me.gbDocument.Controls.Add(Me.cmbProgram)
        Me.gbDocument.Controls.Add(Me.lblModule)
        Me.gbDocument.Controls.Add(Me.cmbModule)
        Me.gbDocument.Controls.Add(Me.btnBrowse)
        Me.gbDocument.Controls.Add(Me.txtFilePath)
        Me.gbDocument.Controls.Add(Me.lblFilePath)
        Me.gbDocument.Controls.Add(Me.lblProject)
        Me.gbDocument.Controls.Add(Me.lblStatus)
        Me.gbDocument.Controls.Add(Me.cmbProject)
        Me.gbDocument.Controls.Add(Me.btnExpDoc)
        Me.gbDocument.Controls.Add(Me.GroupBox1)
        Me.gbDocument.Controls.Add(Me.GroupBox2)
        Me.gbDocument.Controls.Add(Me.GroupBox3)
        Me.gbDocument.Controls.Add(Me.GroupBox4)
        Me.gbDocument.Controls.Add(Me.GroupBox5)
        Me.gbDocument.Controls.Add(Me.GroupBox7)
        Me.gbDocument.Controls.Add(Me.GroupBox8)
        Me.gbDocument.Controls.Add(Me.GroupBox6)
        Me.gbDocument.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbDocument.Location = New System.Drawing.Point(18, 0)
        Me.gbDocument.Name = "gbDocument"
        Me.gbDocument.Size = New System.Drawing.Size(982, 624)
        Me.gbDocument.TabIndex = 15
        Me.gbDocument.TabStop = False
        '
        'rdbWord
        '
        Me.rdbWord.Checked = True
        Me.rdbWord.Location = New System.Drawing.Point(576, 585)
        Me.rdbWord.Name = "rdbWord"
        Me.rdbWord.Size = New System.Drawing.Size(88, 24)
        Me.rdbWord.TabIndex = 16
        Me.rdbWord.TabStop = True
        Me.rdbWord.Text = "Word File"
        '
        'rdbHTML
        '
        Me.rdbHTML.Location = New System.Drawing.Point(672, 585)
        Me.rdbHTML.Name = "rdbHTML"
        Me.rdbHTML.Size = New System.Drawing.Size(88, 24)
        Me.rdbHTML.TabIndex = 17
        Me.rdbHTML.Text = "HTML File"
        '
        'chkSystemInformation
        '
        Me.chkSystemInformation.Location = New System.Drawing.Point(664, 124)
        Me.chkSystemInformation.Name = "chkSystemInformation"
        Me.chkSystemInformation.Size = New System.Drawing.Size(248, 24)
        Me.chkSystemInformation.TabIndex = 12
        Me.chkSystemInformation.Text = "Include System Parameters in Report"
        '
        'lblDefectStatus
        '
        Me.lblDefectStatus.AutoSize = True
        Me.lblDefectStatus.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectStatus.Location = New System.Drawing.Point(336, 121)
        Me.lblDefectStatus.Name = "lblDefectStatus"
        Me.lblDefectStatus.Size = New System.Drawing.Size(87, 18)
        Me.lblDefectStatus.TabIndex = 22
        Me.lblDefectStatus.Text = "Defect Status"
        '
        'cmbDefectStatus
        '
        Me.cmbDefectStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefectStatus.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefectStatus.Location = New System.Drawing.Point(424, 120)
        Me.cmbDefectStatus.Name = "cmbDefectStatus"
        Me.cmbDefectStatus.Size = New System.Drawing.Size(216, 26)
        Me.cmbDefectStatus.TabIndex = 11
        '
        'btnSearch
        '
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnSearch.Location = New System.Drawing.Point(610, 173)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(34, 29)
        Me.btnSearch.TabIndex = 15
        '
        'txtSearchString
        '
        Me.txtSearchString.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefectListHelp.SetHelpString(Me.txtSearchString, "")
        Me.txtSearchString.Location = New System.Drawing.Point(104, 176)
        Me.txtSearchString.Name = "txtSearchString"
        Me.DefectListHelp.SetShowHelp(Me.txtSearchString, True)
        Me.txtSearchString.Size = New System.Drawing.Size(506, 23)
        Me.txtSearchString.TabIndex = 14
        '
        'lblLoginId
        '
        Me.lblLoginId.AutoSize = True
        Me.lblLoginId.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoginId.Location = New System.Drawing.Point(8, 178)
        Me.lblLoginId.Name = "lblLoginId"
        Me.lblLoginId.Size = New System.Drawing.Size(98, 18)
        Me.lblLoginId.TabIndex = 93
        Me.lblLoginId.Text = "Search in Steps"
        '
        'pgbDocument
        '
        Me.pgbDocument.Location = New System.Drawing.Point(8, 585)
        Me.pgbDocument.Name = "pgbDocument"
        Me.pgbDocument.Size = New System.Drawing.Size(552, 24)
        Me.pgbDocument.Step = 1
        Me.pgbDocument.TabIndex = 92
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(880, 584)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 27)
        Me.btnClose.TabIndex = 19
        Me.btnClose.Text = "&Close"
        '
        'lblRaisedby
        '
        Me.lblRaisedby.AutoSize = True
        Me.lblRaisedby.Location = New System.Drawing.Point(664, 60)
        Me.lblRaisedby.Name = "lblRaisedby"
        Me.lblRaisedby.Size = New System.Drawing.Size(64, 18)
        Me.lblRaisedby.TabIndex = 20
        Me.lblRaisedby.Text = "Raised By"
        '
        'cmbRaisedby
        '
        Me.cmbRaisedby.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRaisedby.Location = New System.Drawing.Point(760, 56)
        Me.cmbRaisedby.Name = "cmbRaisedby"
        Me.cmbRaisedby.Size = New System.Drawing.Size(208, 26)
        Me.cmbRaisedby.TabIndex = 6
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowDrop = True
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 208)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(968, 360)
        Me.DataGrid1.TabIndex = 87
        '
        'cmbReproducible
        '
        Me.cmbReproducible.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReproducible.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReproducible.Location = New System.Drawing.Point(104, 120)
        Me.cmbReproducible.Name = "cmbReproducible"
        Me.cmbReproducible.Size = New System.Drawing.Size(210, 26)
        Me.cmbReproducible.TabIndex = 10
        '
        'lblReproducible
        '
        Me.lblReproducible.AutoSize = True
        Me.lblReproducible.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReproducible.Location = New System.Drawing.Point(8, 121)
        Me.lblReproducible.Name = "lblReproducible"
        Me.lblReproducible.Size = New System.Drawing.Size(83, 18)
        Me.lblReproducible.TabIndex = 18
        Me.lblReproducible.Text = "Reproducible"
        '
        'btnDisplay
        '
        Me.btnDisplay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDisplay.Location = New System.Drawing.Point(672, 168)
        Me.btnDisplay.Name = "btnDisplay"
        Me.btnDisplay.Size = New System.Drawing.Size(288, 30)
        Me.btnDisplay.TabIndex = 13
        Me.btnDisplay.Text = "D&isplay Results"
        '
        'cmbDefectPriority
        '
        Me.cmbDefectPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefectPriority.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefectPriority.Location = New System.Drawing.Point(104, 88)
        Me.cmbDefectPriority.Name = "cmbDefectPriority"
        Me.cmbDefectPriority.Size = New System.Drawing.Size(210, 26)
        Me.cmbDefectPriority.TabIndex = 7
        '
        'lblDefectPriority
        '
        Me.lblDefectPriority.AutoSize = True
        Me.lblDefectPriority.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectPriority.Location = New System.Drawing.Point(8, 90)
        Me.lblDefectPriority.Name = "lblDefectPriority"
        Me.lblDefectPriority.Size = New System.Drawing.Size(51, 18)
        Me.lblDefectPriority.TabIndex = 12
        Me.lblDefectPriority.Text = "Priority"
        '
        'cmbDefectSeverity
        '
        Me.cmbDefectSeverity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefectSeverity.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefectSeverity.Location = New System.Drawing.Point(424, 88)
        Me.cmbDefectSeverity.Name = "cmbDefectSeverity"
        Me.cmbDefectSeverity.Size = New System.Drawing.Size(216, 26)
        Me.cmbDefectSeverity.TabIndex = 8
        '
        'lblDefectseverity
        '
        Me.lblDefectseverity.AutoSize = True
        Me.lblDefectseverity.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectseverity.Location = New System.Drawing.Point(336, 90)
        Me.lblDefectseverity.Name = "lblDefectseverity"
        Me.lblDefectseverity.Size = New System.Drawing.Size(56, 18)
        Me.lblDefectseverity.TabIndex = 14
        Me.lblDefectseverity.Text = "Severity"
        '
        'lblDefecttype
        '
        Me.lblDefecttype.AutoSize = True
        Me.lblDefecttype.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefecttype.Location = New System.Drawing.Point(664, 92)
        Me.lblDefecttype.Name = "lblDefecttype"
        Me.lblDefecttype.Size = New System.Drawing.Size(78, 18)
        Me.lblDefecttype.TabIndex = 16
        Me.lblDefecttype.Text = "Defect Type"
        '
        'cmbDefecttype
        '
        Me.cmbDefecttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefecttype.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefecttype.Location = New System.Drawing.Point(760, 88)
        Me.cmbDefecttype.Name = "cmbDefecttype"
        Me.cmbDefecttype.Size = New System.Drawing.Size(208, 26)
        Me.cmbDefecttype.TabIndex = 9
        '
        'dtpToDt
        '
        Me.dtpToDt.Checked = False
        Me.dtpToDt.CustomFormat = "dd-MMM-yyyy"
        Me.dtpToDt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpToDt.Location = New System.Drawing.Point(424, 57)
        Me.dtpToDt.Name = "dtpToDt"
        Me.dtpToDt.ShowCheckBox = True
        Me.dtpToDt.Size = New System.Drawing.Size(128, 23)
        Me.dtpToDt.TabIndex = 5
        '
        'lblToDt
        '
        Me.lblToDt.AutoSize = True
        Me.lblToDt.Location = New System.Drawing.Point(336, 59)
        Me.lblToDt.Name = "lblToDt"
        Me.lblToDt.Size = New System.Drawing.Size(54, 18)
        Me.lblToDt.TabIndex = 10
        Me.lblToDt.Text = "To Date"
        '
        'dtpFromDt
        '
        Me.dtpFromDt.Checked = False
        Me.dtpFromDt.CustomFormat = "dd-MMM-yyyy"
        Me.dtpFromDt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFromDt.Location = New System.Drawing.Point(104, 57)
        Me.dtpFromDt.Name = "dtpFromDt"
        Me.dtpFromDt.ShowCheckBox = True
        Me.dtpFromDt.Size = New System.Drawing.Size(130, 23)
        Me.dtpFromDt.TabIndex = 4
        '
        'lblFromDt
        '
        Me.lblFromDt.AutoSize = True
        Me.lblFromDt.Location = New System.Drawing.Point(8, 59)
        Me.lblFromDt.Name = "lblFromDt"
        Me.lblFromDt.Size = New System.Drawing.Size(69, 18)
        Me.lblFromDt.TabIndex = 8
        Me.lblFromDt.Text = "From Date"
        '
        'lblProgram
        '
        Me.lblProgram.AutoSize = True
        Me.lblProgram.Location = New System.Drawing.Point(664, 28)
        Me.lblProgram.Name = "lblProgram"
        Me.lblProgram.Size = New System.Drawing.Size(57, 18)
        Me.lblProgram.TabIndex = 4
        Me.lblProgram.Text = "Program"
        '
        'cmbProgram
        '
        Me.cmbProgram.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProgram.Location = New System.Drawing.Point(760, 24)
        Me.cmbProgram.Name = "cmbProgram"
        Me.cmbProgram.Size = New System.Drawing.Size(208, 26)
        Me.cmbProgram.TabIndex = 3
        '
        'lblModule
        '
        Me.lblModule.AutoSize = True
        Me.lblModule.Location = New System.Drawing.Point(336, 28)
        Me.lblModule.Name = "lblModule"
        Me.lblModule.Size = New System.Drawing.Size(49, 18)
        Me.lblModule.TabIndex = 2
        Me.lblModule.Text = "Module"
        '
        'cmbModule
        '
        Me.cmbModule.AllowDrop = True
        Me.cmbModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModule.Location = New System.Drawing.Point(424, 24)
        Me.cmbModule.Name = "cmbModule"
        Me.cmbModule.Size = New System.Drawing.Size(216, 26)
        Me.cmbModule.TabIndex = 2
        '
        'btnBrowse
        '
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowse.Location = New System.Drawing.Point(512, 504)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(35, 24)
        Me.btnBrowse.TabIndex = 21
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.Visible = False
        '
        'txtFilePath
        '
        Me.txtFilePath.Enabled = False
        Me.txtFilePath.Location = New System.Drawing.Point(312, 504)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(200, 23)
        Me.txtFilePath.TabIndex = 20
        Me.txtFilePath.Visible = False
        '
        'lblFilePath
        '
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Location = New System.Drawing.Point(216, 504)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(84, 18)
        Me.lblFilePath.TabIndex = 19
        Me.lblFilePath.Text = "File and Path"
        Me.lblFilePath.Visible = False
        '
        'lblProject
        '
        Me.lblProject.AutoSize = True
        Me.lblProject.Location = New System.Drawing.Point(8, 28)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(50, 18)
        Me.lblProject.TabIndex = 0
        Me.lblProject.Text = "Project"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(568, 504)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(152, 24)
        Me.lblStatus.TabIndex = 18
        Me.lblStatus.Visible = False
        '
        'cmbProject
        '
        Me.cmbProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProject.Location = New System.Drawing.Point(104, 24)
        Me.cmbProject.Name = "cmbProject"
        Me.cmbProject.Size = New System.Drawing.Size(210, 26)
        Me.cmbProject.TabIndex = 1
        '
        'btnExpDoc
        '
        Me.btnExpDoc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnExpDoc.Location = New System.Drawing.Point(792, 584)
        Me.btnExpDoc.Name = "btnExpDoc"
        Me.btnExpDoc.Size = New System.Drawing.Size(88, 27)
        Me.btnExpDoc.TabIndex = 18
        Me.btnExpDoc.Text = "E&xport"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(328, 160)
        Me.GroupBox1.TabIndex = 98
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(326, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(327, 160)
        Me.GroupBox2.TabIndex = 99
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(652, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(330, 160)
        Me.GroupBox3.TabIndex = 100
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(651, 152)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(331, 56)
        Me.GroupBox4.TabIndex = 101
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(0, 152)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(655, 56)
        Me.GroupBox5.TabIndex = 102
        Me.GroupBox5.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(0, 566)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(568, 56)
        Me.GroupBox7.TabIndex = 104
        Me.GroupBox7.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(567, 566)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(202, 56)
        Me.GroupBox8.TabIndex = 105
        Me.GroupBox8.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(768, 566)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(215, 56)
        Me.GroupBox6.TabIndex = 103
        Me.GroupBox6.TabStop = False
        '
        'DefectListHelp
        '
        Me.DefectListHelp.HelpNamespace = "BugTrail.chm"
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'frmDocument
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.Controls.Add(Me.gbDocument)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.DefectListHelp.SetHelpKeyword(Me, "Reports\Soltazo_Defect_List.htm")
        Me.DefectListHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmDocument"
        Me.DefectListHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Document Reports"
        Me.gbDocument.ResumeLayout(False)
        Me.gbDocument.PerformLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
