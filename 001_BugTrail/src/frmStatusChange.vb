''' <summary>
''' Lets the user record a new status for a defect, picked from a combo box of defect ids, together
''' with an assignee, users to notify and remarks. Selecting a defect loads its current status, the
''' users of its project and its history grid, and that history also sets strLastAssignedTo. Saving
''' first runs a chain of checks, including whether the new status may follow the current one. It
''' then inserts a history row and one notify row per checked user, updates the defect log and may
''' send mail. The form exchanges state with the rest of the program through shared globals such as
''' p_ActionItem, p_InfoItem, p_MainItem, p_DefectID and the main form's toolbar and status bar.
''' </summary>
Public Class frmStatusChange

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' False while the defect combo box is being rebound, so cmbDefectIds_SelectedIndexChanged
    ''' ignores the index changes that data binding raises.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Status order type read from tblDStatus by CheckIfValidDefectStatus and then read again by
    ''' SaveStatusChange to pick its error message.
    ''' </summary>
    Private strSortType As String
    ''' <summary>
    ''' Set by Load when it has already selected an item, so the Activated event that follows Load
    ''' skips its own selection once and then clears the flag.
    ''' </summary>
    Private blnActionDone As Boolean
    Private blnDeactivated As Boolean
    ''' <summary>
    ''' Set by MouseDown when the press is not on a grid cell, so the next double-click is ignored.
    ''' </summary>
    Private blnOffCell As Boolean
    ''' <summary>
    ''' User name from the AssignedTo of the last history row, used by SaveStatusChange to ask
    ''' before assigning the defect to someone else.
    ''' </summary>
    Private strLastAssignedTo As String

    '----------------------------------------------
    '   Form Level Events
    '---------------------------------------------
    Private Sub frmStatusChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting chkAll.Checked may raise CheckedChanged, which loads the defect list before
        ' InitializeMe loads it again.
        HandleForms.PositionForm(Me, p_frmMain)
        SCHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"
        chkAll.Checked = True
        InitializeMe()
        ' After InitializeMe cleared the selection this keeps it at -1, so no defect is
        ' preselected unless a shared item below names one.
        If cmbDefectIds.SelectedIndex <> -1 Then
            cmbDefectIds.SelectedIndex = 0
        Else
            cmbDefectIds.SelectedIndex = -1
        End If
        ' Items handed over by other forms take priority in this order: action item, then info
        ' item, then main item. Each is cleared once used so it is not applied again, and
        ' FindStringExact gives -1 when the id is not in the list, which leaves nothing selected.
        If p_ActionItem <> "" Then
            blnActionDone = True
            cmbDefectIds.SelectedIndex = cmbDefectIds.FindStringExact(p_ActionItem.ToString)
            p_ActionItem = ""
        ElseIf p_InfoItem <> "" Then
            blnActionDone = True
            cmbDefectIds.SelectedIndex = cmbDefectIds.FindStringExact(p_InfoItem.ToString)
            p_InfoItem = ""
        ElseIf Not (String.IsNullOrEmpty(p_MainItem)) Then
            blnActionDone = True
            cmbDefectIds.SelectedIndex = cmbDefectIds.FindStringExact(p_MainItem.ToString)
            p_MainItem = ""
        End If
    End Sub

    Private Sub frmStatusChange_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'Reinitialize the form to enable
        'addition/deletion from other modules
        If blnDeactivated = True Then
            blnDeactivated = False
            InitializeMe()
        End If
        p_frmMain.tlbMain.Buttons(10).Enabled = False
        If blnActionDone = False Then
            ' Falls back to the globally current defect id when no other form handed over an item.
            If p_ActionItem = "" Then
                If Not String.IsNullOrEmpty(p_DefectID) Then
                    p_ActionItem = p_DefectID
                End If
            End If
            If p_ActionItem <> "" Then
                cmbDefectIds.SelectedIndex = cmbDefectIds.FindStringExact(p_ActionItem.ToString)
                p_ActionItem = ""
            ElseIf p_InfoItem <> "" Then
                cmbDefectIds.SelectedIndex = cmbDefectIds.FindStringExact(p_InfoItem.ToString)
                p_InfoItem = ""
            End If
        Else
            ' On the first activation after Load the selection has already been made, so the flag
            ' is consumed and the status bar text is left unchanged.
            blnActionDone = False
            Exit Sub
        End If
        ' Only reached when this activation handled the selection itself, so the main form's
        ' status bar then shows this form's title.
        p_frmMain.StatusBar1.Panels(0).Text = Me.Text
    End Sub

    Private Sub frmStatusChange_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        blnDeactivated = True
    End Sub

    ''' <summary>
    ''' Reloads the defect list and status list, then empties all inputs and the grid. The defect
    ''' list follows the chkAll setting, and the user lists stay empty until a defect is selected.
    ''' </summary>
    Public Sub InitializeMe()
        GetUserProjectStatus()
        GetAllDefectIds(chkAll.Checked)
        GetDStatus()
        ClearFields()
        ' In "View" mode saving is disabled both here and on the main toolbar button at index 9.
        If acDNew = "View" Then
            btnSave.Enabled = False
            p_frmMain.tlbMain.Buttons(9).Enabled = False
        End If
        p_frmMain.tlbMain.Buttons(10).Enabled = False
    End Sub

    Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged
        ' Keeps the main toolbar button at index 9 in step with btnSave, whatever changes the
        ' button's state.
        p_frmMain.tlbMain.Buttons(9).Enabled = btnSave.Enabled
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveStatusChange()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ClearFields()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Clearing the global references after closing makes the next opening create a fresh form
        ' that does not preselect the old defect.
        Me.Close()
        p_frmStatusChange = Nothing
        p_DefectID = Nothing
    End Sub

    Private Sub btnSendNotification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendNotification.Click

    End Sub

    '-----------------------------------------------
    '--General Private Procedures
    '--------------------------------------
    Private Function GetMaxSNo() As Integer
        ' Returns one more than the highest Sno in tblDefectHistory. The same number keys both the
        ' new history row and its notify rows.
        Dim strSQL As String
        Dim currSno As Integer
        strSQL = "Select max(sno) from tblDefectHistory"
        currSno = sConnection.getScalar(strSQL)
        Return currSno + 1
    End Function

    ''' <summary>
    ''' Doubles each single quote so that a value can sit inside a quoted SQL literal, for example
    ''' O'Brien becomes O''Brien. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlEscape(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""
        Return strValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Validates the input, writes the history row, writes one notify row per checked user, updates
    ''' the defect log's status and sends mail. It then reloads the selected defect, which also
    ''' clears the inputs.
    ''' </summary>
    Public Sub SaveStatusChange()
        Dim strSql As String
        Dim iDStatus As Integer
        Dim strRemarks As String
        Dim iMaxSNo As Integer
        Dim i As Integer
        Dim resultok As String
        Dim strTempEmailIDs As String
        Dim strTempCCEmailIDs As String
        Dim strTempUserId As String
        Dim strTempUserName As String

        'Check to make sure that the button is enabled
        'to avoide accelerator key access
        If btnSave.Enabled = False Then
            Exit Sub
        End If
        ' A True result from CheckUserLog means the session is not valid, and the save stops.
        If sConnection.CheckUserLog Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If
        If cmbDefectIds.Text.Trim = "" Then
            MessageBox.Show("Select a defect id from the list", p_Message)
            cmbDefectIds.Focus()
            Exit Sub
        End If
        ' CheckFields returns True when a required field is missing, which means stop.
        If CheckFields() = True Then Exit Sub

        ' Only the "SS" and "MS" order types stop the save here. If the check fails for any other
        ' sort type, no message is shown and the save continues.
        If CheckIfValidDefectStatus() = False Then
            If strSortType = "SS" Then
                MessageBox.Show("Invalid status: The current status order is ""Sequential Single Step""." & vbCrLf & "Select the current or next status from the list", p_Message)
                cmbDStatus.Focus()
                Exit Sub
            ElseIf strSortType = "MS" Then
                MessageBox.Show("Invalid status, the status order as of now is of type -Sequential Multiple Step-" & vbCrLf & "Select the current status or any status next in the order", p_Message)
                cmbDStatus.Focus()
                Exit Sub
            End If
        End If
        ' strLastAssignedTo comes from the last history row loaded by GetDefectHistory.
        ' Confirmation is asked only when it names a user other than the current one.
        If Not String.IsNullOrEmpty(strLastAssignedTo) AndAlso strLastAssignedTo.Trim <> "" Then
            If p_UserName <> strLastAssignedTo Then
                If MessageBox.Show("The defect is already assigned to " & strLastAssignedTo & ", Do you want to continue?", p_Message, MessageBoxButtons.YesNo) = DialogResult.No Then
                    cmbUsers.Focus()
                    Exit Sub
                End If
            End If
        End If

        strRemarks = ""
        strTempUserId = ""
        ' The serial number is taken before the insert. Two saves that read the same maximum at
        ' the same time would get the same number.
        iMaxSNo = GetMaxSNo()
        strRemarks = txtRemarks.Text.Trim
        strTempEmailIDs = ""
        strTempCCEmailIDs = ""

        ' Finds the Email For the Selected Assigned user
        strTempEmailIDs = GetUserEmailByName(cmbUsers.Text.Trim)

        ' Finds the Email For the All the Selected Checked user
        If chkAllUsers.CheckedItems.Count > 0 Then
            ' Builds two lists from the checked users, taking column 0 of each row, which is
            ' UserName. The names are joined with commas and stored as OthersNotified, for example
            ' "ann,bob". Their e-mail addresses are joined with semicolons for the CC line, and
            ' users without an address are skipped.
            For i = 0 To chkAllUsers.CheckedItems.Count - 1
                If strTempUserId = "" Then
                    strTempUserId = CType(Me.chkAllUsers.CheckedItems.Item(i), DataRowView).Item(0).ToString
                Else
                    strTempUserId = strTempUserId.ToString + "," + CType(Me.chkAllUsers.CheckedItems.Item(i), DataRowView).Item(0).ToString
                End If

                strTempUserName = GetUserEmailByName(CType(Me.chkAllUsers.CheckedItems.Item(i), DataRowView).Item(0).ToString)
                If strTempUserName <> "" Then
                    If strTempCCEmailIDs = "" Then
                        strTempCCEmailIDs = strTempUserName
                    Else
                        strTempCCEmailIDs = strTempCCEmailIDs + ";" + strTempUserName
                    End If
                End If
            Next
        End If

        If cmbDefectIds.Text = "" Then Exit Sub
        ' The status id arrives as text ("0" when the name is unknown) and is converted through
        ' Decimal to an Integer.
        iDStatus = CInt(Fix(Convert.ToDecimal(GetStatusIdByName(cmbDStatus.Text.Trim))))
        Dim iAssignedTo As Integer

        ' A blank choice and "(None)" are both stored as -1, which GetUserById later shows as an
        ' empty name. A name that cannot be found becomes 0.
        If cmbUsers.Text.Trim = "" Then
            iAssignedTo = -1
        ElseIf cmbUsers.Text.Trim = "(None)" Then
            iAssignedTo = -1
        Else
            iAssignedTo = CInt(Fix(Convert.ToDecimal(GetUserIdByName(cmbUsers.Text.Trim))))
        End If
        ' History stores ids: the status id, the current user p_modUserId, today's date as a
        ' culture-dependent short date string, the assignee id, the notified user names and the
        ' escaped remarks.
        strSql = "Insert into tblDefectHistory(Sno, DefectId, DStatus, UserId," _
        & " HistoryDate, AssignedTo, OthersNotified, Remarks) Values (" _
        & iMaxSNo & ",'" & SqlEscape(cmbDefectIds.Text.Trim) & "'," _
        & iDStatus & "," _
        & p_modUserId & ",'" & Date.Now.Date.ToShortDateString.ToString & "'," _
        & iAssignedTo & ",'" _
        & SqlEscape(strTempUserId.ToString().Trim) & "','" & SqlEscape(strRemarks) & "')"

        ' The command result is compared as text, so only a result that converts to "True" counts
        ' as success.
        resultok = Convert.ToString(sConnection.excuteCommand(strSql))

        If resultok = "True" Then
            'Add the users who are not selected in the assigned to combobox
            If chkAllUsers.CheckedItems.Count > 0 Then
                For i = 0 To chkAllUsers.CheckedItems.Count - 1
                    ' One tblBugNotify row per checked user, keyed by the same serial number as
                    ' the history row. The result of each insert is not checked.
                    strSql = "Insert into tblBugNotify values(" & iMaxSNo & ",'" _
                    & SqlEscape(cmbDefectIds.Text) & "','" _
                    & SqlEscape(CType(Me.chkAllUsers.CheckedItems.Item(i), DataRowView).Item(0).ToString) _
                    & "','" & Date.Now.Date.ToShortDateString.ToString & "')"
                    sConnection.excuteCommand(strSql)
                Next
            End If

            ' Unlike the history row, the defect log stores the status name. GetDefectDetails
            ' reads this name back into txtCurrentStatus.
            strSql = "Update tblDefectLog set dStatus = '" & SqlEscape(cmbDStatus.Text.Trim) & "' Where DefectId = '" & SqlEscape(cmbDefectIds.Text.Trim) & "'"
            Dim bresult As Boolean
            bresult = sConnection.excuteCommand(strSql)
            If bresult Then
                sendmail.bt_smtpBugId = cmbDefectIds.Text.Trim
                sendmail.bt_smtpRaisedBy = p_UserName.ToString
                ' Mail goes to the assignee with the checked users on CC. If the assignee has no
                ' address, the CC list is used as the recipients. No mail is sent when both are
                ' empty, and the send result is ignored.
                If strTempEmailIDs <> "" Then
                    SendMailNow(strTempEmailIDs, strTempCCEmailIDs)
                ElseIf strTempCCEmailIDs <> "" Then
                    SendMailNow(strTempCCEmailIDs, "")
                End If

                MessageBox.Show("Updated status successfully", p_Message)
            Else
                MessageBox.Show("Could not update the status for the defect", p_Message)
            End If
            ' Refreshing the history also updates strLastAssignedTo for the next save.
            GetDefectHistory()

        Else
            MessageBox.Show("Could not update the status for the defect", p_Message)
        End If

        ' Re-running the selection handler reloads the defect's details and history and resets the
        ' input fields.
        cmbDefectIds_SelectedIndexChanged(Me, System.EventArgs.Empty)
        cmbDefectIds.Select()
    End Sub

    ''' <summary>
    ''' Returns False without sending when GetMailOptions reports that mail is not set up. Otherwise
    ''' it returns the result of sendmail.SendEmail.
    ''' </summary>
    Private Function SendMailNow(ByVal strtouser As String, ByVal strccusers As String) As Boolean
        Dim Mailresult As Boolean
        Dim strMailBody As String

        Mailresult = GetMailOptions()
        If Mailresult = False Then Return False

        strMailBody = txtRemarks.Text

        sendmail.SendToUser = strtouser
        sendmail.SendToCC = strccusers

        ' Replaces the subject that GetMailOptions loaded from the mail options table.
        sendmail.MailSubject = "Status updated for Bug with Id : " & cmbDefectIds.Text.ToString

        sendmail.MailBody = strMailBody
        Dim retvalue As Boolean
        retvalue = sendmail.SendEmail
        SendMailNow = retvalue
    End Function

    ''' <summary>
    ''' Reads only the first row of tblMailOptions. Only when smtpmailset is "Y" are the server,
    ''' port, sender, password, subject, header and footer copied into sendmail and True returned.
    ''' An empty or missing table gives False.
    ''' </summary>
    Private Function GetMailOptions() As Boolean
        Dim strsql As String
        Dim dtMaiLOptions As DataTable
        Dim blnSuccess As Boolean = False

        strsql = "Select * from tblMailOptions"
        dtMaiLOptions = sConnection.getTable(strsql)
        If Not dtMaiLOptions Is Nothing AndAlso dtMaiLOptions.Rows.Count > 0 Then
            If dtMaiLOptions.Rows(0)("smtpmailset").ToString = "Y" Then
                If dtMaiLOptions.Rows(0)("mailServer").ToString = "System.DBNull" Then
                    sendmail.ServerName = ""
                Else
                    sendmail.ServerName = dtMaiLOptions.Rows(0)("mailServer").ToString
                End If

                If dtMaiLOptions.Rows(0)("mailServerport").ToString = "System.DBNull" Then
                    sendmail.ServerPort = ""
                Else
                    sendmail.ServerPort = dtMaiLOptions.Rows(0)("mailServerport").ToString
                End If

                If dtMaiLOptions.Rows(0)("fromuser").ToString = "System.DBNull" Then
                    sendmail.SendFromUser = ""
                Else
                    sendmail.SendFromUser = dtMaiLOptions.Rows(0)("fromuser").ToString
                End If

                If dtMaiLOptions.Rows(0)("fromuserpwd").ToString = "System.DBNull" Then
                    sendmail.SendFromUserPassword = ""
                Else
                    sendmail.SendFromUserPassword = dtMaiLOptions.Rows(0)("fromuserpwd").ToString
                End If

                If dtMaiLOptions.Rows(0)("mailSubject").ToString = "System.DBNull" Then
                    sendmail.MailSubject = ""
                Else
                    sendmail.MailSubject = dtMaiLOptions.Rows(0)("mailSubject").ToString
                End If

                If dtMaiLOptions.Rows(0)("bodyheader").ToString = "System.DBNull" Then
                    sendmail.MailHeader = ""
                Else
                    sendmail.MailHeader = dtMaiLOptions.Rows(0)("bodyheader").ToString
                End If

                If dtMaiLOptions.Rows(0)("bodyfooter").ToString = "System.DBNull" Then
                    sendmail.MailFooter = ""
                Else
                    sendmail.MailFooter = dtMaiLOptions.Rows(0)("bodyfooter").ToString
                End If

                blnSuccess = True
            Else
                blnSuccess = False
            End If
        End If
        dtMaiLOptions = Nothing
        Return blnSuccess
    End Function

    ''' <summary>
    ''' Returns the ProjectStatus of the current user, or an empty string when p_modUserId is 0.
    ''' GetAllDefectIds uses it to choose the query for the defect list.
    ''' </summary>
    Private Function GetUserProjectStatus() As String
        Dim strSql As String
        Dim dvUserDtl As DataView
        Dim strRetVal = ""
        Dim objReturned As Object
        If p_modUserId <> 0 Then
            strSql = "Select ProjectStatus from tblUserMaster where UserId = " & p_modUserId
            dvUserDtl = sConnection.getView(strSql)
            If Not dvUserDtl Is Nothing Then
                ' Takes the first row without checking the row count.
                objReturned = dvUserDtl.Item(0).Item("ProjectStatus").ToString
                strRetVal = objReturned.ToString
            End If
        End If
        dvUserDtl = Nothing
        Return strRetVal
    End Function

    ''' <summary>
    ''' blnAll receives chkAll.Checked and is inverted below. When chkAll is checked, the list is
    ''' narrowed to defects whose status has ArchievalStat 'N'. When it is unchecked, every defect
    ''' with status 'N' is listed.
    ''' </summary>
    Private Sub GetAllDefectIds(ByVal blnAll As Boolean)
        Dim dtDefectIds As New DataTable
        Dim strSql As String

        sConnection.getCnString()
        If Not dtDefectIds Is Nothing Then
            dtDefectIds.Dispose()
            dtDefectIds = New DataTable
        End If

        Dim strUserStat As String = GetUserProjectStatus()

        If dtDefectIds.Columns.Count = 0 Then
            dtDefectIds.Columns.Add("DefectId")
        End If
        strSql = ""
        blnAll = Not blnAll
        If blnAll Then
            ' User status "S" limits the list to projects linked to this user in ProjectNames. "A"
            ' or an empty status uses every project with MyStatus 'N'. For any other value the SQL
            ' string stays empty.
            If strUserStat = "S" Then
                strSql = "select DefectId from tblDefectLog where status='N' And ProjectId in (select ProjectShortName from ProjectNames where UserId = " & p_modUserId & ")"
            ElseIf strUserStat = "A" Or strUserStat = "" Then
                strSql = "select DefectId from tblDefectLog where status='N' And ProjectId in (select projectId from tblProjects where MyStatus='N')"
            End If
        Else
            If strUserStat = "S" Then
                strSql = "select DefectId from tblDefectLog where status='N' And ProjectId in (select ProjectShortName from ProjectNames where UserId = " & p_modUserId & ") And DStatus In (Select DefectStatus From tblDStatus Where ArchievalStat = 'N')"
            ElseIf strUserStat = "A" Or strUserStat = "" Then
                strSql = "select DefectId from tblDefectLog where status='N' And ProjectId in (select projectId from tblProjects where MyStatus='N') And DStatus In (Select DefectStatus From tblDStatus Where ArchievalStat = 'N')"
            End If
        End If

        dtDefectIds = sConnection.getTable(strSql)
        ' The DataView is sorted by DefectId, so the combo box shows the ids in sorted order.
        dtDefectIds.DefaultView.Sort = "DefectId"

        If Not cmbDefectIds.DataSource Is Nothing Then
            cmbDefectIds.DataSource = Nothing
        End If
        cmbDefectIds.Items.Clear()
        cmbDefectIds.BeginUpdate()
        ' Lowered while the new data source is attached, so the SelectedIndexChanged events raised
        ' by binding do not load details for a defect the user did not choose.
        blnFormLoaded = False
        cmbDefectIds.DataSource = dtDefectIds
        cmbDefectIds.DisplayMember = "DefectId"
        blnFormLoaded = True
        cmbDefectIds.EndUpdate()
        dtDefectIds = Nothing
    End Sub

    ''' <summary>
    ''' The users of the given project and every user with ProjectStatus 'A', limited to users with
    ''' Mystatus 'N'. The same query fills two separate tables.
    ''' </summary>
    Private Sub GetUsers(ByVal strPrjId As String)
        Dim strSql As String
        Dim dtUsers As DataTable
        Dim dtUsersMask As DataTable

        strSql = "Select UserName from tblusermaster where Mystatus = 'N' And (ProjectStatus = 'A' Or UserName in (Select UserName from UserProjects Where ProjectId = '" & SqlEscape(strPrjId) & "'))"
        dtUsers = sConnection.getTable(strSql)
        dtUsersMask = sConnection.getTable(strSql)

        Dim dRow As DataRow
        ' Only the assignee list gets the extra "(None)" row. Keeping a separate table for the
        ' checklist stops that row from appearing there.
        If Not dtUsers Is Nothing Then
            dRow = dtUsers.NewRow
            dRow.Item(0) = "(None)"
            dtUsers.Rows.Add(dRow)
            dtUsers.DefaultView.Sort = "UserName"

            If Not cmbUsers.DataSource Is Nothing Then
                cmbUsers.DataSource = Nothing
                cmbUsers.Items.Clear()
            End If
            cmbUsers.BeginUpdate()
            cmbUsers.DataSource = dtUsers
            cmbUsers.DisplayMember = "UserName"
            cmbUsers.EndUpdate()
            cmbUsers.Refresh()

        End If
        'Related to Users to be Masked
        If Not dtUsersMask Is Nothing Then
            dtUsersMask.DefaultView.Sort = "UserName"
            If Not chkAllUsers.DataSource Is Nothing Then
                chkAllUsers.DataSource = Nothing
                chkAllUsers.Items.Clear()
            End If
            chkAllUsers.BeginUpdate()
            chkAllUsers.DataSource = dtUsersMask
            chkAllUsers.DisplayMember = "UserName"
            chkAllUsers.EndUpdate()
            chkAllUsers.Refresh()
        End If
        dRow = Nothing
        dtUsers = Nothing
        dtUsersMask = Nothing
    End Sub

    Private Sub GetDStatus()
        Dim strSql As String
        Dim dtDStatus As DataTable

        strSql = "Select DefectStatus from tblDStatus order by PosId"
        dtDStatus = sConnection.getTable(strSql)

        If Not dtDStatus Is Nothing Then
            If Not cmbDStatus.DataSource Is Nothing Then
                cmbDStatus.DataSource = Nothing
                cmbDStatus.Items.Clear()
            End If
            cmbDStatus.BeginUpdate()
            cmbDStatus.DataSource = dtDStatus
            cmbDStatus.DisplayMember = "DefectStatus"
            cmbDStatus.EndUpdate()
            cmbDStatus.Refresh()
        End If
        dtDStatus = Nothing
    End Sub


    ''' <summary>
    ''' Loads the current status and project users of the selected defect, then resets the new
    ''' status, remarks and checklist selections. The assignee is set to "(None)".
    ''' </summary>
    Public Sub GetDefectDetails()
        Dim strSql As String
        Dim dvDefDetails As DataView
        If cmbDefectIds.SelectedIndex >= 0 Then
            strSql = "Select ProjectId, DStatus from tblDefectLog where DefectId = '" & SqlEscape(cmbDefectIds.Text) & "'"
            dvDefDetails = sConnection.getView(strSql)
            If Not dvDefDetails Is Nothing Then
                ' Only the first row is used, and the status text shown here is what
                ' CheckIfValidDefectStatus compares against.
                txtCurrentStatus.Text = dvDefDetails.Item(0).Item("DStatus").ToString
                GetUsers(dvDefDetails.Item(0).Item("ProjectId").ToString)
            End If
        End If

        cmbDStatus.SelectedIndex = -1
        cmbDStatus.SelectedIndex = -1
        cmbDStatus.Text = ""
        cmbUsers.SelectedIndex = cmbUsers.FindStringExact("(None)")
        txtRemarks.Text = ""
        txtOtherEmails.Text = ""

        chkAllUsers.ClearSelected()
        chkAllUsers.ClearSelected()
        chkAllUsers.Refresh()
        chkAllUsers.SelectedIndex = -1
        chkAllUsers.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Returns True to mean "stop". A missing assignee is not an error, because it is set to
    ''' "(None)". Only a missing new status stops the save.
    ''' </summary>
    Private Function CheckFields() As Boolean
        Dim blncheck As Boolean = False
        If cmbUsers.SelectedIndex = -1 Then
            cmbUsers.SelectedIndex = cmbUsers.FindStringExact("(None)")
            cmbUsers.Focus()
        End If

        If cmbDStatus.SelectedIndex = -1 Then
            MessageBox.Show("Select a new status from the list", p_Message)
            cmbDStatus.Focus()
            blncheck = True
            Return blncheck
        End If
        Return blncheck
    End Function

    ''' <summary>
    ''' Loads the history of the selected defect by serial number into a new table of strings. Ids
    ''' are turned into names and dates are formatted, and the last row sets strLastAssignedTo.
    ''' </summary>
    Public Sub GetDefectHistory()        'Shows the complete history of a defect
        Dim strSql As String
        Dim dvBugHistory As New DataTable
        Dim drBugNew As DataRow, dtBugHistory As DataTable

        strSql = "Select a.Sno as 'Serial No', a.HistoryDate as 'Date', a.DStatus As 'Defect Status', b.UserId As 'Created By', a.UserId as 'Updated By', a.AssignedTo as 'Assigned To', a.Remarks from tblDefectHistory as a, tblDefectLog as b where a.DefectId = b.DefectId And a.DefectId = '" & SqlEscape(cmbDefectIds.Text.Trim) & "' Order By a.Sno"

        dtBugHistory = New DataTable("tblDefectHistory")
        dtBugHistory = sConnection.getTable(strSql)

        dvBugHistory.TableName = "BugHistory"
        ' The new table's columns take the captions of the query's aliases, so the names used
        ' below, such as "Date" and "Assigned To", must match those aliases.
        For icolCount As Integer = 0 To dtBugHistory.Columns.Count - 1
            dvBugHistory.Columns.Add(dtBugHistory.Columns(icolCount).Caption.ToString)
        Next icolCount

        For iCount As Integer = 0 To dtBugHistory.Rows.Count - 1
            drBugNew = dvBugHistory.NewRow()
            Dim histDate As Date
            If CType(dtBugHistory.Rows(iCount)("Date").ToString, String) <> "" Then
                ' Dates that Convert.ToDateTime cannot read are passed through GiveMyDateTime and
                ' then parsed. Either way the grid shows a date such as 05-Mar-2021.
                Try
                    histDate = Convert.ToDateTime(dtBugHistory.Rows(iCount)("Date").ToString)
                Catch ex As Exception
                    histDate = DateTime.Parse(GiveMyDateTime(dtBugHistory.Rows(iCount)("Date").ToString))
                End Try
                drBugNew.Item("Date") = Format(histDate, "dd-MMM-yyyy").ToString
            Else
                drBugNew.Item("Date") = ""
            End If

            ' Each row makes up to four further queries to turn status and user ids into names. An
            ' AssignedTo of -1 gives an empty name.
            drBugNew.Item("Defect Status") = GetStatusById(dtBugHistory.Rows(iCount)("Defect Status").ToString)
            drBugNew.Item("Created By") = GetUserById(dtBugHistory.Rows(iCount)("Created By").ToString)
            drBugNew.Item("Updated By") = GetUserById(dtBugHistory.Rows(iCount)("Updated By").ToString)
            drBugNew.Item("Assigned To") = GetUserById(dtBugHistory.Rows(iCount)("Assigned To").ToString)
            drBugNew.Item("Serial No") = dtBugHistory.Rows(iCount)("Serial No").ToString
            ' Turns doubled single quotes in the stored remarks back into single ones for display.
            drBugNew.Item("Remarks") = dtBugHistory.Rows(iCount)("Remarks").ToString.Replace("''", "'")
            dvBugHistory.Rows.Add(drBugNew)
            ' Only the last row, which has the highest serial number, sets the last assignee. A
            ' defect with no history rows leaves strLastAssignedTo unchanged.
            If iCount = dtBugHistory.Rows.Count - 1 Then
                strLastAssignedTo = GetUserById(dtBugHistory.Rows(iCount)("Assigned To").ToString)
            End If
        Next iCount

        dgBugHistory.TableStyles.Clear()
        setDGStyles(dvBugHistory)
    End Sub

    ''' <summary>
    ''' Maps a status id to its name. When no row matches it shows a message and returns an empty
    ''' string. The id is put into the SQL unquoted.
    ''' </summary>
    Private Function GetStatusById(ByVal strStatusId As String) As String
        Dim strDStatus As String = ""
        Dim strSql As String
        Dim dvDStautsDtl As DataView

        strSql = "Select DefectStatus from tblDStatus where DStatusId = " & strStatusId
        dvDStautsDtl = sConnection.getView(strSql)
        If Not dvDStautsDtl Is Nothing Then
            If dvDStautsDtl.Count <> 0 Then
                strDStatus = dvDStautsDtl.Item(0).Item("DefectStatus").ToString
            Else
                MessageBox.Show("Could not find the Defect Status Type, " _
                & "the Defect Status Type could be deleted?", p_Message)
                Return strDStatus
            End If
        End If
        dvDStautsDtl = Nothing
        Return strDStatus
    End Function

    ''' <summary>
    ''' Returns the status id as text, or "0" when the name is not found.
    ''' </summary>
    Private Function GetStatusIdByName(ByVal strStatusName As String) As String
        Dim strSql As String
        Dim dvDStatus As DataView

        strSql = "Select DStatusId from tblDStatus where DefectStatus = '" & SqlEscape(strStatusName) & "'"
        dvDStatus = sConnection.getView(strSql)
        If Not dvDStatus Is Nothing Then
            If dvDStatus.Count <> 0 Then
                Return dvDStatus.Item(0).Item("DStatusId").ToString
            Else
                Return "0"
            End If
        Else
            Return "0"
        End If
    End Function

    ''' <summary>
    ''' Returns the PosId (position in the status order) as text, or "0" when the name is not found.
    ''' An empty current status therefore counts as position 0.
    ''' </summary>
    Private Function GetPosIdByName(ByVal strStatusName As String) As String
        Dim strSql As String
        Dim dvPosId As DataView

        strSql = "Select PosId from tblDStatus where DefectStatus = '" & SqlEscape(strStatusName) & "'"
        dvPosId = sConnection.getView(strSql)

        If Not dvPosId Is Nothing Then
            If dvPosId.Count <> 0 Then
                Return dvPosId.Item(0).Item("PosId").ToString
            Else
                Return "0"
            End If
        Else
            Return "0"
        End If
    End Function

    ''' <summary>
    ''' Returns the user name for a numeric id, and an empty string for "", for "-1" (no assignee)
    ''' or for an id with no match.
    ''' </summary>
    Private Function GetUserById(ByVal StrUserId As String) As String
        Dim strUserName As String = String.Empty
        Dim strSql As String
        Dim dvUserName As DataView

        If StrUserId <> "" Then
            If StrUserId <> "-1" Then
                strSql = "Select UserName from tblUserMaster where UserId = " & StrUserId
                dvUserName = sConnection.getView(strSql)
                If Not dvUserName Is Nothing Then
                    If dvUserName.Count <> 0 Then
                        strUserName = dvUserName.Item(0).Item("UserName").ToString
                        Return strUserName
                    Else
                        Return strUserName
                    End If
                End If
                dvUserName = Nothing
            Else
                Return strUserName
            End If
        Else
            Return strUserName
        End If
        Return strUserName
    End Function

    ''' <summary>
    ''' Returns the user id as text, or "0" for an empty or unknown name.
    ''' </summary>
    Private Function GetUserIdByName(ByVal StrUserName As String) As String
        Dim strSql As String
        Dim dvUserId As DataView

        If StrUserName <> "" Then
            strSql = "Select UserId from tblUserMaster where UserName = '" & SqlEscape(StrUserName) & "'"
            dvUserId = sConnection.getView(strSql)
            If Not dvUserId Is Nothing Then
                If dvUserId.Count <> 0 Then
                    Return dvUserId.Item(0).Item("UserId").ToString
                Else
                    Return "0"
                End If
            Else
                Return "0"
            End If
        Else
            Return "0"
        End If
    End Function

    ''' <summary>
    ''' Joins the user to their contact through the contact name and returns the first e-mail found,
    ''' or an empty string.
    ''' </summary>
    Private Function GetUserEmailByName(ByVal StrUserName As String) As String
        Dim strSql As String
        Dim dvUserId As DataView

        If StrUserName <> "" Then
            strSql = "Select tblContacts.Email from tblContacts, tblUserMaster Where tblContacts.Contact = tblUserMaster.ContactName And tblUserMaster.UserName = '" & SqlEscape(StrUserName) & "'"

            dvUserId = sConnection.getView(strSql)
            If Not dvUserId Is Nothing Then
                If dvUserId.Count <> 0 Then
                    Return dvUserId.Item(0).Item(0).ToString
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' The table style's MappingName must equal the table name ("BugHistory") for the grid to use
    ''' these column styles.
    ''' </summary>
    Private Sub setDGStyles(ByVal dt As DataTable)
        Dim colCnt As Integer
        Dim i As Integer

        Dim ts As New DataGridTableStyle
        ts.MappingName = dt.TableName

        colCnt = dt.Columns.Count
        Dim ndtgbc As DataGridNoActiveCellColumn

        For i = 0 To colCnt - 1
            ndtgbc = New DataGridNoActiveCellColumn
            ndtgbc.HeaderText = dt.Columns(i).ColumnName
            ndtgbc.MappingName = dt.Columns(i).ColumnName
            ts.GridColumnStyles.Add(ndtgbc)
        Next
        'Add the new table style
        dgBugHistory.TableStyles.Clear()
        dgBugHistory.TableStyles.Add(ts)
        dgBugHistory.DataSource = dt

        Dim intCount As Integer
        ' Widths depend on the column order of the history query. Column 0, the serial number,
        ' gets width 0 so it is hidden but still readable by the double-click handler. Column 6
        ' (Remarks) is 332 wide and the rest are 100.
        For intCount = 0 To colCnt - 1
            If intCount = 6 Then
                dgBugHistory.TableStyles(0).GridColumnStyles(intCount).Width = 332
            ElseIf intCount = 0 Then
                dgBugHistory.TableStyles(0).GridColumnStyles(intCount).Width = 0
            Else
                dgBugHistory.TableStyles(0).GridColumnStyles(intCount).Width = 100
            End If
        Next
    End Sub

    ''' <summary>
    ''' Empties every input, the notify checklist's data source and the history grid. Clearing the
    ''' defect selection only happens when the list has items.
    ''' </summary>
    Public Sub ClearFields()
        If cmbDefectIds.Items.Count <> 0 Then
            cmbDefectIds.SelectedIndex = -1
            cmbDefectIds.SelectedIndex = -1
            cmbDefectIds.Text = ""
        End If
        cmbDStatus.SelectedIndex = -1
        cmbDStatus.Text = ""
        cmbDStatus.SelectedIndex = -1
        cmbUsers.SelectedIndex = -1
        cmbUsers.SelectedIndex = -1
        cmbUsers.Text = ""
        chkAllUsers.ClearSelected()
        chkAllUsers.ClearSelected()
        If Not chkAllUsers.DataSource Is Nothing Then
            chkAllUsers.DataSource = Nothing
            chkAllUsers.Items.Clear()
        End If
        chkAllUsers.SelectedIndex = -1
        chkAllUsers.SelectedIndex = -1
        txtCurrentStatus.Text = ""
        txtRemarks.Text = ""
        txtOtherEmails.Text = ""
        dgBugHistory.TableStyles.Clear()
        dgBugHistory.DataBindings.Clear()
        dgBugHistory.DataSource = Nothing
        dgBugHistory.Refresh()

    End Sub

    ''' <summary>
    ''' Reads the first SortType from tblDStatus, defaulting to "SS", and compares the positions of
    ''' the current and new status. With the current status at PosId 3, "SS" allows only 3 or 4,
    ''' "MS" allows 3 or any higher position, and "NS" allows any. Any other type gives False.
    ''' </summary>
    Private Function CheckIfValidDefectStatus() As Boolean
        Dim strSql As String
        Dim iNewPosId As Integer
        Dim iOldPosId As Integer
        Dim dtSortType As DataTable

        strSql = "Select distinct SortType from tblDStatus"
        dtSortType = sConnection.getTable(strSql)
        If Not dtSortType Is Nothing Then
            If dtSortType.Rows.Count > 0 Then
                strSortType = dtSortType.Rows(0).Item("SortType").ToString
            End If
        End If

        If strSortType = "" Then
            strSortType = "SS"
        End If

        iOldPosId = Convert.ToInt32(GetPosIdByName(txtCurrentStatus.Text.Trim))

        iNewPosId = Convert.ToInt32(GetPosIdByName(cmbDStatus.Text.Trim))

        Select Case strSortType
            Case "NS"
                Return True
            Case "SS"
                If iNewPosId = iOldPosId Or iNewPosId = iOldPosId + 1 Then
                    Return True
                Else
                    Return False
                End If
            Case "MS"
                If iNewPosId >= iOldPosId Then
                    Return True
                Else
                    Return False
                End If
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Public because SaveStatusChange calls it directly to reload the defect after a save. It also
    ''' records the selected id in p_ActionItem for other forms.
    ''' </summary>
    Public Sub cmbDefectIds_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDefectIds.SelectedIndexChanged
        If blnFormLoaded = False Then Exit Sub
        If Not cmbDefectIds.Text = "" Then
            GetDefectDetails()
            GetDefectHistory()
            p_ActionItem = cmbDefectIds.Text
        End If
    End Sub

    Private Sub dgBugHistory_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgBugHistory.DoubleClick
        ' A double-click that follows a press outside a cell, such as on a header, is swallowed
        ' once.
        If blnOffCell = True Then
            blnOffCell = False
            Exit Sub
        End If
        If Not (dgBugHistory.CurrentRowIndex < 0) Then
            If Not p_frmSCRemarks Is Nothing Then
                p_frmSCRemarks.Dispose()
            End If
            p_frmSCRemarks = New frmSCRemarks
            ' Reads the hidden serial number column of the current row. A serial of 0 opens no
            ' dialog, and any earlier remarks form is disposed first.
            Dim iCount As Short = Convert.ToInt16(dgBugHistory.Item(dgBugHistory.CurrentRowIndex, 0).ToString)
            If Not iCount = 0 Then
                p_frmSCRemarks.intSerial = iCount
                p_frmSCRemarks.ShowDialog()
            End If
        End If
    End Sub

    Private Sub dgBugHistory_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgBugHistory.MouseDown

        ' Records whether the press hit a cell. The double-click handler uses this to ignore
        ' double-clicks that did not start on a row.
        Dim dgHitTest As DataGrid.HitTestInfo = Me.dgBugHistory.HitTest(e.X, e.Y)
        If dgHitTest.Type <> DataGrid.HitTestType.Cell Then
            blnOffCell = True
            Return
        Else
            blnOffCell = False
        End If
    End Sub

    'Overriding processmnemonic procedure to disable the accelerator keys
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        ' Returning False here means no mnemonic is handled through this override. The shortcut
        ' keys are handled in ProcessDialogChar instead.
        Return False
    End Function

    'Overriding processdialogchar procedure to enable the accelerator keys  
    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
        ' The keys s, c and l run Save, Close and Reset when those buttons are enabled. Only Close
        ' reports the key as handled, because the form is already closed after it.
        If charCode.ToString.ToLower = "s" Then
            If btnSave.Enabled Then
                btnSave_Click(Me, System.EventArgs.Empty)
            End If
        ElseIf charCode.ToString.ToLower = "c" Then
            If btnClose.Enabled Then
                btnClose_Click(Me, System.EventArgs.Empty)
                Return True
            End If
        ElseIf charCode.ToString.ToLower = "l" Then
            If btnReset.Enabled Then
                btnReset_Click(Me, System.EventArgs.Empty)
            End If
        End If
        Return False
    End Function

    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        ' Rebuilds the defect list under the new filter. This also clears the current selection,
        ' since the combo box is rebound.
        GetAllDefectIds(chkAll.Checked)
    End Sub
End Class
