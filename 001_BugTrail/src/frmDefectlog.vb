''' <summary>
''' Creates, views, edits and deletes one defect at a time, with snapshot images that can be drawn
''' on in an enlarged layout. The defect-id combo drives the form: its '(New Defect)' row resets the
''' fields, while any other id loads its row through cDefectLog and its images through DefectLog.
''' fillModules and fillPrograms each end by calling the next combo's handler, so project, module
''' and program cascade. Image folders are rebuilt from the id and project combos each time they are
''' needed. blnFormLoaded keeps the id handler idle until assignAllDefectIds first binds, and a
''' combo Tag of 'N' halts cascades during rebinding.
''' </summary>
Public Class frmDefectlog

    Private blnNewProjects As Boolean
    Private blnNewModules As Boolean
    Private blnNewPrograms As Boolean
    ''' <summary>
    ''' Set by frmDefectlog_Deactivate and cleared by the next activation, which then reloads the
    ''' lookup combos and the defect-id list; activations with no deactivation in between skip that
    ''' reload.
    ''' </summary>
    Friend blnFormDeactivated As Boolean
    ''' <summary>
    ''' Stays False until assignAllDefectIds first binds the defect-id list;
    ''' cmbDefectId_SelectedIndexChanged exits while it is False, so selection changes raised before
    ''' the list is bound load nothing.
    ''' </summary>
    Private blnFormLoaded As Boolean
    Private x, y As Integer
    ''' <summary>
    ''' Id of the defect last loaded by cmbDefectId_SelectedIndexChanged; the assignee lookup
    ''' queries tblDefectHistory with it, and it is copied to p_DefectID.
    ''' </summary>
    Private pId As String
    Private drawG As Boolean
    ''' <summary>
    ''' True from entering the drawing layout in mniZoom_Click until leaving it there or in
    ''' btnExit_Click; the mouse-down handlers read it to caption the menu item 'Drawing' or
    ''' 'Normal'.
    ''' </summary>
    Private zoom As Boolean ' used to maximize snapshot
    ''' <summary>
    ''' Keys are the five controls mniZoom_Click records on entry and values their Rectangle bounds;
    ''' entries are overwritten on each entry and never removed.
    ''' </summary>
    Private zoomBounds As New Hashtable ' the snapshot layout before drawing mode, restored after it
    ''' <summary>
    ''' The drawing toolbar button shown as pushed; tbDrawings_ButtonClick releases it before
    ''' pushing the newly clicked one, so at most one stays down.
    ''' </summary>
    Private cButton As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' ProjectStatus read from tblUserMaster by GetUserProjects: 'S' loads projects from
    ''' UserProjects and limits defect ids to the user's projects, while 'A' or an empty value loads
    ''' all projects. assignAllDefectIds needs it set first.
    ''' </summary>
    Private strUPStatus As String
    Private blnActionDone As Boolean
    Private blnTextChanged As Boolean
    ''' <summary>
    ''' Three-item context menu built in the constructor; the mouse-down handlers recognise it by
    ''' its count of 3 and enable its items by position, 0 for Paste Image and 2 for Drawing.
    ''' </summary>
    Private m As New System.Windows.Forms.ContextMenu
    Private mnIPasteImage As New System.Windows.Forms.MenuItem
    Private mnIInsertImage As New System.Windows.Forms.MenuItem
    Private mniZoom As New System.Windows.Forms.MenuItem
    Private mniHyp As New System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Builds the context menu after InitializeComponent. The items end up in add order Paste,
    ''' Insert, Drawing, which is the order the mouse-down handlers rely on when they address items
    ''' 0 and 2.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        MenuEx1.SetImageIndex(mnIPasteImage, -1)
        mnIPasteImage.Index = 1
        mnIPasteImage.OwnerDraw = True
        mnIPasteImage.Text = "Paste Image"
        m.MenuItems.Add(mnIPasteImage)

        MenuEx1.SetImageIndex(mnIInsertImage, -1)
        mnIInsertImage.Index = 2
        mnIInsertImage.OwnerDraw = True
        mnIInsertImage.Text = "Insert Image"
        m.MenuItems.Add(mnIInsertImage)

        MenuEx1.SetImageIndex(mniZoom, -1)
        mniZoom.Index = 3
        mniZoom.OwnerDraw = True
        mniZoom.Text = "Drawing"
        m.MenuItems.Add(mniZoom)

        ' These items are created in code, not by the designer, so their Click handlers are
        ' attached here by hand.
        AddHandler mnIPasteImage.Click, AddressOf mnIPasteImage_Click
        AddHandler mnIInsertImage.Click, AddressOf mnIInsertImage_Click
        AddHandler mniZoom.Click, AddressOf mniZoom_Click
    End Sub

    ''' <summary>
    ''' InitializeMe fills every combo and binds the defect list first; only after that is Temp
    ''' reset and a pending record preselected.
    ''' </summary>
    Private Sub frmDefectlog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InitializeMe()
        ' Deleting Temp recursively and recreating it gives images pasted for a new defect an
        ' empty folder; anything left there from a previous run is lost.
        If IO.Directory.Exists(Application.StartupPath & "\Temp") Then
            IO.Directory.Delete(Application.StartupPath & "\Temp", True)
        End If
        IO.Directory.CreateDirectory(Application.StartupPath & "\Temp") 'Create a Temp dir in program to store ImgSnapshot

        HandleForms.PositionForm(Me, p_frmMain)

        ' Reflect new defect entered here.
        If p_ActionItem <> "" Then
            ' A pending action item wins over an info item, and each is cleared after use so a
            ' later activation does not select it again. FindStringExact returns -1 for an id not
            ' in the list, for instance one hidden by the chkAll filter, leaving no id selected.
            blnActionDone = True
            cmbDefectId.SelectedIndex = cmbDefectId.FindStringExact(p_ActionItem.ToString)
            p_ActionItem = ""
        ElseIf p_InfoItem <> "" Then
            blnActionDone = True
            cmbDefectId.SelectedIndex = cmbDefectId.FindStringExact(p_InfoItem.ToString)
            p_InfoItem = ""
        End If

        ' if help is not given the focus goes behind the form.
        cmbDefectId.Focus()
    End Sub

    ''' <summary>
    ''' KeyData.ToString lists modifiers after the key, so only plain Ctrl+V yields 'V, Control';
    ''' Ctrl+Shift+V gives 'V, Shift, Control' and is ignored. The paste runs only when the
    ''' clipboard's first format is a bitmap.
    ''' </summary>
    Private Sub frmDefectlog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyData.ToString = "V, Control" Then
            Dim blnIsValid As Boolean
            blnIsValid = CheckIfValidImage()

            If blnIsValid Then
                pasteImage()
                blnIsValid = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs however the form closes: deletes the per-project and Temp image folders, hides the main
    ''' form's drawing toolbar and drops the global p_frmDefectLog reference.
    ''' </summary>
    Private Sub frmDefectlog_Closed(ByVal sender As Object, ByVal e As System.EventArgs)
        ClearLocalCopies()
        p_frmMain.tlbDrawings.Visible = False
        p_frmDefectLog = Nothing
    End Sub

    ''' <summary>
    ''' Reloads lookups only on the first activation after a deactivation, then applies any pending
    ''' defect selection, resets or reloads the record, and collapses the system-parameters panel.
    ''' </summary>
    Friend Sub frmDefectlog_Activated(ByVal sender As Object, ByVal e As System.EventArgs)

        If blnFormDeactivated Then
            blnFormDeactivated = False
            GetPriorities()
            GetSeverities()
            GetDefectTypes()
            GetAllDefectStatus()
            GetReproducibles()
            assignAllDefectIds(chkAll.Checked)
            GetUserProjects()

            ' In view-only access the save, delete and attachment buttons are disabled, along with
            ' main toolbar buttons 9 and 10, which the EnabledChanged handlers otherwise keep in
            ' step with save and delete.
            If acDNew = "View" Then
                btnSave.Enabled = False
                btnDelete.Enabled = False
                btnAttachments.Enabled = False
                p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
                p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
            End If

        End If
        ' When the form is reached from the action list the flag is only reset and p_ActionItem is
        ' used as already set; otherwise a remembered p_DefectID is copied into p_ActionItem so
        ' the block below reselects that defect.
        If blnFromActionList = True OrElse Not String.IsNullOrEmpty(p_DefectID) Then
            If blnFromActionList = True Then
                blnFromActionList = False
            Else
                p_ActionItem = p_DefectID
            End If
            If p_ActionItem <> "" Then
                blnActionDone = True
                cmbDefectId.SelectedIndex = cmbDefectId.FindStringExact(p_ActionItem.ToString)
                p_ActionItem = ""
            ElseIf p_InfoItem <> "" Then
                blnActionDone = True
                cmbDefectId.SelectedIndex = cmbDefectId.FindStringExact(p_InfoItem.ToString)
                p_InfoItem = ""
            End If
        End If

        ' A new defect reruns the id handler to clear the fields, stamps today's date and
        ' reapplies the default project and module.
        If cmbDefectId.Text = "(New Defect)" Then
            cmbDefectId_SelectedIndexChanged(sender, e)
            lblTodayDate.Text = Format(System.DateTime.Now.Date, "dd-MMM-yyyy")

            If p_ProjectName <> "" Then
                ' FindString matches by case-insensitive prefix, so a p_ProjectName of 'Pay'
                ' selects the first project starting with 'Pay'; no match falls back to the first
                ' project. The handler is called directly so the module list follows.
                cmbProject.SelectedIndex = cmbProject.FindString(p_ProjectName, -1)
                If cmbProject.SelectedIndex = -1 And cmbProject.Items.Count > 0 Then cmbProject.SelectedIndex = 0
                cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)
                If p_ModuleName <> "" Then
                    cmbModule.SelectedIndex = cmbModule.FindString(p_ModuleName, -1)
                    If cmbModule.SelectedIndex = -1 And cmbModule.Items.Count > 0 Then cmbModule.SelectedIndex = 0
                    cmbModule_SelectedIndexChanged(Me, System.EventArgs.Empty)
                End If
            End If

            ' Nothing is stored yet for a new defect, so main toolbar button 10, which mirrors
            ' btnDelete, is disabled.
            p_frmMain.tlbMain.Buttons.Item(10).Enabled = False

        Else
            cmbDefectId_SelectedIndexChanged(sender, e)
        End If

        ' The caption doubles as the panel's state: calling the click handler while it reads
        ' 'Hide' closes the panel, so each activation starts with it hidden.
        If btnSysParameters.Text = "Hide S&ystem Parameters" Then
            btnSysParameters_Click(Me, System.EventArgs.Empty)
        End If

        p_frmMain.StatusBar1.Panels(0).Text = Me.Text
        cmbDefectId.Focus()
    End Sub

    Private Sub frmDefectlog_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs)
        blnFormDeactivated = True
        If btnSysParameters.Text = "Hide S&ystem Parameters" Then
            btnSysParameters_Click(Me, System.EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Selecting index 0, the '(New Defect)' row, raises the id handler only when the index
    ''' actually changes; the explicit clears below cover the case where the new row was already
    ''' selected.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmbDefectId.SelectedIndex = 0
        txtRemarks.Text = ""
        txtImageRemarks.Text = ""
        picSnapshot.Image = Nothing
        lblNoOfImages.Text = ""
        DefectLog.clearImages()

        btnDelete.Enabled = False
        p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
    End Sub

    ''' <summary>
    ''' Remarks typed for the shown image are stored first, then the image count is checked;
    ''' subAddImage only clears the box, so the next paste or insert is stored as another image.
    ''' </summary>
    Private Sub btnAddImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtImageRemarks_Validating(Nothing, Nothing)

        If CheckImageCount() Then
            subAddImage()
        End If

    End Sub

    ''' <summary>
    ''' Main toolbar button 10 follows btnDelete, so code that enables or disables the button need
    ''' not touch the toolbar.
    ''' </summary>
    Private Sub btnDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        p_frmMain.tlbMain.Buttons.Item(10).Enabled = btnDelete.Enabled
    End Sub

    ''' <summary>
    ''' Same mirroring for btnSave and main toolbar button 9.
    ''' </summary>
    Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        p_frmMain.tlbMain.Buttons.Item(9).Enabled = btnSave.Enabled
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Save()
    End Sub

    Private Sub btnDeleteImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        subDeleteImage()
    End Sub

    ''' <summary>
    ''' The folder is StartupPath\Temp\(New Defect)\ for an unsaved defect and
    ''' StartupPath\&lt;project&gt;\&lt;id&gt;\ otherwise; for project CRM and id D12 that ends in
    ''' \CRM\D12\. Nothing is passed in place of the picture box when no image is shown.
    ''' </summary>
    Private Sub btnUpdateImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If picSnapshot.Image Is Nothing Then
            DefectLog.updateImage(Application.StartupPath & IIf(cmbDefectId.Text.Trim = "(New Defect)", "\Temp\", "\" & cmbProject.Text.Trim & "\") & cmbDefectId.Text.Trim & "\", txtImageRemarks.Text, Nothing)
        Else
            DefectLog.updateImage(Application.StartupPath & IIf(cmbDefectId.Text.Trim = "(New Defect)", "\Temp\", "\" & cmbProject.Text.Trim & "\") & cmbDefectId.Text.Trim & "\", txtImageRemarks.Text, picSnapshot)
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    ''' <summary>
    ''' Pending attachments are discarded before closing, and p_DefectID is cleared after Close so
    ''' the next activation does not reselect this defect.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not picSnapshot.Image Is Nothing Then
            subDeleteImage()
        End If
        DiscardAttachments()
        p_frmDefectLog = Nothing
        Me.Close()
        p_DefectID = Nothing
    End Sub

    ''' <summary>
    ''' Leaves drawing mode the same way as the 'Normal' branch of mniZoom_Click, so a layout change
    ''' must be made in both. Drawings are saved before the layout is restored.
    ''' </summary>
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs)
        saveImgDrawings()
        p_frmMain.tlbDrawings.Visible = False

        picSnapshot.ContextMenu = Nothing
        ' Puts the three-item menu m back on the picture box after drawing mode.
        picSnapshot.ContextMenu = m

        lblPasteImage.Visible = False
        gbSnapshot.Left = 472
        gbSnapshot.Top = 16
        gbSnapshot.Height = 536
        gbSnapshot.Width = 539
        txtImageRemarks.Visible = True
        picSnapshot.Height = 360
        picSnapshot.Width = 512
        pnImgOperations.Visible = True
        gbSnapshot.Text = "Snapshot && Additional comments"
        pnImgOperations.Top = 502
        pnImgOperations.Left = 8
        zoom = False

        txtImageRemarks.Left = 16
        txtImageRemarks.Top = 392
        txtImageRemarks.Width = 512
        txtImageRemarks.Height = 104
        btnExit.Visible = False
        lblNoOfImages.Left = 184
        lblNoOfImages.Top = 506
        picSnapshot.SizeMode = PictureBoxSizeMode.AutoSize
        picSnapshot.Size = New Size(512, 360)
        Panel1.Size = New Size(520, 368)
        ' The saved bounds are applied last, so for the five controls recorded on entry they
        ' override the fixed numbers above; those numbers still decide picSnapshot's size and any
        ' control not recorded.
        For Each c As Control In zoomBounds.Keys : c.Bounds = CType(zoomBounds(c), Rectangle) : Next
        cmbDefectId.Focus()
        p_frmDefectLog.picSnapshot.ActiveTool = ImageAnnotation.oImageAnnotate.DrawToolType.SELECT_TOOL
    End Sub

    ''' <summary>
    ''' Toggles the system-parameters group box and keeps the button caption as its state flag.
    ''' Activation, deactivation, InitializeMe and the id handler compare the caption with 'Hide
    ''' S&amp;ystem Parameters', so the text must stay identical everywhere. For a new defect the
    ''' box says parameters are captured on save.
    ''' </summary>
    Private Sub btnSysParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If gbSysInformation.Visible = True Then
            btnSysParameters.Text = "Show S&ystem Parameters"
            gbSysInformation.Visible = False
            Exit Sub
        End If
        btnSysParameters.Text = "Hide S&ystem Parameters"
        gbSysInformation.Visible = True
        If cmbDefectId.Text.Trim = "(New Defect)" Then
            txtSysParameters.Text = "System parameters are captured when you save"
        End If
    End Sub

    ''' <summary>
    ''' A fresh modal attachments form is created each time and given the current id text, which for
    ''' an unsaved defect is '(New Defect)'.
    ''' </summary>
    Private Sub btnAttachments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not p_frmDefectAttachments Is Nothing Then
            p_frmDefectAttachments = Nothing
        End If
        p_frmDefectAttachments = New frmDefectAttachments
        p_frmDefectAttachments.strDefId = cmbDefectId.Text
        p_frmDefectAttachments.ShowDialog()
    End Sub


    ''' <summary>
    ''' Makes the drawing toolbar behave like a radio group: the previously pushed button is
    ''' released before the clicked one is pushed.
    ''' </summary>
    Private Sub tbDrawings_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        If Not cButton Is Nothing Then
            cButton.Pushed = False
        End If

        cButton = e.Button
        cButton.Pushed = True
    End Sub

    ''' <summary>
    ''' Binds the project combo to DefectLogNew.getProjects sorted by Project, with Id as the value.
    ''' Tag is 'N' while rebinding so fillModules, reached through any change event raised by
    ''' binding, exits at once; it is 'Y' afterwards.
    ''' </summary>
    Private Sub fillProjects(ByVal blnFresh As Boolean)
        Dim dvProjects As DataView
        dvProjects = DefectLog.getProjects(blnFresh)
        dvProjects = Nothing
        dvProjects = DefectLogNew.getProjects()

        dvProjects.Sort = "Project"

        If cmbProject.DataSource IsNot Nothing Then
            ' The DataSource is cleared before Items.Clear because a bound ComboBox does not allow
            ' its Items to be changed directly.
            cmbProject.DataSource = Nothing
            cmbProject.Items.Clear()
            cmbProject.Refresh()
        End If
        cmbProject.Tag = "N"
        If Not dvProjects Is Nothing Then
            cmbProject.BeginUpdate()
            cmbProject.DataSource = dvProjects
            cmbProject.DisplayMember = "Project"
            cmbProject.ValueMember = "Id"
            cmbProject.EndUpdate()
        End If
        cmbProject.Tag = "Y"
    End Sub

    ''' <summary>
    ''' Used when ProjectStatus is 'S': lists this user's projects from UserProjects with MyStatus
    ''' 'N'. If the query returns Nothing the Tag stays 'N', which keeps fillModules from running
    ''' until a later fill sets it back.
    ''' </summary>
    Private Sub GetUserProjectsFromTable()
        Dim dvProjects As DataView
        dvProjects = sConnection.getView("Select * from UserProjects where MyStatus = 'N' And UserName = '" & SqlText(p_UserName) & "'")

        cmbDefectId.Tag = "N"
        If Not cmbProject.DataSource Is Nothing Then
            cmbProject.DataSource = Nothing
        End If

        cmbProject.Items.Clear()
        cmbProject.Tag = "N"
        If Not dvProjects Is Nothing Then
            dvProjects.Sort = "Project"
            cmbProject.BeginUpdate()
            cmbProject.DataSource = dvProjects
            cmbProject.DisplayMember = "Project"
            cmbProject.ValueMember = "Id"
            cmbProject.EndUpdate()
            cmbProject.Tag = "Y"
        End If

        dvProjects = Nothing
    End Sub

    ''' <summary>
    ''' Reloads modules for the selected project. For a new or blank defect only modules with
    ''' MyStatus 'N' are listed; the project handler passes False, so a stored defect also sees
    ''' deleted modules and cDefectLog can still find the module it recorded.
    ''' </summary>
    Private Sub fillModules(ByVal blnActive As Boolean)
        ' MyStatus determines if the module is Del or not N=not deleted
        ' ProjStatus determines if the project is deleted or not
        If cmbProject.Tag = "N" Then
            Exit Sub
        End If

        If cmbDefectId.Text = "(New Defect)" Then
            blnActive = True ' fill the combo with all modules
        ElseIf cmbDefectId.Text = "" Then
            blnActive = True
        End If

        Dim sSQL As String
        If blnActive = True Then
            sSQL = "Select ModuleId, Module from tblModule Where MyStatus = 'N' And ProjectId = '" & SqlText(Convert.ToString(cmbProject.SelectedValue)) & "' order by Module"
        Else
            sSQL = "Select ModuleId, Module from tblModule Where ProjectId = '" & SqlText(Convert.ToString(cmbProject.SelectedValue)) & "' order by Module"
        End If

        ' 1. Open the table tblModule
        Dim dtModules As DataTable
        Dim drNew As DataRow
        dtModules = sConnection.getTable(sSQL)
        cmbModule.BeginUpdate()

        If Not dtModules Is Nothing Then
            ' Add a new item to the dataTable
            drNew = dtModules.NewRow
            ' A placeholder row with ModuleId '0' is added and sorted in with the module names.
            drNew(0) = "0"
            drNew(1) = "(Select an item from the list)"
            dtModules.Rows.Add(drNew)

            ' 2. Sort the table based on Module
            dtModules.DefaultView.Sort = "Module"
        End If


        If Not cmbModule.DataSource Is Nothing Then
            cmbModule.DataSource = Nothing
            cmbModule.Items.Clear()
            cmbModule.Refresh()
        End If
        cmbModule.Tag = "N"
        If Not dtModules Is Nothing Then
            If dtModules.Rows.Count <> 0 Then
                cmbModule.DataSource = dtModules
                cmbModule.DisplayMember = "Module"
                cmbModule.ValueMember = "ModuleId"
            End If
        End If
        cmbModule.Tag = "Y"
        cmbModule.EndUpdate()
        ' The module handler is called explicitly after the Tag returns to 'Y', so programs follow
        ' even when binding raised no change event or raised it while the Tag was 'N'.
        cmbModule_SelectedIndexChanged(Me, System.EventArgs.Empty)
        dtModules = Nothing
        drNew = Nothing
    End Sub

    ''' <summary>
    ''' Mirrors fillModules for programs: skipped while the module combo's Tag is 'N', active
    ''' programs only for a new or blank defect, and a placeholder row with ProgramId '0'.
    ''' </summary>
    Private Sub fillPrograms()
        ' 1. Get the records from the program table for the selected Module
        If cmbModule.Tag = "N" Then
            Exit Sub
        End If
        If cmbModule.SelectedText.ToLower = "(select an item from the list)" Then
            Exit Sub
        End If

        Dim sSQL As String
        ' Programs are sorted by ProgramId, not by name. A new defect lists active programs only.
        sSQL = "Select ProgramId, Program from tblProgram Where ModuleId = '" & SqlText(Convert.ToString(cmbModule.SelectedValue)) & "'"
        If cmbDefectId.Text = "(New Defect)" OrElse cmbDefectId.Text = "" Then sSQL &= " And MyStatus = 'N'"

        Dim dtPrograms As DataTable
        Dim drNew As DataRow
        dtPrograms = sConnection.getTable(sSQL)
        cmbProgram.BeginUpdate()
        ' 2. Sort the table based on ProgramId
        If Not dtPrograms Is Nothing Then
            ' Add a new item to the dataTable
            drNew = dtPrograms.NewRow
            drNew(0) = "0"
            drNew(1) = "(Select an item from the list)"
            dtPrograms.Rows.Add(drNew)

            dtPrograms.DefaultView.Sort = "ProgramId"
        End If


        If Not cmbProgram.DataSource Is Nothing Then
            cmbProgram.DataSource = Nothing
            cmbProgram.Items.Clear()
            cmbProgram.Refresh()
        End If

        If Not dtPrograms Is Nothing Then
            cmbProgram.DataSource = dtPrograms
            cmbProgram.DisplayMember = "Program"
            cmbProgram.ValueMember = "ProgramId"
        End If
        cmbProgram.EndUpdate()
        cmbProgram_SelectedIndexChanged(Me, System.EventArgs.Empty)
        dtPrograms = Nothing
    End Sub

    ''' <summary>
    ''' Binds the raised-by combo to the users from DefectLog.getUsers; the combo is disabled after
    ''' load and used for lookups by user name.
    ''' </summary>
    Private Sub fillUsers()
        Dim dvUsers As DataView
        dvUsers = DefectLog.getUsers(False)
        If Not dvUsers Is Nothing Then
            cmbRaisedby.DataSource = dvUsers
            cmbRaisedby.DisplayMember = "UserName"
        End If
        dvUsers = Nothing
    End Sub

    ''' <summary>
    ''' Each combo is guarded by its item count because setting SelectedIndex to 0 on an empty
    ''' ComboBox throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub setComboToFirst()
        If cmbDefectPriority.Items.Count > 0 Then
            cmbDefectPriority.SelectedIndex = 0
        End If
        If cmbDefectSeverity.Items.Count > 0 Then
            cmbDefectSeverity.SelectedIndex = 0
        End If
        If cmbDefecttype.Items.Count > 0 Then
            cmbDefecttype.SelectedIndex = 0
        End If
        If cmbReproducible.Items.Count > 0 Then
            cmbReproducible.SelectedIndex = 0
        End If

        If cmbDefectStatus.Items.Count > 0 Then
            cmbDefectStatus.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the defect-id combo from one of four queries, adds a '(New Defect)' row, then resets
    ''' the form through the id handler.
    ''' </summary>
    Private Sub assignAllDefectIds(ByVal blnAll As Boolean)
        Dim dtDefectId As New DataTable
        Dim connStr As String

        connStr = sConnection.getCnString

        If Not dtDefectId Is Nothing Then
            dtDefectId.Dispose()
            dtDefectId = New DataTable
        End If

        If dtDefectId.Columns.Count = 0 Then
            dtDefectId.Columns.Add("DefectId")
        End If

        ' The flag is inverted: chkAll checked passes True, which becomes False and takes the
        ' second block, where ids are further limited to statuses whose ArchievalStat is 'N';
        ' unchecked lists ids of every status.
        blnAll = Not blnAll
        Dim strSQL As String = ""

        If blnAll = True Then
            If strUPStatus = "S" Then
                Dim myUser As Int32 = p_modUserId
                ' The user id is numeric and joined unquoted. The 'S' queries limit ids to
                ' projects listed in ProjectNames for this user; the 'A' queries, also taken for a
                ' blank status as GetUserProjects does, limit them to projects with MyStatus 'N'.
                strSQL = "select DefectId from tblDefectLog where status='N' And ProjectId in (select ProjectShortName from ProjectNames where UserId = " & myUser & ")"
            ElseIf strUPStatus = "A" Or strUPStatus = "" Then
                strSQL = "select DefectId from tblDefectLog where status='N' And ProjectId in (select projectId from tblProjects where MyStatus='N')"
            End If
        Else
            If strUPStatus = "S" Then
                Dim myUser As Int32 = p_modUserId
                strSQL = "select DefectId from tblDefectLog where status='N' And ProjectId in (select ProjectShortName from ProjectNames where UserId = " & myUser & ") And DStatus In (Select DefectStatus From tblDStatus Where ArchievalStat = 'N')"
            ElseIf strUPStatus = "A" Or strUPStatus = "" Then
                strSQL = "select DefectId from tblDefectLog where status='N' And ProjectId in (select projectId from tblProjects where MyStatus='N') And DStatus In (Select DefectStatus From tblDStatus Where ArchievalStat = 'N')"
            End If
        End If

        dtDefectId = sConnection.getTable(strSQL)
        Dim drNew As DataRow
        ' The '(New Defect)' row is added to the query result and sorted with the ids; the rest of
        ' the form treats index 0 as this row.
        drNew = dtDefectId.NewRow
        drNew(0) = "(New Defect)"
        dtDefectId.Rows.Add(drNew)
        drNew = Nothing

        dtDefectId.BeginLoadData()
        dtDefectId.EndLoadData()
        dtDefectId.DefaultView.Sort = "DefectId"

        If cmbDefectId.DataSource IsNot Nothing Then
            cmbDefectId.DataSource = Nothing
        End If
        cmbDefectId.Items.Clear()

        cmbDefectId.BeginUpdate()
        cmbDefectId.DataSource = dtDefectId
        cmbDefectId.DisplayMember = "DefectId"
        cmbDefectId.EndUpdate()
        ' blnFormLoaded is set before the explicit handler call so that call is not ignored.
        blnFormLoaded = True
        ' Rebinding leaves (New Defect) selected without a usable event, so the form is reset here.
        cmbDefectId_SelectedIndexChanged(Me, System.EventArgs.Empty)

        dtDefectId = Nothing
    End Sub

    ''' <summary>
    ''' Order matters: GetUserProjects sets strUPStatus, which assignAllDefectIds reads to pick its
    ''' query, and the lookup combos are filled before setComboToFirst selects their first items.
    ''' </summary>
    Public Sub InitializeMe()
        NewDefectHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"

        ' Get all the projects into cmbProject
        ' GetUserProjects uses the ProjectStatus ie whether the user has access to all projects or selected projects
        ' and takes the corresponding action
        GetUserProjects()
        Application.DoEvents()
        fillUsers()
        GetPriorities()
        GetSeverities()
        GetDefectTypes()
        GetAllDefectStatus()
        GetReproducibles()
        setComboToFirst()

        p_frmMain.StatusBar1.Panels(0).Text = "Please wait...Loading all defects."
        cmbDefectId.Tag = "Y"
        ' Setting Checked to True raises chkAll_CheckedChanged only when the box was unchecked;
        ' that handler already binds the list, so the list may be bound twice here.
        chkAll.Checked = True
        assignAllDefectIds(True)
        Application.DoEvents()

        ' TO get the defect id and assign it to combo
        cmbDefectId.Text = DefectLog.getDefectId(cmbProject.Text)

        ' FindString is a case-insensitive prefix match on the user name; the label shows the
        ' logged-in name even when no combo entry matches.
        cmbRaisedby.SelectedIndex = cmbRaisedby.FindString(p_UserName, -1)
        lblRaisedByName.Text = p_UserName

        cmbRaisedby.Enabled = False

        ' Same default project and module selection as in frmDefectlog_Activated and the id
        ' handler; keep the three copies alike.
        If p_ProjectName <> "" Then
            cmbProject.SelectedIndex = cmbProject.FindString(p_ProjectName, -1)
            If cmbProject.SelectedIndex = -1 And cmbProject.Items.Count > 0 Then cmbProject.SelectedIndex = 0
            cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)
            If p_ModuleName <> "" Then
                cmbModule.SelectedIndex = cmbModule.FindString(p_ModuleName, -1)
                If cmbModule.SelectedIndex = -1 And cmbModule.Items.Count > 0 Then cmbModule.SelectedIndex = 0
                cmbModule_SelectedIndexChanged(Me, System.EventArgs.Empty)
            End If
        End If

        ' After the picture box is initialised and given m through enableContext, the paste label
        ' gets the same context menu, so right-clicking the empty-image label offers the same
        ' items.
        picSnapshot.Initialize()
        picSnapshot.enableContext(False, m)
        lblPasteImage.ContextMenu = picSnapshot.ContextMenu

        p_frmMain.StatusBar1.Panels(0).Text = "Done."
        p_frmMain.StatusBar1.Panels(0).Text = ""

        If acDNew = "View" Then
            btnSave.Enabled = False
            btnDelete.Enabled = False
            btnAttachments.Enabled = False
            p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
            p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
        End If

        If cmbDefectId.Text = "(New Defect)" Then
            Dim dtToday As Date = System.DateTime.Now.Date
            lblTodayDate.Text = Format(dtToday, "dd-MMM-yyyy")
        End If

        If btnSysParameters.Text = "Hide S&ystem Parameters" Then
            btnSysParameters_Click(Me, System.EventArgs.Empty)
        End If

        cmbDefectId.Focus()
    End Sub

    ''' <summary>
    ''' Does nothing for user id 0, leaving strUPStatus Nothing, which VB compares equal to an empty
    ''' string, so assignAllDefectIds then takes the all-projects query. Otherwise 'A' or empty
    ''' binds all projects, 'S' binds the user's own list, and any other value leaves the project
    ''' combo as it was; the project handler then refreshes modules.
    ''' </summary>
    Private Sub GetUserProjects()
        If p_modUserId <> 0 Then
            Dim strSQL As String
            Dim dvTmp As DataView
            strSQL = "Select ProjectStatus from tblUserMaster where UserId = " & p_modUserId
            dvTmp = sConnection.getView(strSQL)
            If Not dvTmp Is Nothing Then
                strUPStatus = dvTmp(0)("ProjectStatus").ToString
                If strUPStatus = "" Then
                    fillProjects(False)
                ElseIf strUPStatus = "A" Then
                    fillProjects(False)
                ElseIf strUPStatus = "S" Then
                    GetUserProjectsFromTable()
                End If
                cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)
            End If

            dvTmp = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns True when a check fails, after showing a message and focusing the offending control,
    ''' and False when all pass; Save stops on True. Checks run in order and stop at the first
    ''' failure. A missing status fails only when the status list is empty.
    ''' </summary>
    Private Function CheckFields() As Boolean
        CheckFields = False

        ' A. If a project has not been added yet show the message box and cancel
        If cmbProject.Items.Count <= 0 Then
            MessageBox.Show("Create Project, Module and Program to log a new Defect. Visit Masters to do this", p_Message)
            cmbDefectId.Focus()
            CheckFields = True
            Exit Function
        End If

        ' B. Check if there is a valid project selected or defect selected
        If cmbProject.SelectedIndex = -1 And cmbDefectId.Text = "(New Defect)" Then
            MessageBox.Show("Select a project from the list to add a defect", p_Message)
            cmbProject.Focus()
            CheckFields = True
            Exit Function
        End If

        If cmbProject.Text = "" Then
            MessageBox.Show("Select a project from the list to add a defect", p_Message)
            cmbProject.Focus()
            CheckFields = True
            Exit Function
        End If

        ' Check if the combos are selected
        If cmbDefectPriority.SelectedIndex = -1 Then
            MessageBox.Show("Please select a priority type from the list", p_Message)
            cmbDefectPriority.Focus()
            CheckFields = True
            Exit Function
        End If
        If cmbDefectSeverity.SelectedIndex = -1 Then
            MessageBox.Show("Please select a severity type from the list", p_Message)
            cmbDefectSeverity.Focus()
            CheckFields = True
            Exit Function
        End If
        If cmbDefecttype.SelectedIndex = -1 Then
            MessageBox.Show("Please select a defect type from the list", p_Message)
            cmbDefecttype.Focus()
            CheckFields = True
            Exit Function
        End If
        If cmbReproducible.SelectedIndex = -1 Then
            MessageBox.Show("Please select a reproducible type from the list", p_Message)
            cmbReproducible.Focus()
            CheckFields = True
            Exit Function
        End If

        If cmbDefectStatus.SelectedIndex = -1 Then
            If cmbDefectStatus.Items.Count = 0 Then
                MessageBox.Show("You must first create the defect status types before you begin to add new defects", p_Message)
                cmbDefectId.Focus()
                CheckFields = True
                Exit Function
            End If
        End If

    End Function


    ''' <summary>
    ''' Counts every row in tblDefectLog, whatever its status column, for the ten-defect limit in
    ''' Save.
    ''' </summary>
    Private Function GetBugCount() As Int32
        Dim iCount As Int32 = 0
        Dim strSQL As String
        strSQL = "Select count(*) from tblDefectLog"
        iCount = sConnection.getScalar(strSQL)

        Return iCount
    End Function

    ''' <summary>
    ''' Returns at once when btnSave is disabled, so callers such as the 's' key handler and
    ''' view-only mode need no extra check.
    ''' </summary>
    Public Sub Save()
        If Not btnSave.Enabled Then
            Exit Sub
        End If
        If CheckFields() Then
            Exit Sub
        End If

        Dim iBugCount As Int32 = 0
        iBugCount = GetBugCount()
        Dim strRegStatus As String


        ' With ten or more rows a new defect needs regStatus 'asRegistered': otherwise frmRegister
        ' is shown and regStatus read again, 'asTrialExpired' exits the application and any other
        ' value refuses the save. A count of 10 passes the greater-than-9 test; edits of stored
        ' defects skip this check.
        If iBugCount > 9 Then
            If cmbDefectId.Text.Trim = "(New Defect)" Then
                strRegStatus = regStatus
                If strRegStatus <> "asRegistered" Then
                    Dim frmR As New frmRegister
                    frmR.ShowDialog()
                    frmR.Dispose()
                    strRegStatus = regStatus
                End If

                If strRegStatus = "asTrialExpired" Then
                    Application.Exit()
                    Exit Sub
                End If

                If strRegStatus <> "asRegistered" Then
                    MessageBox.Show("In Trial Version you can save upto 10 bugs only", p_Message)
                    Exit Sub
                End If

            End If
        End If

        Dim strId As String
        ' A new defect gets its id from DefectLog.getDefectId for the project; an empty id aborts
        ' before anything is written.
        If "(New Defect)" = cmbDefectId.Text.Trim Then
            strId = DefectLog.getDefectId(cmbProject.Text.Trim)
        Else
            strId = cmbDefectId.Text.Trim
        End If

        If strId = "" Then
            MessageBox.Show("Could not save the defect now, make sure you have all the information selected", p_Message)
            cmbDefectId.Focus()
            Exit Sub
        End If


        ' A defect needs remarks or at least one image; the count label reading 'No. of Images: '
        ' or empty counts as none.
        If lblNoOfImages.Text = "No. of Images: " Or lblNoOfImages.Text = "" Then
            If txtRemarks.Text = "" Then
                MessageBox.Show("Enter steps to explain the defect or add an image.", p_Message)
                txtRemarks.Focus()
                Exit Sub
            End If
        End If

        Dim result As DialogResult

        ' With no images the user confirms: No reloads the selection through the id handler,
        ' dropping unsaved edits, and Cancel returns with the edits kept.
        If lblNoOfImages.Text = "No. of Images: " Or lblNoOfImages.Text = "No. of Images: 0" Or lblNoOfImages.Text = "" Then
            result = MessageBox.Show("The defect has no images, do you want to save this defect anyway?", p_Message, MessageBoxButtons.YesNoCancel)
            If result = DialogResult.No Then
                cmbDefectId_SelectedIndexChanged(Me, System.EventArgs.Empty)
                Exit Sub
            ElseIf result = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' Pending image remarks are stored before the remarks box is cleared.
        If txtImageRemarks.Text.Trim <> "" Then
            txtImageRemarks_Validating(Me, Nothing)
            txtImageRemarks.Text = ""
        End If

        ' Single quotes are doubled in the text box itself before saving; cDefectLog turns doubled
        ' quotes back into single ones on load, so it''s is shown again as it's.
        txtRemarks.Text = txtRemarks.Text.Replace("'", "''")

        picSnapshot.Image = Nothing
        Me.Cursor() = Cursors.WaitCursor

        Dim dt As DateTime = DateTime.Now

        ' On success a new defect gets its opening history row, then attachments are saved with
        ' True for a new defect and False for a stored one.
        If DefectLog.saveDeffect(dt.Date, strId, cmbProject.Text, cmbModule.Text, cmbProgram.Text, cmbDefecttype.Text, cmbDefectSeverity.Text, cmbDefectPriority.Text, getUserId(lblRaisedByName.Text.Trim), txtRemarks.Text, cmbReproducible.Text.Trim, cmbDefectStatus.Text.Trim) Then
            If Me.cmbDefectId.Text = "(New Defect)" Then
                UpdateBugHistory(strId, cmbDefectStatus.Text.Trim)
            End If

            If Me.cmbDefectId.Text = "(New Defect)" Then
                SaveAttachments(strId, True)
            Else
                SaveAttachments(strId, False)
            End If
            ' The defect has been saved, now we will assign all defects again to the combo
            MessageBox.Show("Record Saved, Defect Id : " & strId, p_Message)
            LogThisTransaction("New Defect", "Added new defect with id " & strId.ToString)
            DefectLog.getAllDefectIds(True)
            ' If New Defect is selected and we added a defect we should reassign all the defect numbers to the 
            ' defect combo
            If cmbDefectId.SelectedIndex = 0 Then
                assignAllDefectIds(chkAll.Checked)
            End If

            txtImageRemarks.Text = ""
            txtRemarks.Text = ""
            setComboToFirst()
            cmbDefectId.SelectedIndex = 0
            DefectLog.clearImages()
            lblNoOfImages.Text = "No. of Images: "
            lblPasteImage.Visible = True
            cmbDefectId.Focus()

            lblPasteImage.Visible = True

            Dim dtToday As Date = System.DateTime.Now.Date
            lblTodayDate.Text = Format(dtToday, "dd-MMM-yyyy")
        Else
            cmbDefectId.Focus()
        End If

        Me.Cursor() = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns the DStatusId for a status name as text, or '0' when the query returns Nothing;
    ''' UpdateBugHistory inserts the result unquoted.
    ''' </summary>
    Private Function GetStatusIdByName(ByVal strStatusName As String) As String
        Dim strSQL As String
        Dim dvTmp As DataView
        strSQL = "Select DStatusId from tblDStatus where DefectStatus = '" & SqlText(strStatusName) & "'"
        dvTmp = sConnection.getView(strSQL)
        If Not dvTmp Is Nothing Then
            Return dvTmp(0)("DStatusId").ToString
        End If
        Return "0"
    End Function

    ''' <summary>
    ''' Next history serial number: the current maximum Sno plus one, so a maximum of 41 gives 42.
    ''' </summary>
    Private Function GetMaxSNo() As Int32
        Dim strSQL As String
        Dim iScalar As Int32
        strSQL = "Select max(sno) from tblDefectHistory"
        iScalar = sConnection.getScalar(strSQL)
        Return iScalar + 1
    End Function

    ''' <summary>
    ''' Inserts the opening history row of a new defect: next Sno, the status id, the current user,
    ''' today's date from ToShortDateString in the current culture, AssignedTo -1 and empty
    ''' notification and remark fields. Returns the result of excuteCommand.
    ''' </summary>
    Private Function UpdateBugHistory(ByVal strDefId As String, ByVal strDStatus As String) As Boolean
        Dim strSQL As String
        Dim iSno As Int32

        iSno = GetMaxSNo()

        strSQL = "Insert into tblDefectHistory(Sno, DefectId, DStatus, UserId, " & _
                 "HistoryDate, AssignedTo, OthersNotified, Remarks) " & _
                 "Values (" & iSno & ",'" & SqlText(strDefId) & "'," & _
                 GetStatusIdByName(strDStatus) & "," & p_modUserId & ",'" & _
                 System.DateTime.Now.Date.ToShortDateString & "'" & ",-1,'','')"
        Return sConnection.excuteCommand(strSQL)

    End Function

    ''' <summary>
    ''' Runs only when history rows exist: deletes them, marks the defect's attachments 'Del' in
    ''' tblDAttachments instead of deleting them, calls RemoveAllExtras and deletes tblBugNotify
    ''' rows. Returns the attachment update's result; with no history rows it returns False and
    ''' leaves attachments and notifications untouched.
    ''' </summary>
    Private Function DeleteBugHistory(ByVal strDefId As String) As Boolean
        Dim strSQL As String
        Dim iCount As Int32
        Dim bRes As Boolean

        strSQL = "Select Count(*) from tblDefectHistory where defectId = '" & SqlText(strDefId) & "'"
        iCount = sConnection.getScalar(strSQL)

        If (iCount <> 0) Then
            strSQL = "Delete from tblDefectHistory where DefectId = '" & SqlText(strDefId) & "'"
            bRes = sConnection.excuteCommand(strSQL)
            If bRes = True Then
                strSQL = "Update tblDAttachments Set sFileStatus = 'Del' where DefectId = '" & SqlText(strDefId) & "'"
                bRes = sConnection.excuteCommand(strSQL)
                RemoveAllExtras()
                strSQL = "Delete from tblBugNotify where defectId = '" & SqlText(strDefId) & "'"
                sConnection.excuteCommand(strSQL)
                Return bRes
            End If
        Else
            Return False
        End If
        Return False
    End Function

    ''' <summary>
    ''' Deletes the selected stored defect after confirmation; does nothing while the button is
    ''' disabled or on the '(New Defect)' row, and index 0 is skipped again inside.
    ''' </summary>
    Public Sub Delete()
        If Not btnDelete.Enabled Then
            Exit Sub
        End If

        ' If a new defect is open or the defect log is empty do nothing
        If cmbDefectId.Text = "(New Defect)" Then
            Exit Sub
        End If

        ' Ask if the user is sure to delete the defect
        If MessageBox.Show("Do you want to delete this record", p_Message, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            If cmbDefectId.SelectedIndex > 0 Then
                If DefectLog.deleteDefect(cmbDefectId.Text) = True Then
                    DeleteBugHistory(cmbDefectId.Text)
                    MessageBox.Show("Record Deleted", p_Message)
                    LogThisTransaction("New Defect", "Deleted defect with id " & cmbDefectId.Text.ToString)

                    ' A defect id should not be visible in the combo after it is deleted.
                    cmbDefectId.SelectedIndex = 0
                    assignAllDefectIds(chkAll.Checked)
                Else
                    MessageBox.Show("Record Not Deleted, Try again", p_Message)
                End If
            End If
        End If

        cmbDefectId.Focus()
    End Sub

    ''' <summary>
    ''' Stores pending remarks, then allows another image only while fewer than nine are held: a
    ''' count of 8 passes and the next image makes 9, while 9 shows the limit message and returns
    ''' False.
    ''' </summary>
    Private Function CheckImageCount() As Boolean
        txtImageRemarks_Validating(Me, Nothing)
        Dim iCnt As Int32 = Convert.ToInt32(DefectLog.getNoOfImages)
        If Not Convert.ToBoolean(iCnt < 9) Then
            MessageBox.Show("A maximum of 9 images can be attached to a defect. If you have to attach so many images, you could as well split the defect into multiple smaller defects", p_Message)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Stores nothing itself: it refreshes the count label, clears the remarks and the picture box
    ''' so the next paste or insert takes the add-new path, and enables image deletion. Returns
    ''' False when no image is shown.
    ''' </summary>
    Private Function subAddImage() As Boolean
        If picSnapshot.Image IsNot Nothing Then
            lblNoOfImages.Text = "No. of Images: " & DefectLog.getNoOfImages().ToString
            txtImageRemarks.Text = ""
            picSnapshot.Image = Nothing
            If picSnapshot.Image IsNot Nothing Then
                picSnapshot.Image = Nothing
            End If

            btnDeleteImg.Enabled = True
            lblPasteImage.Visible = True
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the clipboard's first format, and text formats end the paste. With an image already
    ''' shown the user picks Yes to overwrite, No to keep it and add a new one, or Cancel to stop.
    ''' </summary>
    Private Sub pasteImage()
        If Not CheckImageCount() Then Exit Sub
        Dim iDialog As DialogResult
        Dim strDefFormat As String
        Dim blnReplace As Boolean = False
        If Clipboard.GetDataObject IsNot Nothing AndAlso Clipboard.GetDataObject.GetFormats(True).Length <> 0 Then

            strDefFormat = Clipboard.GetDataObject.GetFormats(True).GetValue(0).ToString
            ' Allow only image or text to be cut
            If strDefFormat = "System.Drawing.Text" Then
                Exit Sub
            End If
            If strDefFormat = "System.String" Then
                Exit Sub
            End If

            If picSnapshot.Image IsNot Nothing Then
                iDialog = MessageBox.Show("Image already exists! " & vbCrLf & vbCrLf & "Click on Yes to overwrite the image." & vbCrLf & "Click on No to add as new image", p_Message, MessageBoxButtons.YesNoCancel)
                If iDialog = DialogResult.No Then
                    subAddImage()
                ElseIf iDialog = DialogResult.Yes Then
                    blnReplace = True
                Else
                    txtImageRemarks.Focus()
                    Exit Sub
                End If
            End If

            ' Bitmap data is taken only when the first format is one of the four listed. With the
            ' box empty the image goes to DefectLog.AddImage or ReplaceImage according to
            ' blnReplace; with an image still shown, as after Yes, the box is refilled and handed
            ' to DefectLog.updateImage.
            Dim tmpImg As IDataObject = Clipboard.GetDataObject
            If Not tmpImg Is Nothing Then
                Dim strFormat As String = tmpImg.GetFormats(True).GetValue(0).ToString
                If strFormat = "System.Drawing.Bitmap" Or strFormat = "Embed Source" Or strFormat = "Object Descriptor" Or strFormat = "Office Drawing Shape Format" Then
                    If picSnapshot.Image Is Nothing Then
                        picSnapshot.Image = tmpImg.GetData(DataFormats.Bitmap)
                        Dim strPath As String
                        If cmbDefectId.Text.Trim = "(New Defect)" Then
                            strPath = Application.StartupPath & "\Temp\" & cmbDefectId.Text.Trim & "\"
                        Else
                            strPath = Application.StartupPath & "\" & cmbProject.Text.Trim & "\" & cmbDefectId.Text.Trim & "\"
                        End If
                        If blnReplace Then
                            DefectLog.ReplaceImage(strPath, CType(picSnapshot.Image, Bitmap), txtImageRemarks.Text)
                        Else
                            DefectLog.AddImage(strPath, CType(picSnapshot.Image, Bitmap), txtImageRemarks.Text)
                        End If
                        lblNoOfImages.Text = "No. of Images: " & DefectLog.getNoOfImages()
                        lblPasteImage.Visible = False
                    Else
                        picSnapshot.Image = Nothing
                        picSnapshot.Image = tmpImg.GetData(DataFormats.Bitmap)
                        DefectLog.updateImage(Application.StartupPath & IIf(cmbDefectId.Text.Trim = "(New Defect)", "\Temp\", "\" & cmbProject.Text.Trim & "\") & cmbDefectId.Text.Trim & "\", txtImageRemarks.Text, picSnapshot)
                        lblPasteImage.Visible = False
                    End If
                End If

                btnDeleteImg.Enabled = True
                txtImageRemarks.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the shown image through DefectLog.deleteImage, then loads the first remaining image
    ''' and its remarks via moveImage(0); an empty path clears the remarks. When the count reaches
    ''' zero, image deletion is disabled and the paste label shown again.
    ''' </summary>
    Private Sub subDeleteImage()
        If Not picSnapshot.Image Is Nothing Then
            picSnapshot.Image = Nothing
            If cmbDefectId.Text.Trim = "(New Defect)" Then
                DefectLog.deleteImage(Application.StartupPath & "\Temp\" & cmbDefectId.Text.Trim & "\")
            Else
                DefectLog.deleteImage(Application.StartupPath & "\" & cmbProject.Text.Trim & "\" & cmbDefectId.Text.Trim & "\")
            End If

            ' Move to the first of the remaining images.
            Dim iIndex As Int32
            Dim strImgRemarks As String = ""
            Dim nextPath As String = ""
            If cmbDefectId.Text.Trim = "(New Defect)" Then
                nextPath = DefectLog.moveImage(0, Application.StartupPath & "\Temp\" & cmbDefectId.Text.Trim & "\", strImgRemarks)
            Else
                iIndex = 0
                nextPath = DefectLog.moveImage(iIndex, Application.StartupPath & "\" & cmbProject.Text.Trim & "\" & cmbDefectId.Text.Trim & "\", strImgRemarks)
            End If

            If Not nextPath Is Nothing Then
                If nextPath.Trim <> "" Then
                    loadImage(nextPath)
                    txtImageRemarks.Text = strImgRemarks
                Else
                    txtImageRemarks.Text = ""
                End If
            End If

            lblNoOfImages.Text = "No. of Images: " & DefectLog.getNoOfImages()

        End If
        If Integer.Parse(DefectLog.getNoOfImages.ToString) = 0 Then
            btnDeleteImg.Enabled = False
            lblPasteImage.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Loads an image file into the box; an empty path shows the paste label instead. A path to a
    ''' missing file makes the FileStream constructor throw FileNotFoundException.
    ''' </summary>
    Private Sub loadImage(ByVal path As String)
        If path <> "" Then
            Dim file As New IO.FileStream(path, IO.FileMode.Open)
            picSnapshot.Image = Image.FromStream(file)
            file.Close()
            lblPasteImage.Visible = False
            If picSnapshot.Image IsNot Nothing Then
                btnDeleteImg.Enabled = True
            End If
        Else
            lblPasteImage.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the annotation control reports ImageChanged: the drawn image becomes
    ''' InputImage and is written back with the trimmed remarks, the drawings are cleared and the
    ''' view returns to the first image.
    ''' </summary>
    Private Sub saveImgDrawings()
        If picSnapshot.ImageChanged Then
            Dim strPath As String
            If cmbDefectId.Text.Trim = "(New Defect)" Then
                strPath = Application.StartupPath & "\Temp\" & cmbDefectId.Text.Trim & "\"
            Else
                strPath = Application.StartupPath & "\" & cmbProject.Text.Trim & "\" & cmbDefectId.Text.Trim & "\"
            End If

            picSnapshot.InputImage = picSnapshot.Image
            DefectLog.updateImage(strPath, txtImageRemarks.Text.Trim, picSnapshot)
            picSnapshot.mnuDeleteAll_Click(Me, System.EventArgs.Empty)
            btnIFirst_Click(Me, System.EventArgs.Empty)
        End If
    End Sub
    ''' <summary>
    ''' Copies one defect row onto the form. Project, module and program ids are turned into names
    ''' through DefectLog and matched; the module handler runs so programs exist before the program
    ''' is chosen. Type, severity and priority use exact matches and set -1 when none matches, while
    ''' Reproducible and DStatus take the first item starting with the stored text.
    ''' </summary>
    Private Sub cDefectLog(ByVal drDefect As DataRow)
        If Not drDefect Is Nothing Then
            Dim strTemp As String
            If Not Convert.ToBoolean(drDefect.Item("ProjectId") Is Nothing) Then
                cmbProject.Text = DefectLog.getProject(drDefect.Item("ProjectId").ToString)
            End If

            Dim iLoc As Integer
            If Not Convert.ToBoolean(drDefect.Item("ModuleId") Is Nothing) Then
                iLoc = cmbModule.FindStringExact(DefectLog.getModule(drDefect.Item("ModuleId").ToString.Trim), -1)
                cmbModule.SelectedIndex = iLoc
                cmbModule_SelectedIndexChanged(Me, System.EventArgs.Empty)
            End If

            If Not Convert.ToBoolean(drDefect.Item("ProgramId") Is Nothing) Then
                iLoc = cmbProgram.FindStringExact(DefectLog.getProgram(drDefect.Item("ProgramId").ToString.Trim), -1)
                cmbProgram.SelectedIndex = iLoc
            End If

            If Not Convert.ToBoolean(drDefect.Item("ReportedDt") Is Nothing) Then
                If drDefect.Item("ReportedDt").GetType().ToString <> "System.DBNull" Then

                    ' A date that Convert.ToDateTime cannot read is retried through
                    ' GiveMyDateTime; if that also fails the date label is left empty.
                    Try
                        Dim dtGot As DateTime
                        Try
                            dtGot = Convert.ToDateTime(drDefect.Item("ReportedDt"))
                        Catch
                            dtGot = Convert.ToDateTime(GiveMyDateTime(drDefect.Item("ReportedDt").ToString, ""))
                        End Try
                        lblTodayDate.Text = Format(dtGot, "dd-MMM-yyyy")
                    Catch
                        lblTodayDate.Text = ""
                    End Try

                Else
                    lblTodayDate.Text = ""
                End If
            End If

            If Not Convert.ToBoolean(drDefect.Item("DefectType") Is Nothing) Then
                strTemp = drDefect.Item("DefectType").ToString.Trim
                cmbDefecttype.SelectedIndex = cmbDefecttype.FindStringExact(strTemp, -1)
            End If
            strTemp = ""
            If Not Convert.ToBoolean(drDefect.Item("DefectSeviarity") Is Nothing) Then
                strTemp = drDefect.Item("DefectSeviarity").ToString.Trim
                cmbDefectSeverity.SelectedIndex = cmbDefectSeverity.FindStringExact(strTemp, -1)
            End If
            strTemp = ""
            If Not Convert.ToBoolean(drDefect.Item("DefectPriority") Is Nothing) Then
                strTemp = drDefect.Item("DefectPriority").ToString.Trim
                cmbDefectPriority.SelectedIndex = cmbDefectPriority.FindStringExact(strTemp, -1)
            End If
            If Not drDefect.Item("userid").GetType.FullName.ToString = "System.DBNull" Then
                If Not Convert.ToBoolean(drDefect.Item("userid") Is Nothing) Then
                    ' A userid of '2' is shown as 'Admin' without a lookup; any other id is turned
                    ' into a user name and selected in the raised-by combo, and the label takes
                    ' whatever that combo then shows.
                    If Not Convert.ToBoolean(drDefect.Item("userid").ToString = "2") Then
                        cmbRaisedby.SelectedIndex = cmbRaisedby.FindStringExact(getUserName(Convert.ToDecimal(drDefect.Item("userid"))))
                        lblRaisedByName.Text = cmbRaisedby.Text()
                    Else
                        lblRaisedByName.Text = "Admin"
                    End If

                Else
                    lblRaisedByName.Text = ""
                End If
            End If

            If Not Convert.ToBoolean(drDefect.Item("Remarks") Is Nothing) Then
                ' Reverses the quote doubling done in Save.
                txtRemarks.Text = drDefect.Item("Remarks").ToString.Replace("''", "'")
            End If

            If Not Convert.ToBoolean(drDefect.Item("Reproducible") Is Nothing) Then
                strTemp = drDefect.Item("Reproducible").ToString.Trim
                cmbReproducible.SelectedIndex = cmbReproducible.FindString(strTemp, -1)
            End If
            If Not Convert.ToBoolean(drDefect.Item("DStatus") Is Nothing) Then
                cmbDefectStatus.SelectedIndex = Convert.ToInt32(cmbDefectStatus.FindString(drDefect.Item("DStatus").ToString.Trim, -1))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value fits in a quoted SQL literal, turning it's into it''s;
    ''' Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Looks up a user's id by name and returns it as text, or an empty string when the query
    ''' returns Nothing or no row; Save passes it as the raised-by user.
    ''' </summary>
    Private Function getUserId(ByVal user As String) As String
        Dim strSQL As String
        Dim dtUsers As DataTable

        strSQL = "select * from tblUserMaster where username='" & SqlText(user.Trim) & "'"

        dtUsers = sConnection.getTable(strSQL)
        If Not dtUsers Is Nothing Then
            If dtUsers.Rows.Count > 0 Then
                getUserId = dtUsers.Rows(0).Item("UserId").ToString
            Else
                getUserId = ""
            End If

        Else
            getUserId = ""
        End If

    End Function

    ''' <summary>
    ''' Returns the user name for a numeric id, or an empty string when nothing is found; the id is
    ''' written into the query unquoted.
    ''' </summary>
    Private Function getUserName(ByVal userId As Decimal) As String

        Dim strSQL As String
        Dim dtUsers As DataTable

        strSQL = "select username from tblUserMaster where userid=" & userId.ToString
        dtUsers = sConnection.getTable(strSQL)

        If Not dtUsers Is Nothing Then
            If dtUsers.Rows.Count > 0 Then
                getUserName = dtUsers.Rows(0).Item("username").ToString
            Else
                getUserName = ""
            End If

        Else
            getUserName = ""
        End If
    End Function

    ''' <summary>
    ''' Deletes StartupPath\&lt;project&gt; for every project in the combo, then Temp. Each item is
    ''' cast to DataRowView, which holds because both project fills bind the combo to a DataView. A
    ''' failed deletion shows its message and the loop goes on to the next project.
    ''' </summary>
    Private Sub ClearLocalCopies()
        Dim i As Integer
        Dim strCurProjName As String
        If cmbProject.Items.Count Then
            For i = 0 To cmbProject.Items.Count - 1
                strCurProjName = CType(cmbProject.Items(i), DataRowView).Item("Project").ToString
                If System.IO.Directory.Exists(Application.StartupPath & "\" & strCurProjName.ToString) Then
                    Try
                        IO.Directory.Delete(Application.StartupPath & "\" & strCurProjName.ToString, True)
                    Catch exp As Exception
                        MessageBox.Show(exp.Message.ToString & vbCrLf & exp.Source, p_Message)
                    End Try
                End If
            Next i
        End If

        If System.IO.Directory.Exists(Application.StartupPath & "\Temp") Then
            ' if no defects are assigned to an image yet the dir exists.
            IO.Directory.Delete(Application.StartupPath & "\Temp", True)
        End If
    End Sub

    ' Ensure that the image standing in clipboard is valid
    Private Function CheckIfValidImage() As Boolean
        Dim strDefFormat As String
        ' For an Image format the formats array will have at least 2 types of images
        ' 1. Bitmap 2. EnhancedMetafile
        ' It can be only of EnhancedMetafile if and only if it is copied from the excel file.
        ' for simplicity we are not going to accept the EnhancedMetafile format image into picSnapshot.Box

        ' Although the 'getFormats' function works for the null object.
        ' an error is displayed on the screen, so we are putting this additional check
        CheckIfValidImage = False

        ' Only the first listed format decides: 'System.Drawing.Bitmap' passes and anything else
        ' fails, so Ctrl+V ignores the other formats pasteImage accepts when called from the menu.
        If Clipboard.GetDataObject IsNot Nothing AndAlso Clipboard.GetDataObject.GetFormats(True).Length <> 0 Then
            strDefFormat = Clipboard.GetDataObject.GetFormats(True).GetValue(0).ToString

            If strDefFormat = "System.Drawing.Bitmap" Then
                CheckIfValidImage = True
            Else
                CheckIfValidImage = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Stores remarks of the image being left, clears the box and loads the first image of the
    ''' current folder. moveImage's first argument picks 0 first, 1 previous, 2 next and 3 last;
    ''' loadImage shows the paste label when the returned path is empty.
    ''' </summary>
    Private Sub btnIFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim imgRemarks As String = ""

        txtImageRemarks_Validating(Nothing, Nothing)

        If Not picSnapshot.Image Is Nothing Then
            picSnapshot.Image = Nothing
        End If
        Dim strPath As String
        If cmbDefectId.Text.Trim = "(New Defect)" Then
            strPath = Application.StartupPath & "\Temp\" & cmbDefectId.Text & "\"
        Else
            strPath = Application.StartupPath & "\" & cmbProject.Text & "\" & cmbDefectId.Text & "\"
        End If

        strPath = DefectLog.moveImage(0, strPath, imgRemarks) ' The first parameter=0 tells we want the First Image
        loadImage(strPath)

        txtImageRemarks.Text = imgRemarks
        btnUpdateImage.Enabled = True

        'This close the piece of work pending in picSnapshot; therefore GraphicsList needs to be cleared 
        picSnapshot.GraphicsList.Clear()
    End Sub

    ''' <summary>
    ''' Like btnIFirst_Click, but loads only when moveImage returns a path, so the remarks and the
    ''' update button change only when another image exists.
    ''' </summary>
    Private Sub btnIPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim imgRemarks As String = "", blnImageExists As Boolean
        blnImageExists = p_frmMain.tlbDrawings.Visible
        txtImageRemarks_Validating(Nothing, Nothing)
        If Not picSnapshot.Image Is Nothing Then
            picSnapshot.Image = Nothing
        End If
        Dim strPath As String
        If cmbDefectId.Text.Trim = "(New Defect)" Then
            strPath = Application.StartupPath & "\Temp\" & cmbDefectId.Text & "\"
        Else
            strPath = Application.StartupPath & "\" & cmbProject.Text & "\" & cmbDefectId.Text & "\"
        End If

        strPath = DefectLog.moveImage(1, strPath, imgRemarks) ' The first parameter=1 tells we want the previous Image
        If strPath <> "" Then
            loadImage(strPath)
            txtImageRemarks.Text = imgRemarks
            btnUpdateImage.Enabled = True
        End If

        picSnapshot.GraphicsList.Clear()
    End Sub

    ''' <summary>
    ''' Same as btnIPrevious_Click, with moveImage(2) for the next image.
    ''' </summary>
    Private Sub btnINext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim imgRemarks As String = "", blnImageExists As Boolean
        blnImageExists = p_frmMain.tlbDrawings.Visible
        txtImageRemarks_Validating(Nothing, Nothing)

        Dim strPath As String
        If cmbDefectId.Text.Trim = "(New Defect)" Then
            strPath = Application.StartupPath & "\Temp\" & cmbDefectId.Text & "\"
        Else
            strPath = Application.StartupPath & "\" & cmbProject.Text & "\" & cmbDefectId.Text & "\"
        End If
        If Not picSnapshot.Image Is Nothing Then
            picSnapshot.Image = Nothing
        End If
        strPath = DefectLog.moveImage(2, strPath, imgRemarks) ' The first parameter=2 tells we want the next Image

        If strPath <> "" Then
            loadImage(strPath)
            txtImageRemarks.Text = imgRemarks
            btnUpdateImage.Enabled = True
        End If

        picSnapshot.GraphicsList.Clear()
    End Sub

    ''' <summary>
    ''' Same pattern with moveImage(3) for the last image.
    ''' </summary>
    Private Sub btnILast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim imgRemarks As String = "", blnImageExists As Boolean
        blnImageExists = p_frmMain.tlbDrawings.Visible
        txtImageRemarks_Validating(Nothing, Nothing)
        If Not picSnapshot.Image Is Nothing Then
            picSnapshot.Image = Nothing
        End If

        Dim strPath As String
        If cmbDefectId.Text.Trim = "(New Defect)" Then
            strPath = Application.StartupPath & "\Temp\" & cmbDefectId.Text & "\"
        Else
            strPath = Application.StartupPath & "\" & cmbProject.Text & "\" & cmbDefectId.Text & "\"
        End If

        strPath = DefectLog.moveImage(3, strPath, imgRemarks) ' The first parameter=3 tells we want the Last Image

        If strPath <> "" Then
            loadImage(strPath)
            txtImageRemarks.Text = imgRemarks
            btnUpdateImage.Enabled = True
        End If

        picSnapshot.GraphicsList.Clear()
    End Sub

    ''' <summary>
    ''' Checks the image limit before pasteImage, which checks it again.
    ''' </summary>
    Private Sub mnIPasteImage_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not CheckImageCount() Then Exit Sub
        pasteImage()
    End Sub

    ''' <summary>
    ''' Asks for an image file; FilterIndex is 1-based, so 2 preselects the JPEG filter. A cancelled
    ''' dialog leaves FileName empty and nothing loads. With an image shown, No clears the box and
    ''' adds the file as a new image, Yes replaces the shown one and Cancel stops; with an empty box
    ''' the file is added.
    ''' </summary>
    Private Sub mnIInsertImage_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Insert an image from a file.
        Dim dlgOpenFile As New OpenFileDialog
        Dim iDialog As DialogResult
        Dim strPath As String
        If Not CheckImageCount() Then Exit Sub
        dlgOpenFile.Filter = "Bitmap Files (*.bmp)|*.bmp|JPEG Files (*.jpg)(*.jpeg)(*.jpe)(*.jfif)|*.jpg|GIF(*.gif)|*.gif|TIF(*.tif)|*.tif|PNG(*.png)|*.png"
        dlgOpenFile.FilterIndex = 2
        dlgOpenFile.ShowDialog()

        If dlgOpenFile.FileName <> "" Then
            If picSnapshot.Image IsNot Nothing Then
                iDialog = MessageBox.Show("Image already exists! " & vbCrLf & vbCrLf & "Click on Yes to overwrite the image." & vbCrLf & "Click on No to add as a new image", p_Message, MessageBoxButtons.YesNoCancel)
                If iDialog = DialogResult.No Then
                    subAddImage()
                    picSnapshot.Image = Image.FromFile(dlgOpenFile.FileName)
                    dlgOpenFile.Dispose()
                    If cmbDefectId.Text.Trim = "(New Defect)" Then
                        strPath = Application.StartupPath & "\Temp\" & cmbDefectId.Text.Trim & "\"
                    Else
                        strPath = Application.StartupPath & "\" & cmbProject.Text.Trim & "\" & cmbDefectId.Text.Trim & "\"
                    End If
                    DefectLog.AddImage(strPath, CType(picSnapshot.Image, Bitmap), txtImageRemarks.Text)
                ElseIf iDialog = DialogResult.Cancel Then
                    txtImageRemarks.Focus()
                    Exit Sub
                ElseIf iDialog = DialogResult.Yes Then
                    picSnapshot.Image = Image.FromFile(dlgOpenFile.FileName)
                    dlgOpenFile.Dispose()
                    If cmbDefectId.Text.Trim = "(New Defect)" Then
                        strPath = Application.StartupPath & "\Temp\" & cmbDefectId.Text.Trim & "\"
                    Else
                        strPath = Application.StartupPath & "\" & cmbProject.Text.Trim & "\" & cmbDefectId.Text.Trim & "\"
                    End If
                    DefectLog.ReplaceImage(strPath, CType(picSnapshot.Image, Bitmap), txtImageRemarks.Text)
                End If
            Else
                picSnapshot.Image = Image.FromFile(dlgOpenFile.FileName)
                dlgOpenFile.Dispose()
                If cmbDefectId.Text.Trim = "(New Defect)" Then
                    strPath = Application.StartupPath & "\Temp\" & cmbDefectId.Text.Trim & "\"
                Else
                    strPath = Application.StartupPath & "\" & cmbProject.Text.Trim & "\" & cmbDefectId.Text.Trim & "\"
                End If
                DefectLog.AddImage(strPath, CType(picSnapshot.Image, Bitmap), txtImageRemarks.Text)
            End If
            lblNoOfImages.Text = "No. of Images: " & DefectLog.getNoOfImages()
            lblPasteImage.Visible = False
        End If
        If Not picSnapshot.Image Is Nothing Then
            btnDeleteImg.Enabled = True
        End If
        txtImageRemarks.Focus()
        Dim iFirst As Int32 = 1
        iFirst = iFirst.GetHashCode
    End Sub

    ''' <summary>
    ''' Switches between the normal layout and drawing mode, and only while an image is shown.
    ''' Entering records five controls' bounds in zoomBounds, spreads the snapshot group over
    ''' gbDefectLog and keeps a 220-pixel column right of Panel1 for the count, image buttons, exit
    ''' button and remarks, stacked with 5-pixel gaps.
    ''' </summary>
    Private Sub mniZoom_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not picSnapshot.Image Is Nothing Then
            If zoom = False Then
                For Each c As Control In New Control() {gbSnapshot, Panel1, lblNoOfImages, pnImgOperations, txtImageRemarks} : zoomBounds(c) = c.Bounds : Next
                gbSnapshot.Left = gbDefectLog.Left
                gbSnapshot.Top = gbDefectLog.Top
                gbSnapshot.Height = gbDefectLog.Height
                gbSnapshot.Width = gbDefectLog.Width

                gbSnapshot.Text = "Snapshot"

                ' For a snapshot group 1000 wide and a Panel1.Left of 8, Panel1 becomes 780 wide
                ' and ends at 788, so the count label sits at 802, the image panel at 790, the
                ' exit button at 805 and the 200-wide remarks box at 788, ending at 988.
                Panel1.Height = gbSnapshot.Height - 25
                Panel1.Width = gbSnapshot.Width - 220
                zoom = True

                lblNoOfImages.Top = Panel1.Top
                lblNoOfImages.Left = Panel1.Left + Panel1.Width + 14
                pnImgOperations.Top = lblNoOfImages.Top + lblNoOfImages.Height + 5
                pnImgOperations.Left = Panel1.Left + Panel1.Width + 2
                btnExit.Top = pnImgOperations.Top + pnImgOperations.Height + 5
                btnExit.Left = Panel1.Left + Panel1.Width + 17

                txtImageRemarks.Top = btnExit.Top + btnExit.Height + 5

                txtImageRemarks.Height = Panel1.Height
                txtImageRemarks.Width = 200

                txtImageRemarks.Left = Panel1.Left + Panel1.Width

                btnExit.Visible = True

                picSnapshot.SizeMode = PictureBoxSizeMode.AutoSize
                picSnapshot.ContextMenu = Nothing

                ' picSnapshot.enableContext receives True with the menu m, and the main form's
                ' drawing toolbar is shown.
                picSnapshot.enableContext(True, m)
                p_frmMain.tlbDrawings.Visible = True
                btnExit.Focus()
            Else

                ' Leaving saves and clears the drawings, then restores the layout as btnExit_Click
                ' does.
                saveImgDrawings()

                picSnapshot.mnuDeleteAll_Click(Me, System.EventArgs.Empty)


                gbSnapshot.Left = 472
                gbSnapshot.Top = 16
                gbSnapshot.Height = 536
                gbSnapshot.Width = 539
                txtImageRemarks.Visible = True
                picSnapshot.Height = 360
                picSnapshot.Width = 512
                pnImgOperations.Visible = True
                gbSnapshot.Text = "Snapshot && Additional comments"
                pnImgOperations.Top = 502
                pnImgOperations.Left = 8
                zoom = False

                txtImageRemarks.Left = 16
                txtImageRemarks.Top = 392
                txtImageRemarks.Width = 512
                txtImageRemarks.Height = 104
                btnExit.Visible = False
                lblNoOfImages.Left = 184
                lblNoOfImages.Top = 506
                picSnapshot.SizeMode = PictureBoxSizeMode.AutoSize
                picSnapshot.Size = New Size(512, 360)
                Panel1.Size = New Size(520, 368)
                For Each c As Control In zoomBounds.Keys : c.Bounds = CType(zoomBounds(c), Rectangle) : Next

                picSnapshot.ContextMenu = Nothing
                picSnapshot.ContextMenu = m

                p_frmMain.tlbDrawings.Visible = False
                cmbDefectId.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' On right-click with the three-item menu attached, Paste is enabled only when the clipboard's
    ''' first format is a bitmap and Drawing only when an image is shown; the Drawing item is
    ''' captioned 'Normal' while drawing mode is on. Any other button sets drawG.
    ''' </summary>
    Private Sub picSnapshot_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = MouseButtons.Right Then
            ' Run this only for the context menu
            If picSnapshot.ContextMenu.MenuItems.Count = 3 Then
                If Clipboard.GetDataObject IsNot Nothing AndAlso Clipboard.GetDataObject.GetFormats(True).Length <> 0 Then

                    Dim strDefFormat As String
                    strDefFormat = Clipboard.GetDataObject.GetFormats(True).GetValue(0).ToString

                    If strDefFormat = "System.Drawing.Text" Then
                        picSnapshot.ContextMenu.MenuItems.Item(0).Enabled = False
                    ElseIf strDefFormat = "System.String" Then
                        picSnapshot.ContextMenu.MenuItems.Item(0).Enabled = False
                    ElseIf strDefFormat = "System.Drawing.Bitmap" Then
                        picSnapshot.ContextMenu.MenuItems.Item(0).Enabled = True
                    Else
                        picSnapshot.ContextMenu.MenuItems.Item(0).Enabled = False
                    End If
                Else
                    picSnapshot.ContextMenu.MenuItems.Item(0).Enabled = False
                End If

                If picSnapshot.Image Is Nothing Then
                    picSnapshot.ContextMenu.MenuItems.Item(2).Enabled = False
                Else
                    picSnapshot.ContextMenu.MenuItems.Item(2).Enabled = True
                End If
            End If
        End If

        ' A user can only draw when the image is zoomed
        If e.Button = MouseButtons.Right Then
            If zoom = False Then
                mniZoom.Text = "Drawing"
            Else
                mniZoom.Text = "Normal"
            End If
        Else
            drawG = True
        End If
    End Sub


    ''' <summary>
    ''' Loads the selected defect or resets for a new one. Attachments pending from the previous
    ''' selection are discarded first, and the project combo is locked for stored defects because
    ''' their image folder is built from the project name.
    ''' </summary>
    Public Sub cmbDefectId_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not blnFormLoaded Then
            Exit Sub
        End If

        ' C. When the is selected from the combo clear the remarks

        Me.Cursor() = Cursors.WaitCursor
        DiscardAttachments()
        Me.Cursor() = Cursors.Default

        If cmbDefectId.Text = "(New Defect)" Then
            cmbProject.Enabled = True
        Else
            cmbProject.Enabled = False
        End If

        If Not cmbDefectId.Text = "(New Defect)" Then
            ' Now that we have a combo box for projects and modules
            ' Treat it accordingly
            Dim drDefect As DataRow
            Dim strImgRemark As String
            Dim fsImage As System.IO.FileStream
            Dim ImgDefect As System.Drawing.Image

            pId = cmbDefectId.Text

            drDefect = DefectLog.getDefectDet(cmbDefectId.Text)

            If Not picSnapshot.Image Is Nothing Then
                picSnapshot.Image = Nothing
            End If

            ' Truncate the txtRemarks errors
            txtImageRemarks.Text = ""

            btnChangeStatus.Enabled = True

            ' Load the defect
            If Not drDefect Is Nothing Then
                cDefectLog(drDefect)
                ' Load Assignee
                lblAssignedName.Text = String.Empty

                ' lblDStatus was filled through the status combo while cDefectLog ran. For an
                ' assigned defect the history row with the highest Sno supplies AssignedTo: with
                ' Snos 3, 7 and 9 the row with 9 is used, and its value goes through GetStatusById
                ' into the label.
                If lblDStatus.Text.ToLower = p_Assigned Then

                    Dim strDefHistSQL As String
                    strDefHistSQL = "Select a.Sno,  a.AssignedTo as 'Assigned To' from tblDefectHistory as a where a.DefectId = '" & SqlText(pId.Trim) & "' " & "Order By" & " a.Sno"

                    Dim dtDefHistory As DataTable
                    dtDefHistory = New DataTable("tblDefectHistory")
                    dtDefHistory = sConnection.getTable(strDefHistSQL)
                    If Not dtDefHistory Is Nothing Then
                        If dtDefHistory.Rows.Count > 0 Then
                            lblAssignedName.Text = GetStatusById(dtDefHistory.Rows(dtDefHistory.Rows.Count - 1)("Assigned To").ToString)
                        End If
                    End If

                End If

                ' A stored defect's images are read from StartupPath\<project>\<id>\, and the
                ' first image with its remarks comes from moveImage(0).
                If DefectLog.fillImages(cmbDefectId.Text.Trim, cmbProject.Text) Then
                    strImgRemark = ""
                    If Not picSnapshot.Image Is Nothing Then
                        picSnapshot.Image = Nothing
                    End If

                    Dim indexFirstImage As Integer = 0

                    fsImage = New System.IO.FileStream(DefectLog.moveImage(indexFirstImage, Application.StartupPath & "\" & cmbProject.Text.Trim & "\" & cmbDefectId.Text.Trim & "\", strImgRemark), System.IO.FileMode.Open)
                    ' Read a specific image and put it into the image Box
                    ImgDefect = Image.FromStream(fsImage)

                    picSnapshot.Image = ImgDefect
                    fsImage.Close()
                    ' Have the image remarks in the same dir
                    txtImageRemarks.Text = strImgRemark

                    lblPasteImage.Visible = False


                End If

                Dim strSysParams As String

                ' System parameters come back with '<br>' separators, turned into line breaks for
                ' the text box.
                strSysParams = DefectLog.getDefectSysInformation(cmbDefectId.Text.Trim)
                If strSysParams <> "" Then
                    strSysParams = strSysParams.Replace("<br>", vbCrLf)
                    txtSysParameters.Text = strSysParams
                Else
                    txtSysParameters.Text = ""
                End If


                ' T display the noOfImages
                lblNoOfImages.Text = "No. of Images: " & DefectLog.getNoOfImages()
                ' Only 'Full' access enables deletion here; any other access value leaves the
                ' button as it was.
                If AccessControl.acDNew = "Full" Then
                    btnDelete.Enabled = True
                    p_frmMain.tlbMain.Buttons.Item(10).Enabled = True
                End If

                ' The count is parsed back from the label: 'No. of Images: 3' gives 3 and enables
                ' image delete and update, an empty remainder disables both, and 0 leaves them
                ' unchanged.
                If lblNoOfImages.Text.Replace("No. of Images: ", "") = "" Then
                    btnDeleteImg.Enabled = False
                    btnUpdateImage.Enabled = False
                Else
                    If Integer.Parse(lblNoOfImages.Text.Replace("No. of Images: ", "")) > 0 Then
                        btnDeleteImg.Enabled = True
                        btnUpdateImage.Enabled = True
                    End If
                End If

                ' Remembered so the next activation reselects this defect.
                p_DefectID = pId

            End If

        Else
            ' New defect: the fields are cleared, the image list reset, and the default user,
            ' project and module reapplied.
            Dim dtToday As Date = System.DateTime.Now.Date
            lblTodayDate.Text = Format(dtToday, "dd-MMM-yyyy")

            ' Clear all other fields
            lblNoOfImages.Text = ""

            txtRemarks.Text = ""

            txtImageRemarks.Text = ""

            picSnapshot.Image = Nothing
            DefectLog.clearImages()

            btnAttachments.Text = "&Attachments(0)"

            btnDelete.Enabled = False
            btnDeleteImg.Enabled = False
            btnUpdateImage.Enabled = False

            p_frmMain.tlbMain.Buttons.Item(10).Enabled = False

            setComboToFirst()
            lblPasteImage.Visible = True

            btnChangeStatus.Enabled = False

            cmbDefectId.SelectedIndex = 0
            cmbRaisedby.SelectedIndex = cmbRaisedby.FindString(p_UserName, -1)
            lblRaisedByName.Text = p_UserName.ToString

            If p_ProjectName <> "" Then
                cmbProject.SelectedIndex = cmbProject.FindString(p_ProjectName, -1)
                If cmbProject.SelectedIndex = -1 And cmbProject.Items.Count > 0 Then cmbProject.SelectedIndex = 0
                cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)
                If p_ModuleName <> "" Then
                    cmbModule.SelectedIndex = cmbModule.FindString(p_ModuleName, -1)
                    If cmbModule.SelectedIndex = -1 And cmbModule.Items.Count > 0 Then cmbModule.SelectedIndex = 0
                    cmbModule_SelectedIndexChanged(Me, System.EventArgs.Empty)
                End If
            End If

        End If

        Dim dvAttNo As DataView
        Dim intAttNo As Integer
        ' The attachment count runs for both branches and overwrites the caption whenever the
        ' query returns a view.
        dvAttNo = sConnection.getView("Select count(*) As myCnt from tblDAttachments where DefectId = '" & SqlText(cmbDefectId.Text) & "'")

        If Not dvAttNo Is Nothing Then
            intAttNo = Integer.Parse(dvAttNo(0)("myCnt").ToString)
            btnAttachments.Text = "&Attachments(" & intAttNo.ToString & ")"
        End If

        dvAttNo = Nothing

        If btnSysParameters.Text = "Hide S&ystem Parameters" Then
            btnSysParameters_Click(Me, System.EventArgs.Empty)
        End If
        blnTextChanged = False
        ' if help is not given the focus goes behind the form.
        cmbDefectId.Focus()
    End Sub

    Private Sub setImageSizeinPictureBox(ByVal imgHeight As Int32)

        If picSnapshot.Height < imgHeight Then
            picSnapshot.SizeMode = PictureBoxSizeMode.Normal
        Else
            picSnapshot.SizeMode = PictureBoxSizeMode.StretchImage
        End If
    End Sub


    ''' <summary>
    ''' Mirrors the selected status into lblDStatus, which the id handler compares with p_Assigned;
    ''' with nothing selected the label is emptied.
    ''' </summary>
    Private Sub cmbDefectStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbDefectStatus.SelectedIndex <> -1 Then
            lblDStatus.Text = cmbDefectStatus.Text
        Else
            lblDStatus.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Part of the cascade: a project selection refills modules, keeping deleted modules listed
    ''' unless the defect is new or blank.
    ''' </summary>
    Private Sub cmbProject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If cmbProject.SelectedIndex <> -1 Then
            fillModules(False)
        End If
    End Sub

    ''' <summary>
    ''' A module selection refills programs.
    ''' </summary>
    Private Sub cmbModule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbModule.SelectedIndex <> -1 Then
            fillPrograms()
        End If
    End Sub

    ''' <summary>
    ''' Called directly with Nothing arguments from many places, so it must not read sender or e. A
    ''' non-empty remark also writes the shown image under Temp\&lt;defect&gt;\. updateRemarks runs
    ''' even when the box is empty. With no image shown the text waits for the next image.
    ''' </summary>
    Private Sub txtImageRemarks_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If picSnapshot.Image Is Nothing Then Exit Sub
        If txtImageRemarks.Text.Length > 0 Then
            ' saves the image
            DefectLog.updateImage(Application.StartupPath & "\Temp\" & cmbDefectId.Text.Trim & "\", txtImageRemarks.Text, picSnapshot)
        End If

        ' Will replace the remarks or delete the remarks
        DefectLog.updateRemarks(txtImageRemarks.Text.Trim)
    End Sub

    ''' <summary>
    ''' Same menu preparation as picSnapshot_MouseDown; the label uses picSnapshot's context menu,
    ''' which InitializeMe gave it, so both handlers adjust the same items.
    ''' </summary>
    Private Sub lblPasteImage_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A user can only draw when the image is zoomed
        If e.Button = MouseButtons.Right Then
            If picSnapshot.ContextMenu.MenuItems.Count = 3 Then
                If Clipboard.GetDataObject IsNot Nothing AndAlso Clipboard.GetDataObject.GetFormats(True).Length <> 0 Then

                    Dim strDefFormat As String
                    strDefFormat = Clipboard.GetDataObject.GetFormats(True).GetValue(0).ToString

                    If strDefFormat = "System.Drawing.Text" Then
                        picSnapshot.ContextMenu.MenuItems.Item(0).Enabled = False
                    ElseIf strDefFormat = "System.String" Then
                        picSnapshot.ContextMenu.MenuItems.Item(0).Enabled = False
                    ElseIf strDefFormat = "System.Drawing.Bitmap" Then
                        picSnapshot.ContextMenu.MenuItems.Item(0).Enabled = True
                    Else
                        picSnapshot.ContextMenu.MenuItems.Item(0).Enabled = False
                    End If
                Else
                    picSnapshot.ContextMenu.MenuItems.Item(0).Enabled = False
                End If

                If picSnapshot.Image Is Nothing Then
                    picSnapshot.ContextMenu.MenuItems.Item(2).Enabled = False
                Else
                    picSnapshot.ContextMenu.MenuItems.Item(2).Enabled = True
                End If
            End If
        End If

        If e.Button = MouseButtons.Right Then
            If zoom = False Then
                mniZoom.Text = "Drawing"
            Else
                mniZoom.Text = "Normal"
            End If
        Else
            drawG = True
        End If
    End Sub

    ''' <summary>
    ''' The lookup loaders share one pattern: query, sort the default view by the shown column,
    ''' unbind, bind and let pending messages run. A query returning Nothing leaves the combo with
    ''' its old list.
    ''' </summary>
    Private Sub GetDefectTypes()
        Dim strSQL As String
        Dim dtDefectTypes As DataTable
        strSQL = "select DefectType from tblDTypes"

        dtDefectTypes = sConnection.getTable(strSQL)
        If Not dtDefectTypes Is Nothing Then
            dtDefectTypes.DefaultView.Sort = "DefectType"
            If Not cmbDefecttype.DataSource Is Nothing Then
                cmbDefecttype.DataSource = Nothing
            End If
            cmbDefecttype.BeginUpdate()
            cmbDefecttype.DataSource = dtDefectTypes
            cmbDefecttype.DisplayMember = "DefectType"
            cmbDefecttype.Refresh()

            cmbDefecttype.EndUpdate()
            Application.DoEvents()
        End If
        dtDefectTypes = Nothing
    End Sub
    Private Sub GetSeverities()
        Dim strSQL As String
        Dim dtDefectSeverities As DataTable
        strSQL = "select Severity from tblDSeverities "

        dtDefectSeverities = sConnection.getTable(strSQL)
        If Not dtDefectSeverities Is Nothing Then
            dtDefectSeverities.DefaultView.Sort = "Severity"
            If Not cmbDefectSeverity.DataSource Is Nothing Then
                cmbDefectSeverity.DataSource = Nothing
            End If

            cmbDefectSeverity.BeginUpdate()
            cmbDefectSeverity.DataSource = dtDefectSeverities
            cmbDefectSeverity.DisplayMember = "Severity"
            cmbDefectSeverity.Refresh()
            cmbDefectSeverity.EndUpdate()
            Application.DoEvents()
            dtDefectSeverities = Nothing
        End If
    End Sub

    Private Sub GetAllDefectStatus()
        Dim strSQL As String
        Dim dtDefectStatus As DataTable
        ' Statuses keep their PosId order from the query, as the view is not sorted; the status
        ' handler is then called so lblDStatus matches the current selection.
        strSQL = "select DefectStatus from tblDStatus order by PosId"

        dtDefectStatus = sConnection.getTable(strSQL)
        If Not dtDefectStatus Is Nothing Then
            If Not cmbDefectStatus.DataSource Is Nothing Then
                cmbDefectStatus.DataSource = Nothing
            End If

            cmbDefectStatus.BeginUpdate()
            cmbDefectStatus.DataSource = dtDefectStatus
            cmbDefectStatus.DisplayMember = "DefectStatus"
            cmbDefectStatus.Refresh()
            cmbDefectStatus.EndUpdate()
            cmbDefectStatus_SelectedIndexChanged(Nothing, Nothing)
            Application.DoEvents()
        End If
        dtDefectStatus = Nothing
    End Sub

    Private Sub GetPriorities()
        Dim strSQL As String
        Dim dtPriorities As DataTable
        strSQL = "select Priority from tblDPriorities"

        dtPriorities = sConnection.getTable(strSQL)
        If Not dtPriorities Is Nothing Then
            dtPriorities.DefaultView.Sort = "Priority"
            If Not cmbDefectPriority.DataSource Is Nothing Then
                cmbDefectPriority.DataSource = Nothing
            End If

            cmbDefectPriority.BeginUpdate()
            cmbDefectPriority.DataSource = dtPriorities
            cmbDefectPriority.DisplayMember = "Priority"
            cmbDefectPriority.Refresh()
            cmbDefectPriority.EndUpdate()
            Application.DoEvents()
        End If
        dtPriorities = Nothing
    End Sub

    Private Sub GetReproducibles()
        Dim strSQL As String
        Dim dtReproducibles As DataTable
        strSQL = "select Reproducible from tblDReproducibles"

        dtReproducibles = sConnection.getTable(strSQL)
        If Not dtReproducibles Is Nothing Then
            dtReproducibles.DefaultView.Sort = "Reproducible"
            If Not cmbReproducible.DataSource Is Nothing Then
                cmbReproducible.DataSource = Nothing
            End If

            cmbReproducible.BeginUpdate()
            cmbReproducible.DataSource = dtReproducibles
            cmbReproducible.DisplayMember = "Reproducible"
            cmbReproducible.Refresh()
            cmbReproducible.EndUpdate()
            Application.DoEvents()
        End If
        dtReproducibles = Nothing
    End Sub

    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        ' Dont't use ProcessMnemonic, else keyboard will not change language after login
        Return False
    End Function


    ''' <summary>
    ''' Maps plain letters to buttons: s save, c close, d delete, a attachments and y system
    ''' parameters, each only when its button is enabled. Only the close case reports the character
    ''' as handled; the others run their action and still return False.
    ''' </summary>
    Protected Overrides Function ProcessDialogChar(ByVal charCode As System.Char) As Boolean

        If charCode.ToString.ToLower = "s" Then
            If btnSave.Enabled = True Then
                btnOk_Click(Me, System.EventArgs.Empty)
            End If
        ElseIf charCode.ToString.ToLower = "c" Then
            If btnClose.Enabled = True Then
                btnClose_Click(Me, System.EventArgs.Empty)
                Return True
            End If
        ElseIf charCode.ToString.ToLower = "d" Then
            If btnDelete.Enabled = True Then
                btnDelete_Click(Me, System.EventArgs.Empty)
            End If
        ElseIf charCode.ToString.ToLower = "a" Then
            If btnAttachments.Enabled = True Then
                btnAttachments_Click(Me, System.EventArgs.Empty)
            End If
        ElseIf charCode.ToString.ToLower = "y" Then
            If btnSysParameters.Enabled = True Then
                btnSysParameters_Click(Me, System.EventArgs.Empty)
            End If
        End If

        Return False

    End Function

    Private Sub cmbProgram_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Rebinds the id list; checked hides defects in archived statuses, as traced in
    ''' assignAllDefectIds.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        assignAllDefectIds(chkAll.Checked)
    End Sub

    ''' <summary>
    ''' Does nothing for an unsaved defect. Otherwise sets p_MainItem to the current id, clears the
    ''' two globals that Load and Activated read to preselect an id, and opens the 'Change Status'
    ''' form.
    ''' </summary>
    Private Sub btnChangeStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Eventhough the information is right here we'll display it once more on the form and verify it
        ' before the notification process happens.

        Dim strItem As String

        strItem = cmbDefectId.Text

        If strItem = "(New Defect)" Then
            Exit Sub
        End If

        p_MainItem = strItem
        p_ActionItem = ""
        p_InfoItem = ""

        openForm("Change Status", p_frmMain, False)
    End Sub

    ''' <summary>
    ''' Opens the shown image's file through Process.Start, which uses the program the shell
    ''' associates with the file; a missing file or a start failure shows a message.
    ''' </summary>
    Private Sub picSnapshot_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The picture box is loaded with an image

        If Not picSnapshot.Image Is Nothing Then
            Dim strImgFilePath As String
            If cmbDefectId.Text.Trim = "(New Defect)" Then
                strImgFilePath = DefectLog.GetImageFilePath(Application.StartupPath & "\Temp\" & cmbDefectId.Text.Trim & "\")
            Else
                strImgFilePath = DefectLog.GetImageFilePath(Application.StartupPath & "\" & cmbProject.Text.Trim & "\" & cmbDefectId.Text.Trim & "\")
            End If

            If strImgFilePath <> "" Then
                If IO.File.Exists(strImgFilePath) Then
                    Try
                        System.Diagnostics.Process.Start(strImgFilePath)
                    Catch excp As Exception
                        MessageBox.Show(excp.Message, p_Message)
                    End Try
                Else
                    MessageBox.Show("Could not find the file in the path, the file is either renamed, deleted or moved", p_Message)
                End If
            End If
        End If

    End Sub

End Class
