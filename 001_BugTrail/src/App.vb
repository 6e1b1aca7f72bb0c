' Opens, sizes and tracks the application's child windows inside the main form, keeps the main
' form's toolbars in step with them, and supplies a grid column that selects whole rows instead of
' editing cells. openForm is the entry point. It checks the user's access level for the named
' screen, reuses or builds the single instance held in a shared p_ variable, and makes most
' screens children of the main form. It also decides whether the left toolbox is shown.
' makeTlbVisible, fitBesideToolBox and setGBToForm size a child beside that toolbox and centre its
' group boxes, while pushButton and ActivateButton keep one toolbox button pressed through the
' shared p_tlbPushed.
Imports Microsoft.Win32
Imports System.Management

''' <summary>
''' Turns a cell click into row selection: the clicked row is selected and the row chosen before is
''' unselected, and since the base Edit is never called, no editing control is placed in the cell.
''' </summary>
Public Class DataGridNoActiveCellColumn
    Inherits DataGridTextBoxColumn
    ''' <summary>
    ''' Row chosen by the last Edit; it starts at 0, so the first call unselects row 0 before
    ''' selecting the clicked row.
    ''' </summary>
    Private SelectedRow As Integer
    ''' <summary>
    ''' The rows the selection was made in. Mono's DataGrid keeps its selected row numbers when it
    ''' gets a new DataSource (Windows drops them), and its next click throws if there are fewer rows
    ''' now. The forms clear the table styles first, so the selection is dropped then.
    ''' </summary>
    Private SelectedIn As CurrencyManager


    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        ' The old row is unselected only while it lies from 0 to Count of the current list; with 5
        ' rows, a stored row 5 is still unselected but a stored row 7 is skipped.
        If SelectedRow > -1 AndAlso SelectedRow < source.List.Count + 1 Then
            Me.DataGridTableStyle.DataGrid.UnSelect(SelectedRow)
        End If
        SelectedRow = rowNum
        Me.DataGridTableStyle.DataGrid.Select(SelectedRow)
        ' The table-style handler is attached only on the first Edit, while SelectedIn is still
        ' Nothing, so later clicks do not add it again.
        If SelectedIn Is Nothing Then AddHandler Me.DataGridTableStyle.DataGrid.TableStyles.CollectionChanged, AddressOf DropSelection
        SelectedIn = source
    End Sub

    ''' <summary>
    ''' Once this column's table style is gone from the grid, the old rows are refreshed, which makes
    ''' the grid unselect all of them while they still exist.
    ''' </summary>
    Private Sub DropSelection(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Runs on every change to the grid's table styles but acts only once this column's own
        ' style has been removed, then detaches itself before refreshing.
        If Not CType(sender, GridTableStylesCollection).Contains(Me.DataGridTableStyle) Then
            RemoveHandler CType(sender, GridTableStylesCollection).CollectionChanged, AddressOf DropSelection
            SelectedIn.Refresh()
        End If
    End Sub
End Class


Public Class HandleForms

    ''' <summary>
    ''' Each case returns early when its AccessControl level is "None", but by then buttons 9 and 10
    ''' are already enabled and the panel may be hidden. A name that matches no case opens nothing,
    ''' and the bToolBar argument is not read. Any exception is shown in a message box with
    ''' p_Message as caption rather than passed on.
    ''' </summary>
    Public Shared Sub openForm(ByVal frmName As String, ByVal parent As frmMain, ByVal bToolBar As Boolean)
        Try
            ' Buttons 9 and 10 start enabled here; the report, chart, preferences and action-list
            ' cases disable both again after their form appears, and System Parameters disables
            ' only 10.
            p_frmMain.tlbMain.Buttons.Item(9).Enabled = True
            p_frmMain.tlbMain.Buttons.Item(10).Enabled = True

            ' The other-masters panel is left as it is only for "Other Masters" and "Defect
            ' Status"; every other name hides it.
            If frmName <> "Other Masters" And frmName <> "Defect Status" Then
                p_frmMain.pnlOtherMasters.Visible = False
            End If

            Select Case frmName
                Case "Customers"
                    If AccessControl.acMCust = "None" Then
                        Return
                    End If
                    ' Each screen keeps one instance in its p_ variable: the first call builds and
                    ' shows it, and later calls only bring it forward.
                    If p_frmCustomer Is Nothing Then
                        p_frmCustomer = New frmCustomer()
                        p_frmCustomer.MdiParent = parent
                        ' Sizing (on Load) and toolbox visibility are set before Show, so the window
                        ' first appears at its final size.
                        makeTlbVisible(True, parent, p_frmCustomer)
                        p_frmCustomer.Show()
                    Else
                        p_frmCustomer.Activate()
                    End If
                    pushButton(parent.tlbCustomers)
                    p_frmCustomer.Focus()
                Case "Defectlog"
                    If AccessControl.acDNew = "None" Then
                        Return
                    End If
                    If p_frmDefectLog Is Nothing Then
                        p_frmDefectLog = New frmDefectlog()
                        p_frmDefectLog.MdiParent = parent
                        ' Screens opened with False hide the toolbox, and no child is passed
                        ' because makeTlbVisible reads the child only when showing the toolbox.
                        makeTlbVisible(False, parent, Nothing)
                        p_frmDefectLog.Show()
                    Else
                        p_frmDefectLog.Activate()
                    End If
                    pushButton(parent.tlbDefectLog)
                    p_frmDefectLog.Focus()
                Case "Projects"
                    If AccessControl.acMProjs = "None" Then
                        Return
                    End If
                    If p_frmProject Is Nothing Then
                        p_frmProject = New frmProject()
                        p_frmProject.MdiParent = parent
                        makeTlbVisible(True, parent, p_frmProject)
                        p_frmProject.Show()
                    Else
                        p_frmProject.Activate()
                    End If
                    pushButton(parent.tlbProjects)
                    p_frmProject.Focus()
                Case "Modules"
                    If AccessControl.acMMods = "None" Then
                        Return
                    End If
                    If p_frmModule Is Nothing Then
                        p_frmModule = New frmModule()
                        p_frmModule.MdiParent = parent
                        makeTlbVisible(True, parent, p_frmModule)
                        p_frmModule.Show()
                    Else
                        p_frmModule.Activate()
                    End If
                    pushButton(parent.tlbModules)
                    p_frmModule.Focus()
                Case "Programs"
                    If AccessControl.acMProgs = "None" Then
                        Return
                    End If
                    If p_frmProgram Is Nothing Then
                        p_frmProgram = New frmProgram()
                        p_frmProgram.MdiParent = parent
                        makeTlbVisible(True, parent, p_frmProgram)
                        p_frmProgram.Show()
                    Else
                        p_frmProgram.Activate()
                    End If
                    pushButton(parent.tlbPrograms)
                    p_frmProgram.Focus()
                Case "Contacts"
                    If AccessControl.acMCont = "None" Then
                        Return
                    End If
                    If p_frmContacts Is Nothing Then
                        p_frmContacts = New frmContacts()
                        p_frmContacts.MdiParent = parent
                        makeTlbVisible(True, parent, p_frmContacts)
                        p_frmContacts.Show()
                    Else
                        p_frmContacts.Activate()
                    End If
                    pushButton(parent.tlbContacts)
                    p_frmContacts.Focus()
                Case "Users"
                    If AccessControl.acMUsers = "None" Then
                        Return
                    End If
                    If p_frmUserMaster Is Nothing Then
                        p_frmUserMaster = New frmUserMaster()
                        p_frmUserMaster.MdiParent = parent
                        makeTlbVisible(True, parent, p_frmUserMaster)
                        p_frmUserMaster.Show()
                    Else
                        p_frmUserMaster.Activate()
                    End If
                    pushButton(parent.tlbUsers)
                    p_frmUserMaster.Focus()
                Case "Defect List Report"
                    If AccessControl.acRDL = "None" Then
                        Return
                    End If
                    If p_frmDocument Is Nothing Then
                        p_frmDocument = New frmDocument()
                        p_frmDocument.MdiParent = parent
                        makeTlbVisible(False, parent, Nothing)
                        p_frmDocument.Show()
                    Else
                        p_frmDocument.Activate()
                    End If
                    p_frmDocument.Focus()
                    ' Disabling comes after Show and Focus, overriding the enabling done at the
                    ' start of openForm.
                    p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
                    p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
                Case "Preferences"
                    If AccessControl.acOPrefs = "None" Then
                        Return
                    End If
                    If p_frmPreferences Is Nothing Then
                        p_frmPreferences = New frmPreferences()
                        p_frmPreferences.MdiParent = parent
                        makeTlbVisible(True, parent, p_frmPreferences)
                        p_frmPreferences.Show()
                    Else
                        p_frmPreferences.Activate()
                    End If
                    p_frmPreferences.Focus()
                    p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
                    p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
                Case "System Parameters"
                    If AccessControl.acOSPs = "None" Then
                        Return
                    End If
                    If p_frmSystemInformation Is Nothing Then
                        p_frmSystemInformation = New frmSystemInformation()
                        p_frmSystemInformation.MdiParent = parent
                        makeTlbVisible(True, parent, p_frmSystemInformation)
                        p_frmSystemInformation.Show()
                    Else
                        p_frmSystemInformation.Activate()
                    End If
                    p_frmSystemInformation.Focus()
                    ' Only button 10 is disabled here; button 9 stays enabled from the start of
                    ' openForm.
                    p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
                Case "About"
                    If p_frmAbout Is Nothing Then
                        p_frmAbout = New frmAbout()
                        p_frmAbout.MdiParent = parent
                        Dim bTlb As Boolean
                        ' The About box keeps the toolbox as it is: the Integer 1 or 0 converts to
                        ' True or False, so makeTlbVisible shows it again or hides it.
                        If parent.tlbToolBox.Visible Then bTlb = 1 Else bTlb = 0
                        makeTlbVisible(bTlb, parent, p_frmAbout)
                        p_frmAbout.Show()
                    Else
                        p_frmAbout.Activate()
                    End If
                    p_frmAbout.Focus()
                Case "New Charts"
                    If AccessControl.acRDA = "None" Then
                        Return
                    End If
                    If p_frmNewCharts Is Nothing Then
                        p_frmNewCharts = New frmNewCharts()
                        p_frmNewCharts.MdiParent = parent
                        makeTlbVisible(False, parent, Nothing)
                        p_frmNewCharts.Show()
                    Else
                        p_frmNewCharts.Activate()
                    End If
                    p_frmNewCharts.Focus()
                    p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
                    p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
                ' These four lists share one form; the access check picks the matching
                ' AccessControl field, and the chosen name is stored in p_OtherMastersOption
                ' before the form is built.
                Case "Severities", "Priorities", "Reproducibles", "Defect Types"
                    If frmName = "Severities" Then
                        If AccessControl.acMSevs = "None" Then
                            Return
                        End If
                    ElseIf frmName = "Priorities" Then
                        If AccessControl.acMPrios = "None" Then
                            Return
                        End If
                    ElseIf frmName = "Reproducibles" Then
                        If AccessControl.acMReps = "None" Then
                            Return
                        End If
                    ElseIf frmName = "Defect Types" Then
                        If AccessControl.acMDTs = "None" Then
                            Return
                        End If
                    End If
                    p_OtherMastersOption = CStr(frmName)
                    ' Unlike the other screens, any open instance is closed and a new one built
                    ' every time, so switching between the four lists always yields a fresh form.
                    If Not p_frmOtherMasters Is Nothing Then
                        p_frmOtherMasters.Close()
                        p_frmOtherMasters = Nothing
                    End If
                    p_frmOtherMasters = New frmOtherMasters()
                    p_frmOtherMasters.MdiParent = parent
                    makeTlbVisible(True, parent, p_frmOtherMasters)
                    p_frmOtherMasters.Show()
                    p_frmOtherMasters.Activate()
                    pushButton(parent.tlbOthers)
                    p_frmOtherMasters.Focus()

                ' Same form and access level as "Users", but no toolbox button is pushed.
                Case "User Master"
                    If AccessControl.acMUsers = "None" Then
                        Return
                    End If
                    If p_frmUserMaster Is Nothing Then
                        p_frmUserMaster = New frmUserMaster()
                        p_frmUserMaster.MdiParent = parent
                        makeTlbVisible(True, parent, p_frmUserMaster)
                        p_frmUserMaster.Show()
                    Else
                        p_frmUserMaster.Activate()
                    End If
                    p_frmUserMaster.Focus()

                Case "Roles"
                    If AccessControl.acMRoles = "None" Then
                        Return
                    End If
                    If p_frmRoleMaster Is Nothing Then
                        p_frmRoleMaster = New frmRoleMaster()
                        p_frmRoleMaster.MdiParent = parent
                        makeTlbVisible(True, parent, p_frmRoleMaster)
                        p_frmRoleMaster.Show()
                    Else
                        p_frmRoleMaster.Activate()
                    End If
                    p_frmRoleMaster.Focus()
                Case "Defect Status"
                    If AccessControl.acMDSs = "None" Then
                        Return
                    End If
                    If p_frmDefectStatus Is Nothing Then
                        p_frmDefectStatus = New frmDefectStatus()
                        p_frmDefectStatus.MdiParent = parent
                        makeTlbVisible(True, parent, p_frmDefectStatus)
                        p_frmDefectStatus.Show()
                    Else
                        p_frmDefectStatus.Activate()
                    End If
                    p_frmDefectStatus.Focus()
                ' Change Status is gated by the same access level as Defectlog.
                Case "Change Status"
                    If AccessControl.acDNew = "None" Then
                        Return
                    End If
                    If p_frmStatusChange Is Nothing Then
                        p_frmStatusChange = New frmStatusChange()
                        p_frmStatusChange.MdiParent = parent
                        makeTlbVisible(False, parent, Nothing)
                        p_frmStatusChange.Show()
                    Else
                        p_frmStatusChange.Activate()
                    End If
                    p_frmStatusChange.Focus()
                Case "Action List"
                    If p_frmUserActionList Is Nothing Then
                        p_frmUserActionList = New frmUserActionList()
                        p_frmUserActionList.MdiParent = parent
                        makeTlbVisible(False, parent, Nothing)
                        p_frmUserActionList.Show()
                    Else
                        p_frmUserActionList.Activate()
                    End If
                    p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
                    p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
                    p_frmUserActionList.Focus()
                ' Admin Options is shown modally, not as a child of the main form; any previous
                ' instance is disposed first so each call gets a new form, and openForm waits at
                ' ShowDialog until it closes.
                Case "Admin Options"
                    p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
                    p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
                    If Not p_frmAdminOptions Is Nothing Then
                        p_frmAdminOptions.Dispose()
                        p_frmAdminOptions = Nothing
                    End If
                    p_frmAdminOptions = New frmAdminOptions()
                    p_frmAdminOptions.ShowDialog()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & ex.Source, p_Message)
        End Try

    End Sub

    ''' <summary>
    ''' Centres the group box across the form and places it a third of the spare height down, with
    ''' integer division; a 600x450 form and a 400x300 box give Left 100 and Top 50, and a box
    ''' larger than the form gets negative offsets.
    ''' </summary>
    Public Shared Sub setGBToForm(ByVal frm As System.Windows.Forms.Form, ByVal gb As System.Windows.Forms.GroupBox)
        gb.Left = (frm.Width - gb.Width) \ 2
        gb.Top = (frm.Height - gb.Height) \ 3
    End Sub

    Private Shared Sub makeTlbVisible(ByVal bToolBar As Boolean, ByVal parent As frmMain, ByVal frmChild As System.Windows.Forms.Form)
        If bToolBar Then
            ' The toolbox fills the client height between the main toolbar and the status bar,
            ' less 4; a 600 client height with a 22 status bar and a 28 toolbar gives 546.
            parent.tlbToolBox.Height = parent.ClientSize.Height - parent.StatusBar1.Height - parent.tlbMain.Height - 4
            ' frmChild must not be Nothing when bToolBar is True, since its Name is read; the
            ' About box is only moved, while every other child is sized later by its Load event.
            If frmChild.Name <> "frmAbout" Then
                ' Fitted on Load: Mono scales a form whose font measures other than its
                ' AutoScaleBaseSize there, sizes set before Show included.
                AddHandler frmChild.Load, AddressOf fitBesideToolBox
            Else
                frmChild.Left = parent.tlbToolBox.Width - 2
            End If
            parent.tlbToolBox.Visible = True
        Else
            ' With False the child argument is never touched, which lets callers pass Nothing.
            parent.tlbToolBox.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sizes a child of p_frmMain beside the toolbox and centres its group box in it again.
    ''' </summary>
    Public Shared Sub fitBesideToolBox(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmChild As Form = CType(sender, Form)
        ' With the same numbers, an 800-wide client and a 120-wide toolbox give Width 677, Height
        ' 545 and Left 118.
        frmChild.Width = p_frmMain.ClientSize.Width - p_frmMain.tlbToolBox.Width - 3
        ' One less than the toolbox, from the client size: Mono's ToolBar, once shown, keeps
        ' the height of its buttons and ignores the Height makeTlbVisible sets.
        frmChild.Height = p_frmMain.ClientSize.Height - p_frmMain.StatusBar1.Height - p_frmMain.tlbMain.Height - 5
        frmChild.Left = p_frmMain.tlbToolBox.Width - 2
        ' Only group boxes placed directly on the form are re-centred; boxes nested inside other
        ' containers keep their positions.
        For Each ctl As Control In frmChild.Controls
            If TypeOf ctl Is GroupBox Then setGBToForm(frmChild, CType(ctl, GroupBox))
        Next
    End Sub

    ''' <summary>
    ''' Hides the toolbox when no child is active or the active child sits at Left 0, and shows it
    ''' for a child placed to its right.
    ''' </summary>
    Public Shared Sub makeTlbInVisible()
        If p_frmMain.ActiveMdiChild Is Nothing Then
            p_frmMain.tlbToolBox.Visible = False
        Else
            If p_frmMain.ActiveMdiChild.Left = 0 Then
                p_frmMain.tlbToolBox.Visible = False
            Else
                p_frmMain.tlbToolBox.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps at most one toolbox button pressed: the one recorded in p_tlbPushed is released before
    ''' btn is pressed and recorded, and passing the button already pressed leaves it pressed.
    ''' </summary>
    Public Shared Sub pushButton(ByVal btn As ToolBarButton)
        If Not p_tlbPushed Is Nothing Then
            p_tlbPushed.Pushed = False
            p_tlbPushed = Nothing
        End If
        btn.Pushed = True
        p_tlbPushed = btn
    End Sub

    ''' <summary>
    ''' Presses the toolbox button for a screen name; "Other Masters" and "Defect Status" share
    ''' tlbOthers, "Roles" maps to tlbRoleMaster, which openForm never presses, and unknown names
    ''' leave the pressed button unchanged.
    ''' </summary>
    Public Shared Sub ActivateButton(ByVal strFormName As String)
        If strFormName = "Customers" Then
            pushButton(p_frmMain.tlbCustomers)
        ElseIf strFormName = "Projects" Then
            pushButton(p_frmMain.tlbProjects)
        ElseIf strFormName = "Modules" Then
            pushButton(p_frmMain.tlbModules)
        ElseIf strFormName = "Programs" Then
            pushButton(p_frmMain.tlbPrograms)
        ElseIf strFormName = "Users" Then
            pushButton(p_frmMain.tlbUsers)
        ElseIf strFormName = "Contacts" Then
            pushButton(p_frmMain.tlbContacts)
        ElseIf strFormName = "Roles" Then
            pushButton(p_frmMain.tlbRoleMaster)
        ElseIf strFormName = "Other Masters" Then
            pushButton(p_frmMain.tlbOthers)
        ElseIf strFormName = "Defect Status" Then
            pushButton(p_frmMain.tlbOthers)
        End If
    End Sub

    ''' <summary>
    ''' Makes the form 4 pixels narrower than the client area and 6 shorter than the space between
    ''' main toolbar and status bar; Left and Top are not changed.
    ''' </summary>
    Public Shared Sub PositionForm(ByVal frmTemp As System.Windows.Forms.Form, ByVal frmParent As frmMain)
        frmTemp.Width = frmParent.ClientSize.Width - 4
        frmTemp.Height = frmParent.ClientSize.Height - frmParent.StatusBar1.Height - frmParent.tlbMain.Height - 6
    End Sub

End Class
