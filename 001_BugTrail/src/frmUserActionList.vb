' Shows the current user's open action items and information items in two read-only grids, and
' lets the user open the status change or defect detail screen for a row or delete information
' items. GetActionDGData and GetInfoDGData each query the shared connection, copy the rows into a
' new table of display text, and pass it to a style routine that also records the row count the
' handlers check. Context menus, double-clicks, Enter and buttons all route into the same click
' handlers, which pass the chosen defect id through shared globals before opening another form. A
' mouse press off a cell sets a per-grid flag that makes the next handler call do nothing. Both
' grids load on Load and reload whenever the form is activated after being deactivated.
Option Strict Off
Option Explicit On 
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Globalization


''' <summary>
''' Depends on shared module state (p_frmMain, sConnection, p_UserName, p_modUserId, p_ActionItem,
''' p_InfoItem, blnFromActionList) rather than on constructor arguments.
''' </summary>
Public Class frmUserActionList
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    ''' <summary>
    ''' These menu items are only created here; their text, menu placement and Click handlers are
    ''' set in InitializeMe, so they do nothing until Load has run.
    ''' </summary>
    Dim mnIStatusChange As New System.Windows.Forms.MenuItem
    Dim mnINewDefect As New System.Windows.Forms.MenuItem
    Dim mnIDelete As New System.Windows.Forms.MenuItem
    Dim mniStatusChangeInfo As New System.Windows.Forms.MenuItem
    Dim mnINewDefectInfo As New System.Windows.Forms.MenuItem
    Dim mnIDeleteInfo As New System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Row counts written by setDGActionStyles and setDGInfoStyles on every reload. Zero tells the
    ''' handlers there is no row to act on, and the delete loops use the info count as the number of
    ''' rows to visit.
    ''' </summary>
    Dim intActionItemCount As Integer
    Dim intInfoItemCount As Integer
    ''' <summary>
    ''' Set on Deactivate so the next Activated reloads both grids, picking up changes made while
    ''' another form had focus.
    ''' </summary>
    Dim blnDeactivated As Boolean
    ''' <summary>
    ''' These flags are set by MouseDown when the press lands outside a data cell (header, row
    ''' header, empty area). The next handler call clears the flag and returns without acting, so a
    ''' double-click or context menu off a cell does nothing. A flag stays set until some handler
    ''' consumes it; the Enter keys and the buttons clear it first.
    ''' </summary>
    Dim blnInfoOffCell As Boolean
    Dim blnActionOffCell As Boolean

    Private Sub frmUserActionList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PositionForm(Me, p_frmMain)
        ' The help file is looked up beside the executable, in the application's startup folder.
        UALHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"
        setGBToForm(Me, gbUserActionList)

        ' Runs last, after the form is placed. InitializeMe must run only once, because each call
        ' adds the menu items and their handlers again.
        InitializeMe()

    End Sub

    Private Sub frmUserActionList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If blnDeactivated Then ' active after empty gb
            blnDeactivated = False
            ' Both grids reload because status changes or deletions made in other forms may have
            ' changed what belongs in each list. Toolbar buttons 9 and 10 are disabled again, as
            ' they are on load.
            GetActionDGData()
            GetInfoDGData()
            p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
            p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
        End If
        ' The status bar caption is updated on every activation, including when no reload happens.
        p_frmMain.StatusBar1.Panels.Item(0).Text = Me.Text
    End Sub

    Private Sub frmUserActionList_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        blnDeactivated = True
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        ' The shared reference is cleared after Close so that it no longer points at the closed
        ' form.
        p_frmUserActionList = Nothing
    End Sub

    Private Sub blnActionSC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles blnActionSC.Click
        ' Each button clears its grid's off-cell flag before delegating. Otherwise a flag left
        ' over from a header click would make the button press silently do nothing.
        blnActionOffCell = False
        mnIStatusChange_Click(sender, e)
    End Sub

    Private Sub btnActionDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActionDL.Click
        blnActionOffCell = False
        mnINewDefect_Click(sender, e)
    End Sub

    Private Sub btnInfoSC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfoSC.Click
        blnInfoOffCell = False
        mnIStatusChangeInfo_Click(sender, e)
    End Sub

    Private Sub btnInfoDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfoDL.Click
        blnInfoOffCell = False
        mnINewDefectInfo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Deletes the current user's notification rows in tblBugNotify for every selected info row.
    ''' Each row's Serial No, held in the hidden column 0, is used as Sno. Checks run in this order:
    ''' connection validity, then confirmation, then an empty list.
    ''' </summary>
    Private Sub btnDelSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelSelected.Click
        If sConnection.CheckUserLog = True Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If

        If MessageBox.Show("All the selected info items will be deleted, Are you sure?", p_Message, MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If

        If intInfoItemCount = 0 Then
            MessageBox.Show("No items available to delete", p_Message)
            btnDelSelected.Focus()
            Exit Sub
        End If

        Dim inti As Integer 'Loop Counter
        Dim sDeleteStmt As String
        Dim strSNoInfo As String
        Dim blnAnItemDeleted As Boolean = False
        ' Every row index from 0 to count-1 is tested with IsSelected. For example, with 4 rows of
        ' which rows 1 and 3 are selected, two delete statements run.
        For inti = 0 To intInfoItemCount - 1
            If dgInfoItems.IsSelected(inti) Then
                strSNoInfo = dgInfoItems.Item(inti, 0).ToString
                ' A row with an empty serial cell is skipped, and it does not count toward the
                ' "deleted" message.
                If strSNoInfo <> "" Then
                    ' Single quotes in the user name are doubled so the string literal stays well
                    ' formed. The serial goes in unquoted, as a number.
                    sDeleteStmt = "Delete from tblBugNotify where UserName = '" & Replace(p_UserName, "'", "''") & "' And Sno = " & strSNoInfo
                    sConnection.excuteCommand(sDeleteStmt)
                    If blnAnItemDeleted = False Then
                        blnAnItemDeleted = True
                    End If
                End If
            End If
        Next
        ' The old style is dropped before the reload; GetInfoDGData rebuilds styles and data
        ' through setDGInfoStyles.
        dgInfoItems.TableStyles.Clear()
        GetInfoDGData()
        ' The grid has already been reloaded by this point, so pressing the button with nothing
        ' selected refreshes the list and then asks the user to select items.
        If blnAnItemDeleted = True Then
            MessageBox.Show("Selected information items deleted", p_Message)
        Else
            MessageBox.Show("Select the items to be deleted first", p_Message)
        End If
        btnDelAll.Focus()

    End Sub

    ''' <summary>
    ''' Works like btnDelSelected but ignores the selection and deletes every listed row. Here the
    ''' confirmation is asked before the connection check.
    ''' </summary>
    Private Sub btnDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAll.Click
        If MessageBox.Show("All the info items will be deleted, Are you sure?", p_Message, MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If

        If sConnection.CheckUserLog = True Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If

        If intInfoItemCount = 0 Then
            MessageBox.Show("No items available to delete", p_Message)
            btnDelAll.Focus()
            Exit Sub
        End If

        Dim inti As Integer 'Loop Counter
        Dim strSNoInfo As String
        Dim sDeleteStmt As String
        ' Visits each of the intInfoItemCount rows as loaded by the last reload.
        For inti = 0 To intInfoItemCount - 1
            strSNoInfo = dgInfoItems.Item(inti, 0).ToString
            If strSNoInfo <> "" Then
                sDeleteStmt = "Delete from tblBugNotify where UserName = '" & Replace(p_UserName, "'", "''") & "' And Sno = " & strSNoInfo
                sConnection.excuteCommand(sDeleteStmt)
            End If
        Next
        GetInfoDGData()


        ' Shown once the loop ends, even if some rows were skipped because their serial cell was
        ' empty.
        MessageBox.Show("All information items deleted", p_Message)
        btnDelAll.Focus()
    End Sub

    ''' <summary>
    ''' Opens the Change Status screen for the current action row. Its Defect Id (column 2) goes
    ''' into p_ActionItem, and p_InfoItem is emptied so only one source is set.
    ''' </summary>
    Private Sub mnIStatusChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myAPLocal As String
        ' Consumes a pending off-cell press, so a double-click or menu raised from a header does
        ' nothing. The flag is reset so the next call acts normally.
        If blnActionOffCell = True Then
            blnActionOffCell = False
            Exit Sub
        End If

        ' With no rows there is no current row to read, so nothing opens.
        If intActionItemCount = 0 Then
            Exit Sub
        End If

        myAPLocal = ""

        ' CurrentRowIndex is -1 when no row is current. In that case an empty defect id is passed
        ' on.
        If dgActionItems.CurrentRowIndex >= 0 Then
            myAPLocal = dgActionItems.Item(dgActionItems.CurrentRowIndex, 2).ToString
        End If

        p_ActionItem = myAPLocal
        p_InfoItem = ""
        blnFromActionList = True
        openForm("Change Status", p_frmMain, False)
    End Sub

    ''' <summary>
    ''' Same hand-off as the status change handler, but opens the defect detail screen ("Defectlog")
    ''' for the current action row.
    ''' </summary>
    Private Sub mnINewDefect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myAPLocal As String
        If blnActionOffCell = True Then
            blnActionOffCell = False
            Exit Sub
        End If

        If intActionItemCount = 0 Then
            Exit Sub
        End If

        myAPLocal = ""

        If dgActionItems.CurrentRowIndex >= 0 Then
            myAPLocal = dgActionItems.Item(dgActionItems.CurrentRowIndex, 2).ToString
        End If

        p_ActionItem = myAPLocal
        p_InfoItem = ""
        blnFromActionList = True
        openForm("Defectlog", p_frmMain, False)

    End Sub


    ''' <summary>
    ''' Action items are never deleted from this form. If the current row is selected, the user is
    ''' told to use the status change screen, and focus moves to that button. Nothing is shown when
    ''' the row is not selected.
    ''' </summary>
    Private Sub mnIDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If blnActionOffCell = True Then
            blnActionOffCell = False
            Exit Sub
        End If

        If intActionItemCount = 0 Then
            Exit Sub
        End If

        If dgActionItems.IsSelected(dgActionItems.CurrentRowIndex) Then
            MessageBox.Show("To delete an action item, visit the change status screen and assign the defect to (None)", p_Message)
            blnActionSC.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Info-grid counterpart of mnIStatusChange_Click: the Defect Id goes into p_InfoItem and
    ''' p_ActionItem is cleared. The off-cell flag is consumed before the empty-list check, so even
    ''' an empty grid resets it.
    ''' </summary>
    Private Sub mnIStatusChangeInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myAPLocal As String
        If blnInfoOffCell = True Then
            blnInfoOffCell = False
            Exit Sub
        End If

        myAPLocal = ""

        If intInfoItemCount = 0 Then
            Exit Sub
        End If

        If dgInfoItems.CurrentRowIndex >= 0 Then
            myAPLocal = dgInfoItems.Item(dgInfoItems.CurrentRowIndex, 2).ToString
        End If

        p_InfoItem = myAPLocal
        p_ActionItem = ""
        blnFromActionList = True
        openForm("Change Status", p_frmMain, False)
    End Sub

    ''' <summary>
    ''' Opens the defect detail screen for the current info row, with the same flag and count checks
    ''' as the status change handler.
    ''' </summary>
    Private Sub mnINewDefectInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myAPLocal As String
        If blnInfoOffCell = True Then
            blnInfoOffCell = False
            Exit Sub
        End If

        myAPLocal = ""

        If intInfoItemCount = 0 Then
            Exit Sub
        End If

        If dgInfoItems.CurrentRowIndex >= 0 Then
            myAPLocal = dgInfoItems.Item(dgInfoItems.CurrentRowIndex, 2).ToString
        End If

        p_InfoItem = myAPLocal
        p_ActionItem = ""
        blnFromActionList = True
        openForm("Defectlog", p_frmMain, False)

    End Sub

    ''' <summary>
    ''' Deletes only the current info row, and only when that row is also selected. The user's
    ''' notification row is removed by serial, then the grid is reloaded after the message.
    ''' </summary>
    Private Sub mnIDeleteInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If blnInfoOffCell = True Then
            blnInfoOffCell = False
            Exit Sub
        End If

        Dim sDeleteStmt As String

        If intInfoItemCount = 0 Then
            Exit Sub
        End If

        If dgInfoItems.IsSelected(dgInfoItems.CurrentRowIndex) Then
            Dim myAP As String
            myAP = dgInfoItems.Item(dgInfoItems.CurrentRowIndex, 0).ToString
            If myAP <> "" Then
                sDeleteStmt = "Delete from tblBugNotify where UserName = '" & Replace(p_UserName, "'", "''") & "' And Sno = " & myAP
                sConnection.excuteCommand(sDeleteStmt)
            End If
            ' The confirmation appears even when the serial cell was empty and no statement ran.
            MessageBox.Show("Selected information item deleted", p_Message)
            GetInfoDGData()
            btnDelSelected.Focus()
        Else
            MessageBox.Show("Select an item row to delete", p_Message)
            btnDelSelected.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Grids are loaded first so the row counts are set before any menu can fire. Handlers are
    ''' attached with AddHandler because these menu items are built in code, not declared
    ''' WithEvents. Both grids' menus use the same three captions.
    ''' </summary>
    Private Sub InitializeMe()
        GetActionDGData()
        GetInfoDGData()
        p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
        p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
        mnIStatusChange.Text = "Status Change"
        mnINewDefect.Text = "Defect Details"
        mnIDelete.Text = "Delete"
        mniStatusChangeInfo.Text = "Status Change"
        mnINewDefectInfo.Text = "Defect Details"
        mnIDeleteInfo.Text = "Delete"
        dgActionItems.ContextMenu = cntmUserActionList
        dgInfoItems.ContextMenu = cntmUserInfoList
        cntmUserActionList.MenuItems.Add(mnIStatusChange)
        cntmUserActionList.MenuItems.Add(mnINewDefect)
        cntmUserActionList.MenuItems.Add(mnIDelete)
        cntmUserInfoList.MenuItems.Add(mniStatusChangeInfo)
        cntmUserInfoList.MenuItems.Add(mnINewDefectInfo)
        cntmUserInfoList.MenuItems.Add(mnIDeleteInfo)
        AddHandler mnIStatusChange.Click, AddressOf mnIStatusChange_Click
        AddHandler mnINewDefect.Click, AddressOf mnINewDefect_Click
        AddHandler mnIDelete.Click, AddressOf mnIDelete_Click
        AddHandler mniStatusChangeInfo.Click, AddressOf mnIStatusChangeInfo_Click
        AddHandler mnINewDefectInfo.Click, AddressOf mnINewDefectInfo_Click
        AddHandler mnIDeleteInfo.Click, AddressOf mnIDeleteInfo_Click
    End Sub

    ''' <summary>
    ''' Loads ActionItems rows assigned to p_modUserId with MyStatus 'N', keeping only rows whose
    ''' sno is the largest sno for its defect. For example, if a defect has snos 10, 15 and 22, only
    ''' 22 can appear, and only if that row is assigned to this user and still marked 'N'.
    ''' </summary>
    Private Sub GetActionDGData()

        Dim strModuserid As String
        Dim sSQL As String

        strModuserid = p_modUserId.ToString

        sSQL = "Select Sno As 'Serial No', HistoryDate as 'Date', DefectId as 'Defect Id', DStatus as 'Defect Status', Userid as 'User', Remarks from ActionItems where AssignedTo = " & strModuserid & " And MyStatus = 'N' And sno in (Select max(sno) from ActionItems group by defectid)"

        Dim dtTmpDT As New DataTable
        Dim DHelperDT As New DataTable

        dtTmpDT = sConnection.getTable(sSQL)
        ' The helper table is always replaced by a new one named "DH". setDGActionStyles uses that
        ' name as the table style's MappingName.
        If Not DHelperDT Is Nothing Then
            DHelperDT = Nothing
            DHelperDT = New DataTable("DH")

        End If

        ' As for the information items: with no rows the table gets no columns either, since Mono's
        ' read-only DataGrid fails entering an empty grid that has columns.
        If Not dtTmpDT Is Nothing AndAlso dtTmpDT.Rows.Count > 0 Then

            ' Columns are added by caption with no type given, so each one is a string column. The
            ' aliases in the query become the grid headers.
            Dim intj As Integer = 0
            While intj <= dtTmpDT.Columns.Count - 1
                DHelperDT.Columns.Add(dtTmpDT.Columns.Item(intj).Caption)
                intj = intj + 1
            End While

            Dim intk As Integer
            intk = 0
            Dim objMyRowLocal As DataRow
            While (intk <= dtTmpDT.Rows.Count - 1)
                If dtTmpDT.Rows.Count = 0 Then
                    Exit While
                End If
                objMyRowLocal = DHelperDT.NewRow()
                intj = 0
                While intj <= dtTmpDT.Columns.Count - 1
                    ' Column 1 (Date) is shown as a two-digit day, abbreviated month name and
                    ' four-digit year. If Convert.ToDateTime rejects the text, the raw string goes
                    ' to GiveMyDateTime instead. A database null gives an empty string from
                    ' ToString, so the cell is left blank.
                    If intj = 1 Then
                        If Not dtTmpDT.Rows.Item(intk).Item(intj) Is Nothing Then
                            If dtTmpDT.Rows.Item(intk).Item(intj).ToString <> "" Then
                                Try
                                    objMyRowLocal.Item(intj) = Format(Convert.ToDateTime(dtTmpDT.Rows.Item(intk).Item(intj).ToString()), "dd-MMM-yyyy")
                                Catch objException As Exception
                                    objMyRowLocal.Item(intj) = GiveMyDateTime(dtTmpDT.Rows.Item(intk).Item(intj).ToString())
                                End Try
                            End If
                        End If
                    Else
                        ' Column 3 holds a status id, which is replaced by its DefectStatus text
                        ' with one query per row. If no status matches, the cell stays empty.
                        If intj = 3 Then
                            Dim strTmpSQL As String
                            Dim objView As DataView
                            strTmpSQL = dtTmpDT.Rows.Item(intk).Item(intj).ToString()
                            strTmpSQL = "Select DefectStatus from tblDStatus where DStatusId = " & strTmpSQL
                            objView = sConnection.getView(strTmpSQL)
                            If Not objView Is Nothing Then
                                If objView.Count <> 0 Then
                                    objMyRowLocal.Item(intj) = objView.Item(0).Item("DefectStatus").ToString
                                End If
                            End If
                            strTmpSQL = ""
                            objView = Nothing

                        ElseIf intj = 4 Then
                            Dim strTmpSQL As String
                            Dim objView As DataView
                            strTmpSQL = dtTmpDT.Rows.Item(intk).Item(intj).ToString()
                            strTmpSQL = "Select UserName from tblUserMaster where UserId = '" & Replace(strTmpSQL, "'", "''") & "'"
                            objView = sConnection.getView(strTmpSQL)
                            If Not objView Is Nothing Then
                                If objView.Count <> 0 Then
                                    objMyRowLocal.Item(intj) = objView.Item(0).Item("UserName").ToString
                                Else
                                    objMyRowLocal.Item(intj) = ""
                                End If
                            End If
                            strTmpSQL = ""
                            objView = Nothing

                        Else
                            ' All other columns (Serial No, Defect Id, Remarks) are copied as they
                            ' are and stored as text.
                            objMyRowLocal.Item(intj) = dtTmpDT.Rows.Item(intk).Item(intj)
                        End If
                    End If
                    intj = intj + 1
                End While
                DHelperDT.Rows.Add(objMyRowLocal)
                intk = intk + 1
            End While
        End If

        ' DHelperDT was just created, so this branch always runs. An empty result therefore still
        ' resets the grid and sets intActionItemCount to 0.
        If Not DHelperDT Is Nothing Then
            setDGActionStyles(DHelperDT)
        End If

    End Sub

    ''' <summary>
    ''' Loads tbldefectHistory rows whose sno appears in tblBugNotify for the current user name.
    ''' These are the information items, transformed the same way as in GetActionDGData.
    ''' </summary>
    Private Sub GetInfoDGData()

        Dim strModuserid As String
        Dim sSQL As String

        strModuserid = p_modUserId.ToString

        sSQL = "Select Sno as 'Serial No', HistoryDate as 'Date', DefectId as 'Defect Id', DStatus as 'Defect Status', UserId as 'User', Remarks from tbldefectHistory where sno in (Select sno from tblBugNotify where userName = '" & Replace(p_UserName, "'", "''") & "')"

        Dim dtTmpDT As New DataTable
        Dim InfoDHelperDT As New DataTable

        dtTmpDT = sConnection.getTable(sSQL)
        If Not InfoDHelperDT Is Nothing Then
            InfoDHelperDT = Nothing
            InfoDHelperDT = New DataTable("DH")
        End If

        ' Columns are created only when rows exist, for the same reason given in GetActionDGData.
        If dtTmpDT.Rows.Count > 0 Then

            Dim objMyRowLocal As DataRow
            Dim intj As Integer = 0
            While intj <= dtTmpDT.Columns.Count - 1
                InfoDHelperDT.Columns.Add(dtTmpDT.Columns.Item(intj).Caption)
                intj = intj + 1
            End While

            Dim MyCi As New System.Globalization.CultureInfo("en-US")
            Dim intk As Integer
            intk = 0
            While (intk <= dtTmpDT.Rows.Count - 1)
                If dtTmpDT.Rows.Count = 0 Then
                    Exit While
                End If
                objMyRowLocal = InfoDHelperDT.NewRow()
                intj = 0
                While intj <= dtTmpDT.Columns.Count - 1
                    ' Same per-column conversion as the action list: date formatting, status id to
                    ' text, and user id to name.
                    If intj = 1 Then
                        If Not dtTmpDT.Rows.Item(intk).Item(intj) Is Nothing Then
                            If dtTmpDT.Rows.Item(intk).Item(intj).ToString <> "" Then
                                Try
                                    objMyRowLocal.Item(intj) = Format(Convert.ToDateTime(dtTmpDT.Rows.Item(intk).Item(intj).ToString()), "dd-MMM-yyyy")

                                Catch objException As Exception
                                    objMyRowLocal.Item(intj) = GiveMyDateTime(dtTmpDT.Rows.Item(intk).Item(intj).ToString())

                                End Try
                            End If
                        End If
                    Else
                        If intj = 3 Then
                            Dim strTmpSQL As String
                            Dim objView As DataView
                            strTmpSQL = dtTmpDT.Rows.Item(intk).Item(intj).ToString()
                            strTmpSQL = "Select DefectStatus from tblDStatus where DStatusId = " & strTmpSQL
                            objView = sConnection.getView(strTmpSQL)
                            If Not objView Is Nothing Then
                                If objView.Count <> 0 Then
                                    objMyRowLocal.Item(intj) = objView.Item(0).Item("DefectStatus").ToString
                                End If
                            End If
                            strTmpSQL = ""
                            objView = Nothing

                        ElseIf intj = 4 Then
                            Dim strTmpSQL As String
                            Dim objView As DataView
                            strTmpSQL = dtTmpDT.Rows.Item(intk).Item(intj).ToString()
                            strTmpSQL = "Select UserName from tblUserMaster where UserId = '" & Replace(strTmpSQL, "'", "''") & "'"
                            objView = sConnection.getView(strTmpSQL)
                            If Not objView Is Nothing Then
                                If objView.Count <> 0 Then
                                    objMyRowLocal.Item(intj) = objView.Item(0).Item("UserName").ToString
                                Else
                                    objMyRowLocal.Item(intj) = ""
                                End If
                            End If
                            strTmpSQL = ""
                            objView = Nothing

                        Else
                            objMyRowLocal.Item(intj) = dtTmpDT.Rows.Item(intk).Item(intj)
                        End If
                    End If
                    intj = intj + 1
                End While
                InfoDHelperDT.Rows.Add(objMyRowLocal)
                intk = intk + 1
            End While

        End If

        ' Always true here too, so an empty result still clears the grid and sets intInfoItemCount
        ' to 0.
        If Not InfoDHelperDT Is Nothing Then
            setDGInfoStyles(InfoDHelperDT)

        End If


    End Sub

    ''' <summary>
    ''' Builds one DataGridNoActiveCellColumn per column, using the column name for both header and
    ''' mapping. Column 0 (Serial No) gets zero width, so it is hidden but still readable through
    ''' Item(row, 0) by the handlers.
    ''' </summary>
    Private Sub setDGActionStyles(ByVal dt As DataTable)
        Dim ts As New DataGridTableStyle
        ts.MappingName = dt.TableName
        Dim colCount As Integer = dt.Columns.Count
        ' Recorded before binding, so the count always matches the table the grid is about to
        ' show.
        intActionItemCount = dt.Rows.Count

        Dim dcsHelper As DataGridNoActiveCellColumn
        Dim i As Integer = 0
        While i < colCount
            dcsHelper = New DataGridNoActiveCellColumn
            dcsHelper.HeaderText = dt.Columns(i).ColumnName
            dcsHelper.MappingName = dt.Columns(i).ColumnName
            If i = 0 Then
                dcsHelper.Width = 0
            End If
            ts.GridColumnStyles.Add(dcsHelper)
            i = i + 1
        End While
        ' The previous style is removed first, because the new one maps to the same table name
        ' "DH".
        dgActionItems.TableStyles.Clear()
        dgActionItems.TableStyles.Add(ts)
        dgActionItems.DataSource = dt
        Dim j As Integer = 0
        ' Final widths: column 0 is hidden, column 5 (Remarks) is 332, and the rest are 100. With
        ' an empty result there are no columns and this loop does not run.
        While j <= colCount - 1
            If j = 0 Then
                dgActionItems.TableStyles.Item(0).GridColumnStyles.Item(j).Width = 0
            ElseIf j = 5 Then
                dgActionItems.TableStyles.Item(0).GridColumnStyles.Item(j).Width = 332
            Else
                dgActionItems.TableStyles.Item(0).GridColumnStyles.Item(j).Width = 100
            End If

            j = j + 1
        End While
    End Sub

    ''' <summary>
    ''' Info-grid copy of setDGActionStyles: it sets intInfoItemCount and applies the same hidden
    ''' serial column and widths.
    ''' </summary>
    Private Sub setDGInfoStyles(ByVal dt As DataTable)
        Dim ts As New DataGridTableStyle
        ts.MappingName = dt.TableName
        Dim colCount As Integer = dt.Columns.Count
        intInfoItemCount = dt.Rows.Count
        Dim dcsHelper As DataGridNoActiveCellColumn
        Dim i As Integer = 0
        While i < colCount
            dcsHelper = New DataGridNoActiveCellColumn
            dcsHelper.HeaderText = dt.Columns(i).ColumnName
            dcsHelper.MappingName = dt.Columns(i).ColumnName
            If i = 0 Then
                dcsHelper.Width = 0
            End If
            ts.GridColumnStyles.Add(dcsHelper)
            i = i + 1
        End While
        dgInfoItems.TableStyles.Clear()
        dgInfoItems.TableStyles.Add(ts)
        dgInfoItems.DataSource = dt
        Dim j As Integer = 0
        While j <= colCount - 1
            If j = 0 Then
                dgInfoItems.TableStyles.Item(0).GridColumnStyles.Item(j).Width = 0
            ElseIf j = 5 Then
                dgInfoItems.TableStyles.Item(0).GridColumnStyles.Item(j).Width = 332
            Else
                dgInfoItems.TableStyles.Item(0).GridColumnStyles.Item(j).Width = 100
            End If

            j = j + 1
        End While
    End Sub

    Private Sub dgActionItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgActionItems.DoubleClick
        ' A double-click goes through the off-cell check, so double-clicking a header or empty
        ' area does nothing.
        mnIStatusChange_Click(sender, e)
    End Sub


    Private Sub dgInfoItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgInfoItems.DoubleClick
        mnIStatusChangeInfo_Click(sender, e)

    End Sub


    Private Sub dgInfoItems_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgInfoItems.MouseDown
        ' HitTest at the press position. Any area other than a data cell sets the flag, and a
        ' press on a cell clears it.
        Dim myhti As DataGrid.HitTestInfo = dgInfoItems.HitTest(e.X, e.Y)
        If myhti.Type <> DataGrid.HitTestType.Cell Then
            blnInfoOffCell = True
        Else
            blnInfoOffCell = False
        End If
    End Sub

    Private Sub dgActionItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgActionItems.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts on the current row. A pending off-cell flag from the last mouse press
            ' is cleared first.
            blnActionOffCell = False
            ' Enter on the action grid opens Change Status for the current row, just as a
            ' double-click does.
            mnIStatusChange_Click(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub dgInfoItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgInfoItems.KeyDown
        If e.KeyCode = Keys.Enter Then
            blnInfoOffCell = False
            mnIStatusChangeInfo_Click(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub dgActionItems_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgActionItems.MouseDown
        Dim myhti As DataGrid.HitTestInfo = dgActionItems.HitTest(e.X, e.Y)
        If myhti.Type <> DataGrid.HitTestType.Cell Then
            blnActionOffCell = True
        Else
            blnActionOffCell = False
        End If
    End Sub

    ''' <summary>
    ''' Returning False turns off form-level mnemonic handling, so underlined-letter shortcuts do
    ''' not activate controls. The only character shortcut left is the one in ProcessDialogChar.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        Return False
    End Function

    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
        ' The comparison is made in lower case, so both "c" and "C" close the form. Returning True
        ' marks the character as handled.
        If charCode.ToString.ToLower = "c" Then
            ' click the Close button
            btnClose_Click(Me, EventArgs.Empty)
            Return True
        End If
        Return False
    End Function

End Class
