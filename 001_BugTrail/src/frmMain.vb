' The MDI main window of the defect tracker. On load it fills the status bar with the user and
' login time, stores the connection string and loads the user's privileges. It then disables the
' menu items and toolbar buttons of each area whose right is "None". Menu items, the main toolbar,
' the toolbox and the Other Masters panel all open screens by passing a title to openForm. Save
' and Delete on the toolbar are dispatched by the active child's Name to the matching shared p_frm
' reference. The drawing toolbar sets the annotation tool on the defect log's picSnapshot, so it
' needs p_frmDefectLog to be set. Closing asks for confirmation, logs out, removes the Temp folder
' and exits; logging out instead closes the children, clears the shared form references and shows
' a fresh login form.
Imports System.Resources
Imports ControlVault.MenuSuite


Partial Public Class frmMain

    ''' <summary>
    ''' The drawing toolbar button pressed last. tlbDrawings_ButtonClick un-pushes it before storing
    ''' the new button, so only one drawing button shows as pushed at a time.
    ''' </summary>
    Dim tlbDrawBtn As ToolBarButton
    Dim blnMainSuccess As Boolean
    ''' <summary>
    ''' Set on the first Activated, so the help namespace and the status caption are assigned once
    ''' rather than on every activation.
    ''' </summary>
    Dim blnMainDone As Boolean
    ''' <summary>
    ''' Created on demand by frmMain_Closing, and set back to Nothing once closing finishes, so each
    ''' close starts with a fresh progress form.
    ''' </summary>
    Public p_frmCloseProgress As frmCloseProgress

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Event Procedures "

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Panel 3 shows the login time at first; each Timer1_Tick later overwrites it with the
        ' current clock time.
        Me.StatusBar1.Panels(3).Text = "Current Time : " + p_LoginTime

        Me.StatusBar1.Panels(1).Text = "User Logged In: " + p_UserName
        ' The pattern gives a two-digit day, an abbreviated month name and a four-digit year,
        ' followed by the login time string.
        Me.StatusBar1.Panels(2).Text = "Login Date & Time : " + Format(Date.Now.Date, "dd-MMM-yyyy") + " " + p_LoginTime

        ' getRole below queries through sConnection, so the connection string is stored before any
        ' query runs.
        sConnection.BTConnectionString = sConnection.getCnString()

        ' Runs before InitializeMenuItems and the acDNew check below, both of which test the ac
        ' access values.
        acUserPrivileges(p_UserName)

        InitializeMenuItems()

        ' When the user may create defects, the defect log opens at start on a new defect, by the
        ' same path as the menu item; the handler does not read its sender or event arguments.
        If Not acDNew = "None" Then
            mnuDefectlog_Click(Microsoft.VisualBasic.Constants.vbNull, Nothing)
        End If

        ' The caption suffix depends only on the database type: msSql gives WorkGroup, and any
        ' other value gives Desktop.
        If dbType = BTMainModule.db.msSql Then
            Me.Text = Me.Text + " - WorkGroup Edition"
        Else
            Me.Text = Me.Text + " - Desktop Edition"
        End If

        Dim rol As String = getRole()

        ' Only an exact "Administrator" role name shows Admin Options. An empty role, or any other
        ' name, leaves the item's visibility as it was.
        If Not String.IsNullOrEmpty(rol) Then
            If rol = "Administrator" Then
                mnuAdminOptions.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns an empty string when the user has no row in tblUserMaster or their role is not in
    ''' tblRoleMaster. Only the first matching user row and the first role row are read.
    ''' </summary>
    Private Function getRole() As String
        Dim role As String = String.Empty
        ' The lookup uses acUserName, not the p_UserName shown in the status bar.
        Dim uname As String = acUserName
        Dim userQ As String
        ' Single quotes in the name are doubled inside the SQL literal, so a name a'b is sent as
        ' 'a''b'.
        userQ = "Select RoleID from tblUserMaster where UserName = '" & Replace(uname, "'", "''") & "'"
        Dim dtUserInfo As DataTable
        dtUserInfo = sConnection.getTable(userQ)
        If Not dtUserInfo Is Nothing Then
            If dtUserInfo.Rows.Count <> 0 Then
                ' DataRow column lookup ignores case, so "RoleId" finds the selected RoleID
                ' column. The value goes through text and Convert.ToInt32, so a non-numeric value
                ' throws here.
                Dim roleId As Integer = Convert.ToInt32(dtUserInfo.Rows(0)("RoleId").ToString())
                ' The role ID is appended without quotes because it has already been parsed to an
                ' Int32.
                Dim roleq As String = "Select RoleName from tblRoleMaster where RoleId = " & roleId
                Dim dvrole As DataView
                dvrole = sConnection.getView(roleq)
                If Not dvrole Is Nothing AndAlso dvrole.Count > 0 Then
                    role = dvrole(0)("RoleName").ToString()
                End If
            End If
        End If
        Return role
    End Function

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        If MessageBox.Show("The application will be closed. Are you sure?", p_Message, MessageBoxButtons.YesNo) = DialogResult.No Then
            ' Answering No cancels the close and returns before the logout, so the session and the
            ' window stay as they were.
            e.Cancel = True
            Exit Sub
        End If

        'Log Off the user
        sConnection.LogOutUser()

        'Display the closing progress form
        If p_frmCloseProgress Is Nothing Then
            ' A progress form still held from before is reused; otherwise a new one is made.
            p_frmCloseProgress = New frmCloseProgress
        End If
        p_frmCloseProgress.Show()
        ' DoEvents lets the progress form paint before the slower steps below run on the UI
        ' thread.
        Application.DoEvents()
        p_frmCloseProgress.Cursor = Cursors.WaitCursor

        'Clean Up the Temp Folder
        If System.IO.Directory.Exists(Application.StartupPath & "\Temp") Then
            Try
                ' The Temp folder under the startup path is deleted recursively. A failure is only
                ' shown in a message box, and closing continues.
                System.IO.Directory.Delete(Application.StartupPath & "\Temp", True)
            Catch TmpEx As Exception
                MessageBox.Show(TmpEx.Message.ToString + vbCrLf + TmpEx.Source, p_Message)
            End Try
        End If

        'Capture Logout
        LogThisTransaction("Logout", "User " & p_UserName & " logged out")

        'Finished closing processing- Start Closing the Application
        p_frmCloseProgress.Label1.Text = "Done."
        p_frmCloseProgress.Cursor = Cursors.Default
        p_frmCloseProgress.Close()
        ' Clearing the reference makes the next close create a new progress form rather than touch
        ' a closed one.
        p_frmCloseProgress = Nothing
        ' Application.Exit closes this window before its children, which Mono cannot do.
        For Each child As Form In Me.MdiChildren
            child.Dispose()
        Next
        ' Ends the whole application, including a login form opened by an earlier logout.
        ' Application.Exit closes this form again, so the handler lets go first.
        RemoveHandler Me.Closing, AddressOf frmMain_Closing
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Every child activation hides the toolbox items and the Other Masters panel, so whichever
    ''' child comes forward starts with both hidden.
    ''' </summary>
    Private Sub frmMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        'To hide the Tool box menu choices
        makeTlbInVisible()

        'Hides the other masters toolbar options
        Me.pnlOtherMasters.Visible = False

        ' Mono raises Activated only when a child is first shown, not when it comes back to the
        ' front (Windows raises it first, which clears the flag): the defect log gets it here.
        If TypeOf Me.ActiveMdiChild Is frmDefectlog AndAlso p_frmDefectLog.blnFormDeactivated Then p_frmDefectLog.frmDefectlog_Activated(Me, e)
    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not blnMainDone Then
            blnMainDone = True
            ' The help file is expected in the startup folder, beside the executable.
            MDIHelpProvider.HelpNamespace = Application.StartupPath & "\BugTrail.chm"
            ' Load runs before the first Activated, so the caption copied here already carries the
            ' edition suffix.
            p_frmMain.StatusBar1.Panels(0).Text = Me.Text
        End If
    End Sub

    ''' <summary>
    ''' The children are fitted again to the new size (the defect log opens before the window is
    ''' maximized): at Left 0 as PositionForm does, beside the toolbox as fitBesideToolBox does.
    ''' frmAbout keeps its size.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each child As Form In Me.MdiChildren
            If child.Name <> "frmAbout" Then
                If child.Left = 0 Then PositionForm(child, Me) Else fitBesideToolBox(child, e)
            End If
        Next
        If Not Me.ActiveMdiChild Is Nothing Then Me.ActiveMdiChild.Activate()
    End Sub

    Private Sub mnuDefectlog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clearing these before opening keeps values left by an earlier open from being carried
        ' into the defect log.
        p_ActionItem = ""
        p_InfoItem = ""
        openForm("Defectlog", Me, False)
        ' FindStringExact returns -1 when "(New Defect)" is not in the list, and a SelectedIndex
        ' of -1 clears the selection.
        p_frmDefectLog.cmbDefectId.SelectedIndex = p_frmDefectLog.cmbDefectId.FindStringExact("(New Defect)", -1)

        ' The handler is called directly because setting SelectedIndex to its current value raises
        ' no event, and the form still has to reload.
        p_frmDefectLog.cmbDefectId_SelectedIndexChanged(Me, EventArgs.Empty)

        ' The main toolbar button is chosen by index 10, so reordering the toolbar's buttons
        ' changes which one is disabled.
        tlbMain.Buttons(10).Enabled = False

    End Sub

    Private Sub mnuStatusChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Change Status", Me, False)
    End Sub

    Private Sub mnuActionList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Action List", Me, False)
    End Sub

    Private Sub mnuLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Set all Form Objects to Nothing before logging out the app    
        For Each child As Form In Me.MdiChildren
            ' Each child is closed first. Every shared form reference below is then cleared, so
            ' nothing from this session remains reachable through them.
            child.Close()
        Next
        p_frmAbout = Nothing
        p_frmContacts = Nothing
        p_frmCustomer = Nothing
        p_frmDefectLog = Nothing
        p_frmDefectStatus = Nothing
        p_frmDocument = Nothing
        p_frmModule = Nothing
        p_frmPreferences = Nothing
        p_frmProgram = Nothing
        p_frmProject = Nothing
        p_frmSystemInformation = Nothing
        p_frmUserMaster = Nothing
        p_frmRoleMaster = Nothing
        p_frmOtherMasters = Nothing
        p_frmNewCharts = Nothing
        p_frmUserProjects = Nothing
        p_frmStatusChange = Nothing
        p_frmUserActionList = Nothing

        If Not p_frmLogin Is Nothing Then
            p_frmLogin = Nothing
        End If
        ' A new login form always replaces any earlier one.
        p_frmLogin = New frmLogin
        p_frmLogin.Show()
        ' The main window is only hidden, not closed, so frmMain_Closing, with its confirmation,
        ' logout and Application.Exit, does not run on logout.
        p_frmMain.Hide()
        ' DoEvents lets the login form paint before this handler returns.
        Application.DoEvents()


    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        ' Close raises Closing, which may be cancelled by a No answer; the cursor is reset in
        ' either case.
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Customers", Me, True)

    End Sub

    Private Sub mnuProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Projects", Me, False)

    End Sub

    Private Sub mnuModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Modules", Me, False)

    End Sub

    Private Sub mnuProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Programs", Me, False)

    End Sub

    Private Sub mnuSubProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Sub Programs", Me, False)

    End Sub

    Private Sub mnuContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Contacts", Me, False)

    End Sub

    Private Sub mnuUsermanagement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Users", Me, False)
    End Sub

    Private Sub mnuDefectmaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("DefectMaster", Me, False)
    End Sub

    Private Sub mnuPreferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Preferences", Me, False)
    End Sub

    Private Sub mnuSysParams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        openForm("System Parameters", Me, False)
    End Sub

    Private Sub mnuAdminOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        openForm("Admin Options", p_frmMain, False)

    End Sub

    Private Sub mnuShowHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Help.ShowHelp(Me, Application.StartupPath & "\BugTrail.chm", HelpNavigator.Topic, "Chapters\GettingStarted.htm")
    End Sub

    Private Sub mnuDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Defect List Report", Me, False)
    End Sub

    Private Sub mnuAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("New Charts", Me, False)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'invoke the registration form.
        Dim regStat As String = regStatus
        ' Any status other than exactly "asRegistered" shows frmRegister, which is disposed once
        ' its modal run ends. A registered status shows BugTrailRegistration instead.
        If regStat <> "asRegistered" Then
            Dim frmRegistration As New frmRegister
            frmRegistration.ShowDialog()
            frmRegistration.Dispose()
        Else
            Dim frmReg As New BugTrailRegistration
            frmReg.ShowDialog()

        End If

    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("About", p_frmMain, False)
    End Sub

#End Region

#Region " Main Code "
    Private Sub llbDorlefen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the address through Process.Start, which hands it to the system's default handler.
        Process.Start("http:\\www.vendor.example")

    End Sub

    Private Sub StatusBar1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        ' TimeOfDay.ToString can include fractional seconds, unlike the long time string that
        ' Timer1_Tick writes.
        StatusBar1.Panels(3).ToolTipText = "Current Time : " + System.DateTime.Now.TimeOfDay.ToString()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The panel is refreshed on each tick, so the clock is as fine as the timer's interval.
        StatusBar1.Panels(3).Text = "Current Time : " + DateTime.Now.ToLongTimeString()
    End Sub

    Private Sub tlbDrawings_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        ' The previous button is un-pushed before the new one is stored, which keeps a single
        ' pushed drawing button.
        If Not tlbDrawBtn Is Nothing Then tlbDrawBtn.Pushed = False

        tlbDrawBtn = Nothing

        tlbDrawBtn = e.Button

        ' Buttons are matched by reference. A button not listed is still stored in tlbDrawBtn, but
        ' it changes no tool.
        If e.Button Is tbPointer Then
            Call CommandPointer()
        ElseIf e.Button Is tbRectangle Then
            Call CommandRectangle()
        ElseIf e.Button Is tbEllipse Then
            Call CommandEllipse()
        ElseIf e.Button Is tbLine Then
            Call CommandLine()
        ElseIf e.Button Is tbPolygon Then
            Call CommandPolygon()
        End If

        Application.DoEvents()
    End Sub

    Private Sub tlbMain_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)

        ' Dispatch keys on the button's Name, not its Text.
        Dim str As String = e.Button.Name
        Select Case str
            Case "Save"

                If Not ActiveMdiChild Is Nothing Then
                    ' Save calls the method of the shared reference that matches the active
                    ' child's Name. A child whose Name is not listed gets no save.
                    Dim frm As String = ActiveMdiChild.Name.ToString
                    Select Case frm
                        Case "frmContacts"
                            p_frmContacts.Save()
                        Case "frmCustomer"
                            p_frmCustomer.Save()
                        Case "frmDefectlog"
                            p_frmDefectLog.Save()
                        Case "frmStatusChange"
                            p_frmStatusChange.SaveStatusChange()
                        Case "frmModule"
                            p_frmModule.Save()
                        Case "frmProgram"
                            p_frmProgram.Save()
                        Case "frmProject"
                            p_frmProject.SaveProject()
                        Case "frmSystemInformation"
                            p_frmSystemInformation.Save()
                        Case "frmUserMaster"
                            p_frmUserMaster.SaveUser()
                        Case "frmRoleMaster"
                            p_frmRoleMaster.SaveRole()
                        Case "frmOtherMasters"
                            p_frmOtherMasters.Save()
                        Case "frmDefectStatus"
                            p_frmDefectStatus.SaveStatus()
                    End Select
                End If
            Case "Delete"

                If Not ActiveMdiChild Is Nothing Then
                    Dim frm As String = ActiveMdiChild.Name.ToString
                    ' Delete has no case for frmStatusChange or frmSystemInformation, so the
                    ' Delete button does nothing while either is active.
                    Select Case frm
                        Case "frmContacts"
                            p_frmContacts.permanentDelete()
                        Case "frmCustomer"
                            p_frmCustomer.PermanentCustomerDelete()
                        Case "frmDefectlog"
                            p_frmDefectLog.Delete()
                        Case "frmModule"
                            p_frmModule.PermanentModuleDelete()
                        Case "frmProgram"
                            p_frmProgram.PermanentProgramDelete()
                        Case "frmProject"
                            p_frmProject.PermanentProjectDelete()
                        Case "frmUserMaster"
                            p_frmUserMaster.PermanentUserDelete()
                        Case "frmRoleMaster"
                            p_frmRoleMaster.DeleteRole()
                        Case "frmOtherMasters"
                            p_frmOtherMasters.DeleteOthers()
                        Case "frmDefectStatus"
                            p_frmDefectStatus.DeleteStatus()
                    End Select
                End If
            Case "Defectlog"
                p_ActionItem = ""
                p_InfoItem = ""
                openForm("Defectlog", p_frmMain, False)
                ' Unlike the menu item, "(New Defect)" is selected only when p_DefectID is empty,
                ' so a defect ID already set elsewhere stays selected. The load handler below runs
                ' in both cases.
                If String.IsNullOrEmpty(p_DefectID) Then
                    p_frmDefectLog.cmbDefectId.SelectedIndex = p_frmDefectLog.cmbDefectId.FindStringExact("(New Defect)", -1)
                End If

                p_frmDefectLog.cmbDefectId_SelectedIndexChanged(Me, EventArgs.Empty)
                tlbMain.Buttons(10).Enabled = False

            Case "DefectListReport"
                openForm("Defect List Report", p_frmMain, False)
            Case "Preferences"
                openForm("Preferences", p_frmMain, False)
            Case "SystemParameters"
                openForm("System Parameters", p_frmMain, False)
            Case "ChangeStatus"
                openForm("Change Status", p_frmMain, False)
            Case "ActionList"
                openForm("Action List", p_frmMain, False)
            ' Any other named button opens the first master screen the user has rights to, in this
            ' order: Projects, Modules, Programs, Customers, Contacts, Users, Roles,
            ' Reproducibles, Priorities, Defect Types, Severities. For example, with Projects and
            ' Modules at "None" and Programs granted, Programs opens. When every right is "None",
            ' or the Name is empty, nothing opens.
            Case Else
                If str <> "" Then
                    If Not AccessControl.acMProjs = "None" Then
                        openForm("Projects", p_frmMain, True)
                    Else
                        If Not AccessControl.acMMods = "None" Then
                            openForm("Modules", p_frmMain, True)
                        Else
                            If Not AccessControl.acMProgs = "None" Then
                                openForm("Programs", p_frmMain, True)
                            Else
                                If Not AccessControl.acMCust = "None" Then
                                    openForm("Customers", p_frmMain, True)
                                Else
                                    If Not AccessControl.acMCont = "None" Then
                                        openForm("Contacts", p_frmMain, True)
                                    Else
                                        If Not AccessControl.acMUsers = "None" Then
                                            openForm("Users", p_frmMain, True)
                                        Else
                                            If Not AccessControl.acMRoles = "None" Then
                                                openForm("Roles", p_frmMain, True)
                                            Else
                                                If Not AccessControl.acMReps = "None" Then
                                                    openForm("Reproducibles", p_frmMain, True)
                                                Else
                                                    If Not AccessControl.acMPrios = "None" Then
                                                        openForm("Priorities", p_frmMain, True)
                                                    Else
                                                        If Not AccessControl.acMDTs = "None" Then
                                                            openForm("Defect Types", p_frmMain, True)
                                                        Else
                                                            If Not AccessControl.acMSevs = "None" Then
                                                                openForm("Severities", p_frmMain, True)
                                                            End If

                                                        End If
                                                    End If
                                                End If
                                            End If

                                        End If

                                    End If

                                End If

                            End If
                        End If
                    End If
                End If
        End Select

        ' DoEvents lets the newly opened or saved form repaint before the click handler returns.
        Application.DoEvents()
    End Sub

    Private Sub tlbToolBox_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        ' The trimmed button Text is passed to openForm as the form title.
        Dim frm As String = e.Button.Text.Trim
        If e.Button.Text.Trim <> "Other Masters" Then

            If Me.pnlOtherMasters.Visible Then
                Me.pnlOtherMasters.Visible = False
            End If
            openForm(frm, p_frmMain, True)
        ElseIf e.Button.Text.Trim = "Other Masters" Then
            ' Other Masters opens no form: it pushes its toolbar button and shows the panel of
            ' master buttons.
            pushButton(tlbOthers)
            Me.pnlOtherMasters.Visible = True
        End If


    End Sub

