Partial Class frmMain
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
    Friend mnuDefect As System.Windows.Forms.MenuItem
    Friend mnuDefectlog As System.Windows.Forms.MenuItem
    Friend mnuMasters As System.Windows.Forms.MenuItem
    Friend mnuCustomer As System.Windows.Forms.MenuItem
    Friend mnuProject As System.Windows.Forms.MenuItem
    Friend mnuModule As System.Windows.Forms.MenuItem
    Friend mnuProgram As System.Windows.Forms.MenuItem
    Friend mnuSubProgram As System.Windows.Forms.MenuItem
    Friend mnuDefectmaster As System.Windows.Forms.MenuItem
    Friend mnuContacts As System.Windows.Forms.MenuItem
    Friend mnuUsermanagement As System.Windows.Forms.MenuItem
    Friend mnuReports As System.Windows.Forms.MenuItem
    Friend mnuHelp As System.Windows.Forms.MenuItem
    Friend mnuDocument As System.Windows.Forms.MenuItem
    Protected mnuMain As System.Windows.Forms.MainMenu
    Friend StatusBar1 As System.Windows.Forms.StatusBar
    Friend MenuItem1 As System.Windows.Forms.MenuItem
    Friend MenuItem2 As System.Windows.Forms.MenuItem
    Friend StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend mnuExit As System.Windows.Forms.MenuItem
    Friend mnuAnalysis As System.Windows.Forms.MenuItem
    Friend MenuItem4 As System.Windows.Forms.MenuItem
    Friend MenuItem3 As System.Windows.Forms.MenuItem
    Friend MenuItem6 As System.Windows.Forms.MenuItem
    Friend llbDorlefen As System.Windows.Forms.LinkLabel
    Friend mnuAbout As System.Windows.Forms.MenuItem
    Friend imlDrawings As System.Windows.Forms.ImageList
    Friend tbPointer As System.Windows.Forms.ToolBarButton
    Friend tbRectangle As System.Windows.Forms.ToolBarButton
    Friend tbEllipse As System.Windows.Forms.ToolBarButton
    Friend tbLine As System.Windows.Forms.ToolBarButton
    Friend tbPolygon As System.Windows.Forms.ToolBarButton
    Friend tlbDrawings As System.Windows.Forms.ToolBar
    Friend Office2003MenuPainter1 As ControlVault.MenuSuite.Office2003MenuPainter
    Friend MenuEx1 As ControlVault.MenuSuite.MenuEx
    Friend SkinMenuPainter1 As ControlVault.MenuSuite.SkinMenuPainter
    Friend VisualStudioMenuPainter1 As ControlVault.MenuSuite.VisualStudioMenuPainter
    Friend PlainMenuPainter1 As ControlVault.MenuSuite.PlainMenuPainter
    Friend imlMain As System.Windows.Forms.ImageList
    Friend imlToolBox As System.Windows.Forms.ImageList
    Friend tlbToolBox As System.Windows.Forms.ToolBar
    Friend tlbProjects As System.Windows.Forms.ToolBarButton
    Friend tlbModules As System.Windows.Forms.ToolBarButton
    Friend tlbPrograms As System.Windows.Forms.ToolBarButton
    Friend tlbSubPrograms As System.Windows.Forms.ToolBarButton
    Friend tlbUsers As System.Windows.Forms.ToolBarButton
    Friend tlbContacts As System.Windows.Forms.ToolBarButton
    Friend tlbCustomers As System.Windows.Forms.ToolBarButton
    Friend tlbDefectLog As System.Windows.Forms.ToolBarButton
    Friend tlbDocument As System.Windows.Forms.ToolBarButton
    Friend tlbPreferences As System.Windows.Forms.ToolBarButton
    Friend imlMainMenu As System.Windows.Forms.ImageList
    Friend mnuPreferences As System.Windows.Forms.MenuItem
    Friend mnuSysParams As System.Windows.Forms.MenuItem
    Friend mnuLicense As System.Windows.Forms.MenuItem
    Friend ToolBarButton22 As System.Windows.Forms.ToolBarButton
    Friend ToolBarButton23 As System.Windows.Forms.ToolBarButton
    Friend mnuLogout As System.Windows.Forms.MenuItem
    Friend tlbMain As System.Windows.Forms.ToolBar
    Friend Defectlog As System.Windows.Forms.ToolBarButton
    Friend Projects As System.Windows.Forms.ToolBarButton
    Friend DefectListReport As System.Windows.Forms.ToolBarButton
    Friend Preferences As System.Windows.Forms.ToolBarButton
    Friend SystemParameters As System.Windows.Forms.ToolBarButton
    Friend Save As System.Windows.Forms.ToolBarButton
    Friend Delete As System.Windows.Forms.ToolBarButton
    Friend MenuItem5 As System.Windows.Forms.MenuItem
    Friend StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend MDIHelpProvider As System.Windows.Forms.HelpProvider
    Friend StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend Timer1 As System.Windows.Forms.Timer
    Friend tlbOthers As System.Windows.Forms.ToolBarButton
    Friend MenuItem9 As System.Windows.Forms.MenuItem
    Friend mnuOtherMasters As System.Windows.Forms.MenuItem
    Friend mnuDTypes As System.Windows.Forms.MenuItem
    Friend cntOtherMasters As System.Windows.Forms.ContextMenu
    Friend MenuItem10 As System.Windows.Forms.MenuItem
    Friend MenuItem11 As System.Windows.Forms.MenuItem
    Friend MenuItem12 As System.Windows.Forms.MenuItem
    Friend MenuItem13 As System.Windows.Forms.MenuItem
    Friend pnlOtherMasters As System.Windows.Forms.Panel
    Friend btnDTypes As System.Windows.Forms.Button
    Friend btnSeverities As System.Windows.Forms.Button
    Friend btnReproducible As System.Windows.Forms.Button
    Friend btnPriorities As System.Windows.Forms.Button
    Friend mnuPriorities As System.Windows.Forms.MenuItem
    Friend mnuReproducibles As System.Windows.Forms.MenuItem
    Friend mnuSeverities As System.Windows.Forms.MenuItem
    Friend tlbRoleMaster As System.Windows.Forms.ToolBarButton
    Friend mnuRoleMaster As System.Windows.Forms.MenuItem
    Friend mnuDStatus As System.Windows.Forms.MenuItem
    Friend btnDStatus As System.Windows.Forms.Button
    Friend MenuItem8 As System.Windows.Forms.MenuItem
    Friend mnuStatusChange As System.Windows.Forms.MenuItem
    Friend mnuActionList As System.Windows.Forms.MenuItem
    Friend ChangeStatus As System.Windows.Forms.ToolBarButton
    Friend ActionList As System.Windows.Forms.ToolBarButton
    Friend mnuAdminOptions As System.Windows.Forms.MenuItem
    Friend mnuShowHelp As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuDefect = New System.Windows.Forms.MenuItem()
        Me.mnuDefectlog = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.mnuStatusChange = New System.Windows.Forms.MenuItem()
        Me.mnuActionList = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.mnuLogout = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.mnuMasters = New System.Windows.Forms.MenuItem()
        Me.mnuCustomer = New System.Windows.Forms.MenuItem()
        Me.mnuContacts = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuProject = New System.Windows.Forms.MenuItem()
        Me.mnuModule = New System.Windows.Forms.MenuItem()
        Me.mnuProgram = New System.Windows.Forms.MenuItem()
        Me.mnuSubProgram = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuDefectmaster = New System.Windows.Forms.MenuItem()
        Me.mnuUsermanagement = New System.Windows.Forms.MenuItem()
        Me.mnuRoleMaster = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.mnuOtherMasters = New System.Windows.Forms.MenuItem()
        Me.mnuDTypes = New System.Windows.Forms.MenuItem()
        Me.mnuPriorities = New System.Windows.Forms.MenuItem()
        Me.mnuReproducibles = New System.Windows.Forms.MenuItem()
        Me.mnuSeverities = New System.Windows.Forms.MenuItem()
        Me.mnuDStatus = New System.Windows.Forms.MenuItem()
        Me.mnuReports = New System.Windows.Forms.MenuItem()
        Me.mnuDocument = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuAnalysis = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuPreferences = New System.Windows.Forms.MenuItem()
        Me.mnuSysParams = New System.Windows.Forms.MenuItem()
        Me.mnuAdminOptions = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuShowHelp = New System.Windows.Forms.MenuItem()
        Me.mnuLicense = New System.Windows.Forms.MenuItem()
        Me.mnuAbout = New System.Windows.Forms.MenuItem()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel()
        Me.imlMain = New System.Windows.Forms.ImageList(Me.components)
        Me.llbDorlefen = New System.Windows.Forms.LinkLabel()
        Me.imlToolBox = New System.Windows.Forms.ImageList(Me.components)
        Me.imlDrawings = New System.Windows.Forms.ImageList(Me.components)
        Me.tlbDrawings = New System.Windows.Forms.ToolBar()
        Me.tbPointer = New System.Windows.Forms.ToolBarButton()
        Me.tbRectangle = New System.Windows.Forms.ToolBarButton()
        Me.tbEllipse = New System.Windows.Forms.ToolBarButton()
        Me.tbLine = New System.Windows.Forms.ToolBarButton()
        Me.tbPolygon = New System.Windows.Forms.ToolBarButton()
        Me.Office2003MenuPainter1 = New ControlVault.MenuSuite.Office2003MenuPainter(Me.components)
        Me.MenuEx1 = New ControlVault.MenuSuite.MenuEx(Me.components)
        Me.imlMainMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.VisualStudioMenuPainter1 = New ControlVault.MenuSuite.VisualStudioMenuPainter(Me.components)
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.SkinMenuPainter1 = New ControlVault.MenuSuite.SkinMenuPainter(Me.components)
        Me.PlainMenuPainter1 = New ControlVault.MenuSuite.PlainMenuPainter(Me.components)
        Me.tlbToolBox = New System.Windows.Forms.ToolBar()
        Me.tlbProjects = New System.Windows.Forms.ToolBarButton()
        Me.tlbModules = New System.Windows.Forms.ToolBarButton()
        Me.tlbPrograms = New System.Windows.Forms.ToolBarButton()
        Me.tlbSubPrograms = New System.Windows.Forms.ToolBarButton()
        Me.tlbUsers = New System.Windows.Forms.ToolBarButton()
        Me.tlbContacts = New System.Windows.Forms.ToolBarButton()
        Me.tlbCustomers = New System.Windows.Forms.ToolBarButton()
        Me.tlbDefectLog = New System.Windows.Forms.ToolBarButton()
        Me.tlbDocument = New System.Windows.Forms.ToolBarButton()
        Me.tlbPreferences = New System.Windows.Forms.ToolBarButton()
        Me.tlbRoleMaster = New System.Windows.Forms.ToolBarButton()
        Me.tlbOthers = New System.Windows.Forms.ToolBarButton()
        Me.tlbMain = New System.Windows.Forms.ToolBar()
        Me.Defectlog = New System.Windows.Forms.ToolBarButton()
        Me.ChangeStatus = New System.Windows.Forms.ToolBarButton()
        Me.ActionList = New System.Windows.Forms.ToolBarButton()
        Me.Projects = New System.Windows.Forms.ToolBarButton()
        Me.DefectListReport = New System.Windows.Forms.ToolBarButton()
        Me.Preferences = New System.Windows.Forms.ToolBarButton()
        Me.SystemParameters = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton22 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton23 = New System.Windows.Forms.ToolBarButton()
        Me.Save = New System.Windows.Forms.ToolBarButton()
        Me.Delete = New System.Windows.Forms.ToolBarButton()
        Me.MDIHelpProvider = New System.Windows.Forms.HelpProvider()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cntOtherMasters = New System.Windows.Forms.ContextMenu()
        Me.pnlOtherMasters = New System.Windows.Forms.Panel()
        Me.btnDStatus = New System.Windows.Forms.Button()
        Me.btnSeverities = New System.Windows.Forms.Button()
        Me.btnReproducible = New System.Windows.Forms.Button()
        Me.btnPriorities = New System.Windows.Forms.Button()
        Me.btnDTypes = New System.Windows.Forms.Button()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOtherMasters.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDefect, Me.mnuMasters, Me.mnuReports, Me.MenuItem3, Me.mnuHelp})
        '
        'mnuDefect
        '
        Me.MenuEx1.SetImageIndex(Me.mnuDefect, -1)
        Me.mnuDefect.Index = 0
        Me.mnuDefect.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDefectlog, Me.MenuItem6, Me.mnuStatusChange, Me.mnuActionList, Me.MenuItem8, Me.mnuLogout, Me.MenuItem5, Me.mnuExit})
        Me.mnuDefect.OwnerDraw = True
        Me.mnuDefect.Text = "De&fects"
        '
        'mnuDefectlog
        '
        Me.MenuEx1.SetImageIndex(Me.mnuDefectlog, 0)
        Me.mnuDefectlog.Index = 0
        Me.mnuDefectlog.OwnerDraw = True
        Me.mnuDefectlog.Text = "&New "
        AddHandler Me.mnuDefectlog.Click, AddressOf Me.mnuDefectlog_Click
        '
        'MenuItem6
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem6, -1)
        Me.MenuItem6.Index = 1
        Me.MenuItem6.OwnerDraw = True
        Me.MenuItem6.Text = "-"
        '
        'mnuStatusChange
        '
        Me.MenuEx1.SetImageIndex(Me.mnuStatusChange, 15)
        Me.mnuStatusChange.Index = 2
        Me.mnuStatusChange.OwnerDraw = True
        Me.mnuStatusChange.Text = "C&hange Status"
        AddHandler Me.mnuStatusChange.Click, AddressOf Me.mnuStatusChange_Click
        '
        'mnuActionList
        '
        Me.MenuEx1.SetImageIndex(Me.mnuActionList, 16)
        Me.mnuActionList.Index = 3
        Me.mnuActionList.OwnerDraw = True
        Me.mnuActionList.Text = "&Action List"
        AddHandler Me.mnuActionList.Click, AddressOf Me.mnuActionList_Click
        '
        'MenuItem8
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem8, -1)
        Me.MenuItem8.Index = 4
        Me.MenuItem8.OwnerDraw = True
        Me.MenuItem8.Text = "-"
        '
        'mnuLogout
        '
        Me.MenuEx1.SetImageIndex(Me.mnuLogout, 12)
        Me.mnuLogout.Index = 5
        Me.mnuLogout.OwnerDraw = True
        Me.mnuLogout.Text = "&Logout"
        AddHandler Me.mnuLogout.Click, AddressOf Me.mnuLogout_Click
        '
        'MenuItem5
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem5, -1)
        Me.MenuItem5.Index = 6
        Me.MenuItem5.OwnerDraw = True
        Me.MenuItem5.Text = "-"
        '
        'mnuExit
        '
        Me.MenuEx1.SetImageIndex(Me.mnuExit, 20)
        Me.mnuExit.Index = 7
        Me.mnuExit.OwnerDraw = True
        Me.mnuExit.Text = "E&xit"
        AddHandler Me.mnuExit.Click, AddressOf Me.mnuExit_Click
        '
        'mnuMasters
        '
        Me.MenuEx1.SetImageIndex(Me.mnuMasters, -1)
        Me.mnuMasters.Index = 1
        Me.mnuMasters.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCustomer, Me.mnuContacts, Me.MenuItem1, Me.mnuProject, Me.mnuModule, Me.mnuProgram, Me.mnuSubProgram, Me.MenuItem2, Me.mnuDefectmaster, Me.mnuUsermanagement, Me.mnuRoleMaster, Me.MenuItem9, Me.mnuOtherMasters})
        Me.mnuMasters.OwnerDraw = True
        Me.mnuMasters.Text = "&Masters"
        '
        'mnuCustomer
        '
        Me.MenuEx1.SetImageIndex(Me.mnuCustomer, 1)
        Me.mnuCustomer.Index = 0
        Me.mnuCustomer.OwnerDraw = True
        Me.mnuCustomer.Text = "C&ustomers"
        AddHandler Me.mnuCustomer.Click, AddressOf Me.mnuCustomer_Click
        '
        'mnuContacts
        '
        Me.MenuEx1.SetImageIndex(Me.mnuContacts, 2)
        Me.mnuContacts.Index = 1
        Me.mnuContacts.OwnerDraw = True
        Me.mnuContacts.Text = "Contacts"
        AddHandler Me.mnuContacts.Click, AddressOf Me.mnuContacts_Click
        '
        'MenuItem1
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem1, -1)
        Me.MenuItem1.Index = 2
        Me.MenuItem1.OwnerDraw = True
        Me.MenuItem1.Text = "-"
        '
        'mnuProject
        '
        Me.MenuEx1.SetImageIndex(Me.mnuProject, 4)
        Me.mnuProject.Index = 3
        Me.mnuProject.OwnerDraw = True
        Me.mnuProject.Text = "Projects"
        AddHandler Me.mnuProject.Click, AddressOf Me.mnuProject_Click
        '
        'mnuModule
        '
        Me.MenuEx1.SetImageIndex(Me.mnuModule, 3)
        Me.mnuModule.Index = 4
        Me.mnuModule.OwnerDraw = True
        Me.mnuModule.Text = "Modules"
        AddHandler Me.mnuModule.Click, AddressOf Me.mnuModule_Click
        '
        'mnuProgram
        '
        Me.MenuEx1.SetImageIndex(Me.mnuProgram, 10)
        Me.mnuProgram.Index = 5
        Me.mnuProgram.OwnerDraw = True
        Me.mnuProgram.Text = "Programs"
        AddHandler Me.mnuProgram.Click, AddressOf Me.mnuProgram_Click
        '
        'mnuSubProgram
        '
        Me.MenuEx1.SetImageIndex(Me.mnuSubProgram, -1)
        Me.mnuSubProgram.Index = 6
        Me.mnuSubProgram.OwnerDraw = True
        Me.mnuSubProgram.Text = "Sub Program"
        Me.mnuSubProgram.Visible = False
        AddHandler Me.mnuSubProgram.Click, AddressOf Me.mnuSubProgram_Click
        '
        'MenuItem2
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem2, -1)
        Me.MenuItem2.Index = 7
        Me.MenuItem2.OwnerDraw = True
        Me.MenuItem2.Text = "-"
        '
        'mnuDefectmaster
        '
        Me.MenuEx1.SetImageIndex(Me.mnuDefectmaster, -1)
        Me.mnuDefectmaster.Index = 8
        Me.mnuDefectmaster.OwnerDraw = True
        Me.mnuDefectmaster.Text = "Defect Master"
        Me.mnuDefectmaster.Visible = False
        AddHandler Me.mnuDefectmaster.Click, AddressOf Me.mnuDefectmaster_Click
        '
        'mnuUsermanagement
        '
        Me.MenuEx1.SetImageIndex(Me.mnuUsermanagement, 8)
        Me.mnuUsermanagement.Index = 9
        Me.mnuUsermanagement.OwnerDraw = True
        Me.mnuUsermanagement.Text = "Users"
        AddHandler Me.mnuUsermanagement.Click, AddressOf Me.mnuUsermanagement_Click
        '
        'mnuRoleMaster
        '
        Me.MenuEx1.SetImageIndex(Me.mnuRoleMaster, 17)
        Me.mnuRoleMaster.Index = 10
        Me.mnuRoleMaster.OwnerDraw = True
        Me.mnuRoleMaster.Text = "Roles"
        AddHandler Me.mnuRoleMaster.Click, AddressOf Me.mnuRoleMaster_Click_1
        '
        'MenuItem9
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem9, -1)
        Me.MenuItem9.Index = 11
        Me.MenuItem9.OwnerDraw = True
        Me.MenuItem9.Text = "-"
        '
        'mnuOtherMasters
        '
        Me.MenuEx1.SetImageIndex(Me.mnuOtherMasters, 13)
        Me.mnuOtherMasters.Index = 12
        Me.mnuOtherMasters.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDTypes, Me.mnuPriorities, Me.mnuReproducibles, Me.mnuSeverities, Me.mnuDStatus})
        Me.mnuOtherMasters.OwnerDraw = True
        Me.mnuOtherMasters.Text = "Other Masters"
        '
        'mnuDTypes
        '
        Me.MenuEx1.SetImageIndex(Me.mnuDTypes, -1)
        Me.mnuDTypes.Index = 0
        Me.mnuDTypes.OwnerDraw = True
        Me.mnuDTypes.Text = "Defect Types"
        AddHandler Me.mnuDTypes.Click, AddressOf Me.mnuDTypes_Click
        '
        'mnuPriorities
        '
        Me.MenuEx1.SetImageIndex(Me.mnuPriorities, -1)
        Me.mnuPriorities.Index = 1
        Me.mnuPriorities.OwnerDraw = True
        Me.mnuPriorities.Text = "Priorities"
        AddHandler Me.mnuPriorities.Click, AddressOf Me.mnuPriorities_Click
        '
        'mnuReproducibles
        '
        Me.MenuEx1.SetImageIndex(Me.mnuReproducibles, -1)
        Me.mnuReproducibles.Index = 2
        Me.mnuReproducibles.OwnerDraw = True
        Me.mnuReproducibles.Text = "Reproducibles"
        AddHandler Me.mnuReproducibles.Click, AddressOf Me.mnuReproducibles_Click
        '
        'mnuSeverities
        '
        Me.MenuEx1.SetImageIndex(Me.mnuSeverities, -1)
        Me.mnuSeverities.Index = 3
        Me.mnuSeverities.OwnerDraw = True
        Me.mnuSeverities.Text = "Severities"
        AddHandler Me.mnuSeverities.Click, AddressOf Me.mnuSeverities_Click
        '
        'mnuDStatus
        '
        Me.MenuEx1.SetImageIndex(Me.mnuDStatus, -1)
        Me.mnuDStatus.Index = 4
        Me.mnuDStatus.OwnerDraw = True
        Me.mnuDStatus.Text = "Defect Status"
        AddHandler Me.mnuDStatus.Click, AddressOf Me.mnuDStatus_Click
        '
        'mnuReports
        '
        Me.MenuEx1.SetImageIndex(Me.mnuReports, -1)
        Me.mnuReports.Index = 2
        Me.mnuReports.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDocument, Me.MenuItem4, Me.mnuAnalysis})
        Me.mnuReports.OwnerDraw = True
        Me.mnuReports.Text = "&Reports"
        '
        'mnuDocument
        '
        Me.MenuEx1.SetImageIndex(Me.mnuDocument, 5)
        Me.mnuDocument.Index = 0
        Me.mnuDocument.OwnerDraw = True
        Me.mnuDocument.Text = "Defect List"
        AddHandler Me.mnuDocument.Click, AddressOf Me.mnuDocument_Click
        '
        'MenuItem4
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem4, -1)
        Me.MenuItem4.Index = 1
        Me.MenuItem4.OwnerDraw = True
        Me.MenuItem4.Text = "-"
        '
        'mnuAnalysis
        '
        Me.MenuEx1.SetImageIndex(Me.mnuAnalysis, 11)
        Me.mnuAnalysis.Index = 2
        Me.mnuAnalysis.OwnerDraw = True
        Me.mnuAnalysis.Text = "Analysis"
        AddHandler Me.mnuAnalysis.Click, AddressOf Me.mnuAnalysis_Click
        '
        'MenuItem3
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem3, -1)
        Me.MenuItem3.Index = 3
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPreferences, Me.mnuSysParams, Me.mnuAdminOptions})
        Me.MenuItem3.OwnerDraw = True
        Me.MenuItem3.Text = "&Options"
        '
        'mnuPreferences
        '
        Me.MenuEx1.SetImageIndex(Me.mnuPreferences, 6)
        Me.mnuPreferences.Index = 0
        Me.mnuPreferences.OwnerDraw = True
        Me.mnuPreferences.Text = "Preferences"
        AddHandler Me.mnuPreferences.Click, AddressOf Me.mnuPreferences_Click
        '
        'mnuSysParams
        '
        Me.MenuEx1.SetImageIndex(Me.mnuSysParams, 7)
        Me.mnuSysParams.Index = 1
        Me.mnuSysParams.OwnerDraw = True
        Me.mnuSysParams.Text = "System Parameters"
        AddHandler Me.mnuSysParams.Click, AddressOf Me.mnuSysParams_Click
        '
        'mnuAdminOptions
        '
        Me.MenuEx1.SetImageIndex(Me.mnuAdminOptions, 18)
        Me.mnuAdminOptions.Index = 2
        Me.mnuAdminOptions.OwnerDraw = True
        Me.mnuAdminOptions.Text = "Administrator Options"
        Me.mnuAdminOptions.Visible = False
        AddHandler Me.mnuAdminOptions.Click, AddressOf Me.mnuAdminOptions_Click
        '
        'mnuHelp
        '
        Me.MenuEx1.SetImageIndex(Me.mnuHelp, 8)
        Me.mnuHelp.Index = 4
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowHelp, Me.mnuLicense, Me.mnuAbout})
        Me.mnuHelp.OwnerDraw = True
        Me.mnuHelp.Text = "&Help"
        '
        'mnuShowHelp
        '
        Me.MenuEx1.SetImageIndex(Me.mnuShowHelp, 19)
        Me.mnuShowHelp.Index = 0
        Me.mnuShowHelp.OwnerDraw = True
        Me.mnuShowHelp.Text = "Help"
        AddHandler Me.mnuShowHelp.Click, AddressOf Me.mnuShowHelp_Click
        '
        'mnuLicense
        '
        Me.MenuEx1.SetImageIndex(Me.mnuLicense, 14)
        Me.mnuLicense.Index = 1
        Me.mnuLicense.OwnerDraw = True
        Me.mnuLicense.Text = " License "
        AddHandler Me.mnuLicense.Click, AddressOf Me.MenuItem9_Click
        '
        'mnuAbout
        '
        Me.MenuEx1.SetImageIndex(Me.mnuAbout, 9)
        Me.mnuAbout.Index = 2
        Me.mnuAbout.OwnerDraw = True
        Me.mnuAbout.Text = "About Bug Trail"
        AddHandler Me.mnuAbout.Click, AddressOf Me.mnuAbout_Click
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 421)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3, Me.StatusBarPanel4})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1008, 24)
        Me.StatusBar1.TabIndex = 2
        Me.StatusBar1.Text = "StatusBar1"
        AddHandler Me.StatusBar1.MouseHover, AddressOf Me.StatusBar1_MouseHover
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 297
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Width = 297
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Text = "StatusBarPanel3"
        Me.StatusBarPanel3.Width = 99
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanel4.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel4.Name = "StatusBarPanel4"
        Me.StatusBarPanel4.Text = "StatusBarPanel4"
        Me.StatusBarPanel4.Width = 297
        '
        'imlMain
        '
        Me.imlMain.ImageStream = CType(resources.GetObject("imlMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMain.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMain.Images.SetKeyName(0, "")
        Me.imlMain.Images.SetKeyName(1, "")
        Me.imlMain.Images.SetKeyName(2, "")
        Me.imlMain.Images.SetKeyName(3, "")
        Me.imlMain.Images.SetKeyName(4, "")
        Me.imlMain.Images.SetKeyName(5, "")
        Me.imlMain.Images.SetKeyName(6, "")
        Me.imlMain.Images.SetKeyName(7, "")
        Me.imlMain.Images.SetKeyName(8, "")
        Me.imlMain.Images.SetKeyName(9, "")
        '
        'llbDorlefen
        '
        Me.llbDorlefen.ActiveLinkColor = System.Drawing.Color.Red
        Me.llbDorlefen.BackColor = System.Drawing.SystemColors.Control
        Me.llbDorlefen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.llbDorlefen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llbDorlefen.Image = CType(resources.GetObject("llbDorlefen.Image"), System.Drawing.Image)
        Me.llbDorlefen.Location = New System.Drawing.Point(893, 3)
        Me.llbDorlefen.Name = "llbDorlefen"
        Me.llbDorlefen.Size = New System.Drawing.Size(112, 32)
        Me.llbDorlefen.TabIndex = 103
        Me.llbDorlefen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        AddHandler Me.llbDorlefen.Click, AddressOf Me.llbDorlefen_Click
        '
        'imlToolBox
        '
        Me.imlToolBox.ImageStream = CType(resources.GetObject("imlToolBox.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBox.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBox.Images.SetKeyName(0, "")
        Me.imlToolBox.Images.SetKeyName(1, "")
        Me.imlToolBox.Images.SetKeyName(2, "")
        Me.imlToolBox.Images.SetKeyName(3, "")
        Me.imlToolBox.Images.SetKeyName(4, "")
        Me.imlToolBox.Images.SetKeyName(5, "")
        Me.imlToolBox.Images.SetKeyName(6, "")
        Me.imlToolBox.Images.SetKeyName(7, "")
        '
        'imlDrawings
        '
        Me.imlDrawings.ImageStream = CType(resources.GetObject("imlDrawings.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlDrawings.TransparentColor = System.Drawing.Color.Silver
        Me.imlDrawings.Images.SetKeyName(0, "")
        Me.imlDrawings.Images.SetKeyName(1, "")
        Me.imlDrawings.Images.SetKeyName(2, "")
        Me.imlDrawings.Images.SetKeyName(3, "")
        Me.imlDrawings.Images.SetKeyName(4, "")
        '
        'tlbDrawings
        '
        Me.tlbDrawings.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbDrawings.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbPointer, Me.tbRectangle, Me.tbEllipse, Me.tbLine, Me.tbPolygon})
        Me.tlbDrawings.Dock = System.Windows.Forms.DockStyle.None
        Me.tlbDrawings.DropDownArrows = True
        Me.tlbDrawings.ImageList = Me.imlDrawings
        Me.tlbDrawings.Location = New System.Drawing.Point(681, 0)
        Me.tlbDrawings.Name = "tlbDrawings"
        Me.tlbDrawings.ShowToolTips = True
        Me.tlbDrawings.Size = New System.Drawing.Size(190, 34)
        Me.tlbDrawings.TabIndex = 107
        Me.tlbDrawings.Visible = False
        AddHandler Me.tlbDrawings.ButtonClick, AddressOf Me.tlbDrawings_ButtonClick
        '
        'tbPointer
        '
        Me.tbPointer.ImageIndex = 0
        Me.tbPointer.Name = "tbPointer"
        Me.tbPointer.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbPointer.ToolTipText = "Pointer"
        '
        'tbRectangle
        '
        Me.tbRectangle.ImageIndex = 1
        Me.tbRectangle.Name = "tbRectangle"
        Me.tbRectangle.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbRectangle.ToolTipText = "Rectangle"
        '
        'tbEllipse
        '
        Me.tbEllipse.ImageIndex = 2
        Me.tbEllipse.Name = "tbEllipse"
        Me.tbEllipse.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbEllipse.ToolTipText = "Ellipse"
        '
        'tbLine
        '
        Me.tbLine.ImageIndex = 3
        Me.tbLine.Name = "tbLine"
        Me.tbLine.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbLine.ToolTipText = "Line"
        '
        'tbPolygon
        '
        Me.tbPolygon.ImageIndex = 4
        Me.tbPolygon.Name = "tbPolygon"
        Me.tbPolygon.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbPolygon.ToolTipText = "Pencil"
        '
        'MenuEx1
        '
        Me.MenuEx1.ImageList = Me.imlMainMenu
        Me.MenuEx1.MenuPainter = Me.VisualStudioMenuPainter1
        '
        'imlMainMenu
        '
        Me.imlMainMenu.ImageStream = CType(resources.GetObject("imlMainMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMainMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMainMenu.Images.SetKeyName(0, "")
        Me.imlMainMenu.Images.SetKeyName(1, "")
        Me.imlMainMenu.Images.SetKeyName(2, "")
        Me.imlMainMenu.Images.SetKeyName(3, "")
        Me.imlMainMenu.Images.SetKeyName(4, "")
        Me.imlMainMenu.Images.SetKeyName(5, "")
        Me.imlMainMenu.Images.SetKeyName(6, "")
        Me.imlMainMenu.Images.SetKeyName(7, "")
        Me.imlMainMenu.Images.SetKeyName(8, "")
        Me.imlMainMenu.Images.SetKeyName(9, "")
        Me.imlMainMenu.Images.SetKeyName(10, "")
        Me.imlMainMenu.Images.SetKeyName(11, "")
        Me.imlMainMenu.Images.SetKeyName(12, "")
        Me.imlMainMenu.Images.SetKeyName(13, "")
        Me.imlMainMenu.Images.SetKeyName(14, "")
        Me.imlMainMenu.Images.SetKeyName(15, "")
        Me.imlMainMenu.Images.SetKeyName(16, "")
        Me.imlMainMenu.Images.SetKeyName(17, "")
        Me.imlMainMenu.Images.SetKeyName(18, "")
        Me.imlMainMenu.Images.SetKeyName(19, "")
        Me.imlMainMenu.Images.SetKeyName(20, "")
        '
        'MenuItem10
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem10, -1)
        Me.MenuItem10.Index = 0
        Me.MenuItem10.OwnerDraw = True
        Me.MenuItem10.Text = "Defect Types"
        '
        'MenuItem11
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem11, -1)
        Me.MenuItem11.Index = 1
        Me.MenuItem11.OwnerDraw = True
        Me.MenuItem11.Text = "Defect Status"
        '
        'MenuItem12
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem12, -1)
        Me.MenuItem12.Index = 2
        Me.MenuItem12.OwnerDraw = True
        Me.MenuItem12.Text = "Priorities"
        '
        'MenuItem13
        '
        Me.MenuEx1.SetImageIndex(Me.MenuItem13, -1)
        Me.MenuItem13.Index = 3
        Me.MenuItem13.OwnerDraw = True
        Me.MenuItem13.Text = "Reproducible"
        '
        'SkinMenuPainter1
        '
        Me.SkinMenuPainter1.Skin = ControlVault.MenuSuite.Skin.Office2003Silver
        '
        'tlbToolBox
        '
        Me.tlbToolBox.AutoSize = False
        Me.tlbToolBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlbToolBox.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlbProjects, Me.tlbModules, Me.tlbPrograms, Me.tlbSubPrograms, Me.tlbUsers, Me.tlbContacts, Me.tlbCustomers, Me.tlbDefectLog, Me.tlbDocument, Me.tlbPreferences, Me.tlbRoleMaster, Me.tlbOthers})
        Me.tlbToolBox.ButtonSize = New System.Drawing.Size(160, 24)
        Me.tlbToolBox.Dock = System.Windows.Forms.DockStyle.None
        Me.tlbToolBox.DropDownArrows = True
        Me.tlbToolBox.ImageList = Me.imlToolBox
        Me.tlbToolBox.Location = New System.Drawing.Point(0, 39)
        Me.tlbToolBox.Name = "tlbToolBox"
        Me.tlbToolBox.ShowToolTips = True
        Me.tlbToolBox.Size = New System.Drawing.Size(160, 634)
        Me.tlbToolBox.TabIndex = 109
        Me.tlbToolBox.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.tlbToolBox.Visible = False
        AddHandler Me.tlbToolBox.ButtonClick, AddressOf Me.tlbToolBox_ButtonClick
        '
        'tlbProjects
        '
        Me.tlbProjects.ImageIndex = 5
        Me.tlbProjects.Name = "tlbProjects"
        Me.tlbProjects.Text = "Projects"
        Me.tlbProjects.ToolTipText = "Projects"
        '
        'tlbModules
        '
        Me.tlbModules.ImageIndex = 4
        Me.tlbModules.Name = "tlbModules"
        Me.tlbModules.Text = "Modules"
        Me.tlbModules.ToolTipText = "Modules"
        '
        'tlbPrograms
        '
        Me.tlbPrograms.ImageIndex = 0
        Me.tlbPrograms.Name = "tlbPrograms"
        Me.tlbPrograms.Text = "Programs"
        Me.tlbPrograms.ToolTipText = "Programs"
        '
        'tlbSubPrograms
        '
        Me.tlbSubPrograms.ImageIndex = 0
        Me.tlbSubPrograms.Name = "tlbSubPrograms"
        Me.tlbSubPrograms.Text = "Sub Programs"
        Me.tlbSubPrograms.ToolTipText = "Sub Programs"
        Me.tlbSubPrograms.Visible = False
        '
        'tlbUsers
        '
        Me.tlbUsers.ImageIndex = 1
        Me.tlbUsers.Name = "tlbUsers"
        Me.tlbUsers.Text = "Users"
        Me.tlbUsers.ToolTipText = "Users"
        '
        'tlbContacts
        '
        Me.tlbContacts.ImageIndex = 2
        Me.tlbContacts.Name = "tlbContacts"
        Me.tlbContacts.Text = "Contacts"
        Me.tlbContacts.ToolTipText = "Contacts"
        '
        'tlbCustomers
        '
        Me.tlbCustomers.ImageIndex = 3
        Me.tlbCustomers.Name = "tlbCustomers"
        Me.tlbCustomers.Text = "Customers"
        Me.tlbCustomers.ToolTipText = "Customers"
        '
        'tlbDefectLog
        '
        Me.tlbDefectLog.Name = "tlbDefectLog"
        Me.tlbDefectLog.Visible = False
        '
        'tlbDocument
        '
        Me.tlbDocument.Name = "tlbDocument"
        Me.tlbDocument.Visible = False
        '
        'tlbPreferences
        '
        Me.tlbPreferences.Name = "tlbPreferences"
        Me.tlbPreferences.Visible = False
        '
        'tlbRoleMaster
        '
        Me.tlbRoleMaster.ImageIndex = 6
        Me.tlbRoleMaster.Name = "tlbRoleMaster"
        Me.tlbRoleMaster.Text = "Roles"
        Me.tlbRoleMaster.ToolTipText = "Roles"
        '
        'tlbOthers
        '
        Me.tlbOthers.ImageIndex = 7
        Me.tlbOthers.Name = "tlbOthers"
        Me.tlbOthers.Text = "Other Masters"
        Me.tlbOthers.ToolTipText = "Other Masters"
        '
        'tlbMain
        '
        Me.tlbMain.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.Defectlog, Me.ChangeStatus, Me.ActionList, Me.Projects, Me.DefectListReport, Me.Preferences, Me.SystemParameters, Me.ToolBarButton22, Me.ToolBarButton23, Me.Save, Me.Delete})
        Me.tlbMain.ButtonSize = New System.Drawing.Size(24, 24)
        Me.tlbMain.DropDownArrows = True
        Me.tlbMain.ImageList = Me.imlMain
        Me.tlbMain.Location = New System.Drawing.Point(0, 0)
        Me.tlbMain.Name = "tlbMain"
        Me.tlbMain.ShowToolTips = True
        Me.tlbMain.Size = New System.Drawing.Size(1008, 36)
        Me.tlbMain.TabIndex = 112
        Me.tlbMain.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        AddHandler Me.tlbMain.ButtonClick, AddressOf Me.tlbMain_ButtonClick
        '
        'Defectlog
        '
        Me.Defectlog.ImageIndex = 0
        Me.Defectlog.Name = "Defectlog"
        Me.Defectlog.ToolTipText = "New Defect"
        '
        'ChangeStatus
        '
        Me.ChangeStatus.ImageIndex = 8
        Me.ChangeStatus.Name = "ChangeStatus"
        Me.ChangeStatus.ToolTipText = "Change Status"
        '
        'ActionList
        '
        Me.ActionList.ImageIndex = 9
        Me.ActionList.Name = "ActionList"
        Me.ActionList.ToolTipText = "User Action List"
        '
        'Projects
        '
        Me.Projects.ImageIndex = 1
        Me.Projects.Name = "Projects"
        Me.Projects.ToolTipText = "Masters"
        '
        'DefectListReport
        '
        Me.DefectListReport.ImageIndex = 2
        Me.DefectListReport.Name = "DefectListReport"
        Me.DefectListReport.ToolTipText = "Defect List Report"
        '
        'Preferences
        '
        Me.Preferences.ImageIndex = 3
        Me.Preferences.Name = "Preferences"
        Me.Preferences.ToolTipText = "Preferences"
        '
        'SystemParameters
        '
        Me.SystemParameters.ImageIndex = 4
        Me.SystemParameters.Name = "SystemParameters"
        Me.SystemParameters.ToolTipText = "System Parameters"
        '
        'ToolBarButton22
        '
        Me.ToolBarButton22.Name = "ToolBarButton22"
        Me.ToolBarButton22.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton23
        '
        Me.ToolBarButton23.Name = "ToolBarButton23"
        Me.ToolBarButton23.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Save
        '
        Me.Save.ImageIndex = 6
        Me.Save.Name = "Save"
        Me.Save.ToolTipText = "Save"
        '
        'Delete
        '
        Me.Delete.ImageIndex = 7
        Me.Delete.Name = "Delete"
        Me.Delete.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.Delete.ToolTipText = "Delete"
        '
        'MDIHelpProvider
        '
        Me.MDIHelpProvider.HelpNamespace = "BugTrail.chm"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        AddHandler Me.Timer1.Tick, AddressOf Me.Timer1_Tick
        '
        'cntOtherMasters
        '
        Me.cntOtherMasters.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13})
        '
        'pnlOtherMasters
        '
        Me.pnlOtherMasters.Controls.Add(Me.btnDStatus)
        Me.pnlOtherMasters.Controls.Add(Me.btnSeverities)
        Me.pnlOtherMasters.Controls.Add(Me.btnReproducible)
        Me.pnlOtherMasters.Controls.Add(Me.btnPriorities)
        Me.pnlOtherMasters.Controls.Add(Me.btnDTypes)
        Me.pnlOtherMasters.Location = New System.Drawing.Point(8, 262)
        Me.pnlOtherMasters.Name = "pnlOtherMasters"
        Me.pnlOtherMasters.Size = New System.Drawing.Size(144, 135)
        Me.pnlOtherMasters.TabIndex = 114
        Me.pnlOtherMasters.Visible = False
        '
        'btnDStatus
        '
        Me.btnDStatus.Location = New System.Drawing.Point(0, 108)
        Me.btnDStatus.Name = "btnDStatus"
        Me.btnDStatus.Size = New System.Drawing.Size(144, 27)
        Me.btnDStatus.TabIndex = 4
        Me.btnDStatus.Text = "Defect Status Types"
        AddHandler Me.btnDStatus.Click, AddressOf Me.OtherMasterOptionsClickEvent
        '
        'btnSeverities
        '
        Me.btnSeverities.Location = New System.Drawing.Point(0, 81)
        Me.btnSeverities.Name = "btnSeverities"
        Me.btnSeverities.Size = New System.Drawing.Size(144, 27)
        Me.btnSeverities.TabIndex = 3
        Me.btnSeverities.Text = "Severities"
        AddHandler Me.btnSeverities.Click, AddressOf Me.OtherMasterOptionsClickEvent
        '
        'btnReproducible
        '
        Me.btnReproducible.Location = New System.Drawing.Point(0, 54)
        Me.btnReproducible.Name = "btnReproducible"
        Me.btnReproducible.Size = New System.Drawing.Size(144, 27)
        Me.btnReproducible.TabIndex = 2
        Me.btnReproducible.Text = "Reproducibles"
        AddHandler Me.btnReproducible.Click, AddressOf Me.OtherMasterOptionsClickEvent
        '
        'btnPriorities
        '
        Me.btnPriorities.Location = New System.Drawing.Point(0, 27)
        Me.btnPriorities.Name = "btnPriorities"
        Me.btnPriorities.Size = New System.Drawing.Size(144, 27)
        Me.btnPriorities.TabIndex = 1
        Me.btnPriorities.Text = "Priorities"
        AddHandler Me.btnPriorities.Click, AddressOf Me.OtherMasterOptionsClickEvent
        '
        'btnDTypes
        '
        Me.btnDTypes.Location = New System.Drawing.Point(0, 0)
        Me.btnDTypes.Name = "btnDTypes"
        Me.btnDTypes.Size = New System.Drawing.Size(144, 27)
        Me.btnDTypes.TabIndex = 0
        Me.btnDTypes.Text = "Defect Types"
        AddHandler Me.btnDTypes.Click, AddressOf Me.OtherMasterOptionsClickEvent
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1008, 445)
        Me.Controls.Add(Me.pnlOtherMasters)
        Me.Controls.Add(Me.tlbDrawings)
        Me.Controls.Add(Me.llbDorlefen)
        Me.Controls.Add(Me.tlbMain)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.tlbToolBox)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.MDIHelpProvider.SetHelpKeyword(Me, "Introduction\Introduction.htm")
        Me.MDIHelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.mnuMain
        Me.Name = "frmMain"
        Me.MDIHelpProvider.SetShowHelp(Me, True)
        Me.Text = "Bug Trail"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.frmMain_Load
        AddHandler Me.Activated, AddressOf Me.frmMain_Activated
        AddHandler Me.MdiChildActivate, AddressOf Me.frmMain_MdiChildActivate
        AddHandler Me.Closing, AddressOf Me.frmMain_Closing
        AddHandler Me.Resize, AddressOf Me.frmMain_Resize
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOtherMasters.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