#Region "Draw Tool Box - Portion"

    ''' <summary>
    ''' Like the four methods below, this sets ActiveTool on the defect log's picSnapshot, so
    ''' p_frmDefectLog must refer to an open defect log.
    ''' </summary>
    Private Sub CommandPointer()
        p_frmDefectLog.picSnapshot.ActiveTool = ImageAnnotation.oImageAnnotate.DrawToolType.dtPointer
    End Sub

    Private Sub CommandRectangle()
        p_frmDefectLog.picSnapshot.ActiveTool = ImageAnnotation.oImageAnnotate.DrawToolType.dtRectangle
    End Sub

    Private Sub CommandEllipse()
        p_frmDefectLog.picSnapshot.ActiveTool = ImageAnnotation.oImageAnnotate.DrawToolType.dtEllipse
    End Sub

    Private Sub CommandLine()
        p_frmDefectLog.picSnapshot.ActiveTool = ImageAnnotation.oImageAnnotate.DrawToolType.dtLine
    End Sub

    Private Sub CommandPolygon()
        p_frmDefectLog.picSnapshot.ActiveTool = ImageAnnotation.oImageAnnotate.DrawToolType.dtPolygon
    End Sub

#End Region

#Region "Other Masters"

    Private Sub OtherMasterOptionsClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The button text "Defect Status Types" is mapped to the title "Defect Status". Every
        ' other panel button's Text is passed as the title unchanged.
        If CType(sender, Button).Text = "Defect Status Types" Then
            Me.pnlOtherMasters.Visible = False
            openForm("Defect Status", Me, True)
        Else
            Me.pnlOtherMasters.Visible = False
            openForm(CType(sender, Button).Text, p_frmMain, True)
        End If
    End Sub

    ''' <summary>
    ''' The menu items hide the panel before opening their form, the same as the panel buttons do.
    ''' </summary>
    Private Sub mnuDTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.pnlOtherMasters.Visible = False
        openForm("Defect Types", Me, True)
    End Sub

    Private Sub mnuPriorities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.pnlOtherMasters.Visible = False
        openForm("Priorities", Me, True)
    End Sub

    Private Sub mnuSeverities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.pnlOtherMasters.Visible = False
        openForm("Severities", Me, True)
    End Sub

    Private Sub mnuReproducibles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.pnlOtherMasters.Visible = False
        openForm("Reproducibles", Me, True)
    End Sub

    Private Sub mnuDStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.pnlOtherMasters.Visible = False
        openForm("Defect Status", Me, True)
    End Sub

    Private Sub mnuRoleMaster_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openForm("Roles", Me, True)
    End Sub
#End Region

    ''' <summary>
    ''' Controls are only ever disabled here, never re-enabled, so the result depends on their
    ''' designer Enabled state and the rights read at load.
    ''' </summary>
    Private Sub InitializeMenuItems()
        ' Without defect creation rights, the defect log and status change menus are disabled,
        ' along with main toolbar buttons 0 and 1 by index.
        If acDNew = "None" Then
            mnuDefectlog.Enabled = False
            mnuStatusChange.Enabled = False
            tlbMain.Buttons(0).Enabled = False
            tlbMain.Buttons(1).Enabled = False

        End If

        If acMProjs = "None" Then
            mnuProject.Enabled = False
            tlbProjects.Enabled = False
        End If

        If acMMods = "None" Then
            mnuModule.Enabled = False
            tlbModules.Enabled = False
        End If

        If acMProgs = "None" Then
            mnuProgram.Enabled = False
            tlbPrograms.Enabled = False
        End If

        If acMCust = "None" Then
            mnuCustomer.Enabled = False
            tlbCustomers.Enabled = False
        End If

        If acMCont = "None" Then
            mnuContacts.Enabled = False
            tlbContacts.Enabled = False
        End If

        If acMUsers = "None" Then
            mnuUsermanagement.Enabled = False
            tlbUsers.Enabled = False
        End If

        If acMRoles = "None" Then
            mnuRoleMaster.Enabled = False
            tlbRoleMaster.Enabled = False
        End If

        If acMDTs = "None" Then
            mnuDTypes.Enabled = False

            ' Panel buttons are found by their Text, and only the first match is disabled.
            For Each ctrl As Control In Me.pnlOtherMasters.Controls
                If ctrl.Text = "Defect Types" Then
                    ctrl.Enabled = False
                    Exit For
                End If
            Next

        End If

        If acMReps = "None" Then
            mnuReproducibles.Enabled = False
            For Each ctrl As Control In Me.pnlOtherMasters.Controls
                If ctrl.Text = "Reproducibles" Then
                    ctrl.Enabled = False
                    Exit For
                End If
            Next
        End If

        If acMPrios = "None" Then
            mnuPriorities.Enabled = False
            For Each ctrl As Control In Me.pnlOtherMasters.Controls
                If ctrl.Text = "Priorities" Then
                    ctrl.Enabled = False
                    Exit For
                End If
            Next
        End If

        If acMSevs = "None" Then
            mnuSeverities.Enabled = False
            For Each ctrl As Control In Me.pnlOtherMasters.Controls
                If ctrl.Text = "Severities" Then
                    ctrl.Enabled = False
                    Exit For
                End If
            Next
        End If

        If acMDSs = "None" Then
            mnuDStatus.Enabled = False
            For Each ctrl As Control In Me.pnlOtherMasters.Controls
                If ctrl.Text = "Defect Status Types" Then
                    ctrl.Enabled = False
                    Exit For
                End If
            Next
        End If

        ' The Other Masters menu and toolbar button are disabled only when all five of their
        ' rights are "None". With only acMDSs granted, they stay enabled while the other four
        ' panel buttons are disabled.
        If acMSevs = "None" And acMReps = "None" And acMPrios = "None" _
        And acMDTs = "None" And acMDSs = "None" Then
            mnuOtherMasters.Enabled = False
            tlbOthers.Enabled = False
        End If

        If acRDL = "None" Then
            mnuDocument.Enabled = False
            ' Main toolbar button 4 is tied by index to the defect list report.
            tlbMain.Buttons(4).Enabled = False
        End If

        If acRDA = "None" Then
            ' Analysis is disabled only in the menu; no toolbar button is touched for it here.
            mnuAnalysis.Enabled = False
        End If

        If acOPrefs = "None" Then
            mnuPreferences.Enabled = False
            ' Buttons 5 and 6 match the Preferences and System Parameters entries by index, so
            ' both depend on the toolbar's button order.
            tlbMain.Buttons(5).Enabled = False
        End If

        If acOSPs = "None" Then
            mnuSysParams.Enabled = False
            tlbMain.Buttons(6).Enabled = False
        End If

        If acHR = "None" Then
            ' The acHR right alone controls whether mnuLicense is enabled.
            mnuLicense.Enabled = False
        End If

    End Sub

#End Region

End Class
