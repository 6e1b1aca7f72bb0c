' Maintains the module records in tblModule: cmbModule lists the stored modules plus a "(New
' Module)" entry, the selected record is loaded into the text boxes, and the buttons save,
' activate or deactivate, or permanently delete it. Load and Activated fill the project and module
' lists and then call cmbModule_SelectedIndexChanged directly, which sets ModuleId from the
' selected name and loads the fields through getModule. The cmbModule.Tag flag is "N" while the
' module list is being rebound and "Y" afterwards, and both the selection handler and getModule do
' nothing for an existing module until it is "Y". Button states follow AccessControl.acMMods, and
' each change to the Save and Delete buttons is copied to toolbar buttons 9 and 10 of p_frmMain.
' After each write the module list is refilled and the module lists held by DefectLog and
' DefectLogNew are refreshed.
Option Strict Off

Imports System.Data
Imports System.Data.OleDb
Public Class frmModule

    ''' <summary>
    ''' Is 0 for "(New Module)" or for a name with no stored row; getModule and
    ''' PermanentModuleDelete act on whatever value the last selection or save left here.
    ''' </summary>
    Private ModuleId As Decimal    ' Temp variable to store the ModuleId
    Private ModuleName As String ' Temp variable to hold the changed Module Name
    ''' <summary>
    ''' Set on Deactivate and cleared on the next Activated, so the project and module lists are
    ''' reloaded only after the form has been left, not on every activation.
    ''' </summary>
    Private blnDeactivated As Boolean
    Private notAcceptableChar As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Module Form Functionality"

    ''' <summary>
    ''' The lists must be filled before the selection handler runs, because it reads cmbModule.Text
    ''' and needs the Tag of "Y" that fillModules leaves behind.
    ''' </summary>
    Private Sub frmModule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ModulesHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"
        Call HandleForms.setGBToForm(Me, gbModule)
        ' Gives the broad enablement for the access level first; the selection handler then
        ' narrows it for the current entry.
        Call SetAccessControl()
        Call fillProjects()
        Call fillModules()
        Call cmbModule_SelectedIndexChanged(Me, System.EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' Toolbar buttons 9 and 10 sit on p_frmMain rather than on this form, so their state is
    ''' rebuilt from this form's access level and selection each time it becomes active.
    ''' </summary>
    Private Sub frmModule_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        HandleForms.ActivateButton("Modules")
        Call SetAccessControl()
        If blnDeactivated Then
            blnDeactivated = False
            fillProjects()
            fillModules()
        End If
        cmbModule_SelectedIndexChanged(Me, System.EventArgs.Empty)
        p_frmMain.StatusBar1.Panels.Item(0).Text = Me.Text()
    End Sub

    Private Sub frmModule_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        blnDeactivated = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        p_frmModule = Nothing
        Me.Close()

    End Sub

    ''' <summary>
    ''' Because the form's Delete and Save buttons are copied here, any code that enables or
    ''' disables them also updates the matching toolbar button.
    ''' </summary>
    Private Sub btnDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.EnabledChanged
        p_frmMain.tlbMain.Buttons(10).Enabled = btnDelete.Enabled
    End Sub

    Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged
        p_frmMain.tlbMain.Buttons(9).Enabled = btnSave.Enabled
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Save()

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Call PermanentModuleDelete()

    End Sub

    Private Sub btnProjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call HandleForms.openForm("Project", Me.ParentForm, False)
    End Sub

    ''' <summary>
    ''' The caption is the state flag: the selection handler sets "&amp;Activate" for an inactive
    ''' module and "De&amp;activate" for an active one, so any caption other than "&amp;Activate"
    ''' requests deactivation.
    ''' </summary>
    Private Sub btnDeActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeActivate.Click

        If btnDeActivate.Text = "&Activate" Then
            DeactivateModule(False)    ' Activate the Module
        Else
            DeactivateModule(True)    ' De-Activate the Module
        End If

    End Sub

    ''' <summary>
    ''' Runs on user selection and is also called directly from Load and Activated. When the list is
    ''' rebound by fillModules, the Tag is "N", so the selection events raised while binding skip
    ''' the existing-module lookup.
    ''' </summary>
    Private Sub cmbModule_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbModule.SelectedIndexChanged

        If cmbModule.Text = "(New Module)" Then
            btnDelete.Enabled = False
            p_frmMain.tlbMain.Buttons(10).Enabled = False ' Delete
            btnDeActivate.Text = "&Deactivate"
            btnDeActivate.Enabled = False
            btnDelete.Enabled = False
            p_frmMain.tlbMain.Buttons(10).Enabled = False ' Delete
            add()
            ModuleId = 0
            ' A new entry can be saved only with "Full" rights; every other level turns Save off.
            If AccessControl.acMMods = "Full" Then
                btnSave.Enabled = True
                p_frmMain.tlbMain.Buttons(9).Enabled = True ' Save
            Else
                btnSave.Enabled = False
                p_frmMain.tlbMain.Buttons(9).Enabled = False ' Save
            End If
        Else
            If CStr(cmbModule.Tag) = "Y" Then
                ModuleId = getSelModuleId()
                If AccessControl.acMMods = "Full" Then
                    btnDelete.Enabled = True
                    p_frmMain.tlbMain.Buttons(10).Enabled = True ' Delete
                    btnDeActivate.Enabled = True
                End If
                getModule()
                ' A True result is treated as an active module, which can be edited and
                ' deactivated; False means it is inactive.
                If DefectLog.CheckItemStatus("tblModule", "Module", cmbModule.Text.ToString) Then
                    btnDeActivate.Text = "De&activate"
                    If AccessControl.acMMods = "Full" Then
                        btnSave.Enabled = True
                        p_frmMain.tlbMain.Buttons(9).Enabled = True ' Save
                    Else
                        btnSave.Enabled = False
                        p_frmMain.tlbMain.Buttons(9).Enabled = False ' Save
                    End If
                Else
                    btnDeActivate.Text = "&Activate"
                    ' With Full rights an inactive module cannot be saved until it is activated
                    ' again; with other rights Save keeps the state SetAccessControl gave it.
                    If AccessControl.acMMods = "Full" Then
                        btnSave.Enabled = False
                        p_frmMain.tlbMain.Buttons(9).Enabled = False ' Save
                    End If
                End If
            End If
        End If

    End Sub

#End Region

#Region "cls_ImplementModuleMaster New Implementation"

    Private Sub fillProjects()

        Dim dv As DataView

        dv = DefectLog.getProjects(False)
        dv = Nothing

        'code for Connection-Less implementation
        dv = DefectLogNew.getProjects

        ' The binding must be removed first, because a ComboBox refuses Items.Clear while its
        ' DataSource is set.
        If Not (cmbProject.DataSource Is Nothing) Then
            cmbProject.DataSource = Nothing
        End If
        cmbProject.Items.Clear()
        cmbProject.BeginUpdate()
        ' If no view comes back, the combo stays empty, and CheckFields then refuses every save
        ' with the "create a project first" message.
        If Not dv Is Nothing Then
            dv.Sort = "Project"
            cmbProject.DataSource = dv
            cmbProject.DisplayMember = "Project"
        End If
        cmbProject.EndUpdate()

    End Sub

    Private Sub fillModules()

        Dim strSql As String
        Dim dv As DataView
        Dim drv As DataRowView
        ' The row with ModuleId 0 is left out of the list.
        strSql = "select Module from tblModule where ModuleId <> 0"
        dv = sConnection.getView(strSql)
        ' The "(New Module)" placeholder is added to the in-memory view only; it is never written
        ' to tblModule.
        drv = dv.AddNew()
        drv.BeginEdit()
        drv("Module") = "(New Module)"
        drv.EndEdit()
        ' Sorting after the placeholder is added puts it in its sorted place among the module
        ' names.
        dv.Sort = "Module"
        If Not (cmbModule.DataSource Is Nothing) Then
            cmbModule.DataSource = Nothing
        End If
        cmbModule.Items.Clear()
        ' The Tag stays "N" during rebinding, so the SelectedIndexChanged events raised by setting
        ' DataSource do not query the database or overwrite the text boxes.
        cmbModule.Tag = "N"
        cmbModule.BeginUpdate()
        If Not dv Is Nothing Then
            cmbModule.DataSource = dv
            cmbModule.DisplayMember = "Module"
        End If
        cmbModule.EndUpdate()
        cmbModule.Tag = "Y"
    End Sub

#End Region

    ''' <summary>
    ''' Clears only the two text boxes; the project selection stays as it was for the new module.
    ''' </summary>
    Private Sub add()

        txtModule.Text = ""
        txtRemarks.Text = ""

    End Sub

    ''' <summary>
    ''' Returns True when a check fails, and the caller then stops. A quote in the module name is
    ''' refused. Quotes in the remarks are doubled when Save builds its SQL, and getModule turns them back into
    ''' single quotes on load.
    ''' </summary>
    Private Function CheckFields() As Boolean

        Dim blnChecked As Boolean = False
        If cmbProject.Items.Count = 0 Then
            MessageBox.Show("A module must be associated to a project" & vbCrLf & "Please create a project first", p_Message)
            btnSave.Focus()
            blnChecked = True
            Return blnChecked
        End If

        If Not CBool(txtModule.Text.IndexOf("'", 0) = -1) Then
            MessageBox.Show(p_SplChrMsg, p_Message)
            txtModule.Focus()
            blnChecked = True
            Return blnChecked
        End If

        Return blnChecked

    End Function

#Region " Frequent Function calls "

    ''' <summary>
    ''' Checks run in this order: Save enabled, non-blank name, name not the placeholder,
    ''' CheckFields, then CheckUserLog. Update or insert is then chosen by the combo text, and the
    ''' lists are refreshed afterwards.
    ''' </summary>
    Sub Save()

        If Not btnSave.Enabled Then
            Exit Sub
        End If

        If txtModule.Text.Trim() = "" Then
            MessageBox.Show("Enter Module", p_Message)
            txtModule.Focus()
            Exit Sub
        End If

        ' The comparison ignores case and surrounding spaces, so " (NEW module) " is refused as a
        ' name.
        If txtModule.Text.Trim().ToLower = "(new module)" Then
            MessageBox.Show("Enter a module name")
            txtModule.Focus()
            Exit Sub
        End If

        If CheckFields() Then
            Exit Sub
        End If

        ' A True result means the user's session is no longer valid, and nothing is written.
        If sConnection.CheckUserLog() Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Return
        End If

        Dim oConn As IDbConnection = Nothing
        Try
            Dim strSql As String
            Dim intProjectId As String = DefectLog.getProjectId(cmbProject.Text.Trim)
            ' The id comes from the name selected in the combo, not from txtModule, so a rename
            ' updates the row that was selected.
            ModuleId = Decimal.Parse(Convert.ToString(getSelModuleId()))
            oConn = sConnection.open_Connection()
            ' The combo text, not ModuleId, decides between updating and inserting.
            If cmbModule.Text.Trim <> "(New Module)" Then
                ' If an edited name has no stored row, the update is refused.
                If ModuleId = 0 Then
                    MessageBox.Show("select the Module from the list to edit", p_Message)
                    cmbModule.Focus()
                    Exit Sub
                End If
                Dim intListed As Integer = cmbModule.FindStringExact(txtModule.Text.Trim, -1)
                Dim strStoredId As String = DefectLog.getModuleId(txtModule.Text.Trim)
                ' A rename clashes when the new name is listed at another combo index or is stored
                ' under another id; "0" from getModuleId counts as not found. Example: module 5
                ' "Login" kept as "Login" matches its own index and id "5" and passes, while
                ' renaming it to a name stored as id 7 gives "7" ≠ "5" and is refused.
                If (intListed <> -1 AndAlso intListed <> cmbModule.SelectedIndex) OrElse (strStoredId <> "0" AndAlso strStoredId <> ModuleId.ToString) Then
                    MessageBox.Show("This module already exist", p_Message)
                    txtModule.Focus()
                    Exit Sub
                End If
                ' Only the remarks have quotes doubled, since CheckFields has already refused any
                ' quote in the name. Every update also sets MyStatus to 'N', the same value
                ' DeactivateModule writes when it activates a module.
                strSql = "update tblModule set [Module]='" & txtModule.Text.Trim() & "',ProjectId='" & intProjectId.ToString & _
                    "',Remarks='" & txtRemarks.Text.Trim().Replace("'", "''") & _
                    "',MyStatus='N' where ModuleId=" & ModuleId.ToString
                If sConnection.excuteCommand(strSql, oConn) Then
                    MessageBox.Show("Module saved", p_Message)
                    BTLog.LogThisTransaction("Module Master", "Updated module " & cmbModule.Text)
                End If
            Else
                ' A new name is checked twice, against the loaded list (FindStringExact ignores
                ' case) and against tblModule through getModuleId.
                If Not (cmbModule.FindStringExact(txtModule.Text.Trim, -1) = -1) Then
                    MessageBox.Show("This module already exist", p_Message)
                    txtModule.Focus()
                    Exit Sub
                End If
                If Not DefectLog.getModuleId(txtModule.Text.Trim) = "0" Then
                    MessageBox.Show("This module already exist", p_Message)
                    txtModule.Focus()
                    Exit Sub
                End If
                ' The new key is the current maximum plus one, so with a highest ModuleId of 12
                ' the module is inserted as 13.
                ModuleId = Convert.ToDecimal(getNewModuleId())
                strSql = "insert into tblModule (ModuleId,[Module],ProjectId,Remarks,MyStatus) values(" & ModuleId.ToString & ",'" & _
                txtModule.Text.Trim() & "','" & intProjectId.Trim & "','" & _
                txtRemarks.Text.Trim().Replace("'", "''") & "','N')"
                If sConnection.excuteCommand(strSql, oConn) Then
                    MessageBox.Show("New Module saved", p_Message)
                    BTLog.LogThisTransaction("Module Master", "Created module " & txtModule.Text)
                End If
            End If
            ' Early Exit Sub paths after open_Connection leave through Finally, which closes the
            ' connection only if it is still open.
            sConnection.close_Connection(oConn)
            ' The list is rebuilt with the Tag at "N", and then getModule reloads the fields for
            ' the ModuleId just saved.
            cmbModule.Tag = "N"
            fillModules()
            DefectLog.getModules(True)
            cmbModule.Tag = "Y"
            getModule()
            cmbModule.Focus()
            Application.DoEvents()
            'code for new implementation of defectlog
            DefectLogNew.getModules()
        Catch ex As Exception
            MessageBox.Show(ex.StackTrace.ToString, p_Message)
        Finally
            If oConn IsNot Nothing AndAlso oConn.State <> ConnectionState.Closed Then
                sConnection.close_Connection(oConn)
            End If
        End Try
        cmbModule.Focus()

    End Sub

    ''' <summary>
    ''' True writes MyStatus 'Y' (deactivate) and False writes 'N' (activate). The row is matched by
    ''' the module name in the combo, with quotes doubled. If the user answers No, only the focus
    ''' changes.
    ''' </summary>
    Sub DeactivateModule(ByVal blnTrueFalse As Boolean)
        Dim strAct As String
        Dim strActionCode As String
        If blnTrueFalse = True Then
            strAct = "deactivate"
            strActionCode = "Y"
        Else
            strAct = "activate"
            strActionCode = "N"
        End If
        If MessageBox.Show("Do you want to " & strAct & " this module", p_Message, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim dbcTmp As IDbConnection
            Dim strSql As String

            dbcTmp = sConnection.open_Connection()
            strSql = "update tblModule set MyStatus='" & strActionCode & "' where Module= '" & cmbModule.Text.Trim().Replace("'", "''") & "'"
            If sConnection.excuteCommand(strSql, dbcTmp) Then
                ' The past tense is made by appending "d", for example "deactivate" becomes
                ' "deactivated".
                MessageBox.Show("Module " & strAct & "d successfully", p_Message)
                BTLog.LogThisTransaction("Module Master", "Module " & cmbModule.Text & " " & strAct & "d")
            End If
            dbcTmp.Close()
            Application.DoEvents()
            DefectLog.getModules(True)
            fillModules()
            getModule()
        End If
        cmbModule.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the module's defects, programs and the module row in one transaction, then clears
    ''' the defect-child tables of rows whose DefectId is gone. Only a failed module delete raises
    ''' an error and forces a rollback; the results of the other statements are not checked.
    ''' </summary>
    Sub PermanentModuleDelete()

        If Not btnDelete.Enabled Then
            Exit Sub
        End If

        If cmbModule.Text = "(New Module)" Then
            MessageBox.Show("Select a module from the list to delete", p_Message)
            cmbModule.Focus()
            Exit Sub
        End If
        Dim strMessage As String
        strMessage = "Deleting a Module will delete all Programs associated with this Module and all the defects raised for this Module." & vbCrLf & _
            "If you are not sure, we recommend you Deactivate the Module." & vbCrLf & vbCrLf & _
            "Delete Now?"

        ' Only Cancel stops the deletion; OK goes ahead.
        If MessageBox.Show(strMessage, "Confirm Module Deletion", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then Exit Sub

        Dim oConn As IDbConnection
        Dim oTrans As IDbTransaction = Nothing
        Dim blnCommitted As Boolean = False

        oConn = sConnection.open_Connection
        Try
            Dim strSql As String
            oTrans = oConn.BeginTransaction()

            strSql = "Delete from tblDefectLog where ModuleId = '" & ModuleId.ToString & "'"
            sConnection.excuteCommand(strSql, oConn, oTrans)

            strSql = "Delete from tblProgram where ModuleId = " & ModuleId.ToString
            sConnection.excuteCommand(strSql, oConn, oTrans)

            strSql = "Delete from tblModule where ModuleId = " & ModuleId.ToString
            If Not sConnection.excuteCommand(strSql, oConn, oTrans) Then Throw New DataException(strSql)

            Application.DoEvents()

            ' These statements remove orphans across every module, not only this one. Example:
            ' once this module's defect 40 is gone from tblDefectLog, its image,
            ' system-information, history and notify rows are deleted, and its attachments are
            ' marked 'Del' rather than removed.
            strSql = "Delete from tblDLImageDt where DefectId not in (Select DefectId from tblDefectLog)"
            sConnection.excuteCommand(strSql, oConn, oTrans)

            strSql = "Delete from tblDefectSysInformation where DefectId not in (Select DefectId from tblDefectLog)"
            sConnection.excuteCommand(strSql, oConn, oTrans)

            strSql = "Delete from tblDefectHistory where DefectId not in (Select DefectId from tblDefectLog)"
            sConnection.excuteCommand(strSql, oConn, oTrans)

            strSql = "Delete from tblBugNotify where DefectId not in (Select DefectId from tblDefectLog)"
            sConnection.excuteCommand(strSql, oConn, oTrans)

            strSql = "Update tblDAttachments set sFileStatus = 'Del' where DefectId not in (Select DefectId from tblDefectLog)"
            sConnection.excuteCommand(strSql, oConn, oTrans)

            ' The flag is set right after the commit, so an exception raised later by the message,
            ' the log or RemoveAllExtras does not try to roll back committed work.
            oTrans.Commit()
            blnCommitted = True

            MessageBox.Show("Module deleted successfully", p_Message)
            BTLog.LogThisTransaction("Module Master", "Module " & cmbModule.Text & " deleted.")

            HandleAttachments.RemoveAllExtras()

        Catch ex As Exception
            If Not blnCommitted Then
                oTrans.Rollback()
                MessageBox.Show("Module could not be deleted this time", p_Message)
            End If

        End Try

        ' The connection is closed and the module lists are refreshed whether the delete succeeded
        ' or not.
        oConn.Close()
        DefectLog.getModules(True)

        'code for new implementation of defectlog
        DefectLogNew.getModules()

        Application.DoEvents()
        fillModules()
        getModule()
        cmbModule.Focus()

    End Sub

    ''' <summary>
    ''' Fills the text boxes and the project selection from the stored row for ModuleId. It does
    ''' nothing while the Tag is not "Y" or when ModuleId is 0, and NULL columns are detected by
    ''' type name and become "" or no selection.
    ''' </summary>
    Private Sub getModule()

        If Not (CStr(cmbModule.Tag) = "Y") Then
            Exit Sub
        End If

        If ModuleId <> 0 Then
            Dim strSql As String
            Dim dt As DataTable
            strSql = "select * from tblModule where ModuleId = " & ModuleId.ToString
            dt = sConnection.getTable(strSql)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    txtModule.Text = If(dt.Rows(0).Item("Module").GetType.FullName.ToString = "System.DBNull", "", dt.Rows(0).Item("Module").ToString)
                    ' FindString matches the start of the text and ignores case; because the list
                    ' is sorted by Project, an exact name comes before longer names that begin
                    ' with it. A missing project gives -1 and clears the selection.
                    cmbProject.SelectedIndex = If(dt.Rows(0).Item("ProjectId").GetType.FullName.ToString = "System.DBNull", -1, _
                        cmbProject.FindString(DefectLog.getProjectById(dt.Rows(0).Item("ProjectId").ToString), -1))
                    ' Turns doubled quotes back into single ones.
                    txtRemarks.Text = If(dt.Rows(0).Item("Remarks").GetType.FullName = "System.DBNull", "", dt.Rows(0).Item("Remarks").ToString.Replace("''", "'"))
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Looks up the id by the name shown in the combo. It returns 0 for the placeholder or when no
    ''' row matches, and the first row's id if several rows match.
    ''' </summary>
    Private Function getSelModuleId() As Integer
        getSelModuleId = 0
        If Not cmbModule.Text.Trim = "(New Module)" Then
            Dim strSql As String
            Dim dt As DataTable
            strSql = "select ModuleId from tblModule where Module = '" & cmbModule.Text.Replace("'", "''") & "'"
            dt = sConnection.getTable(strSql)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    getSelModuleId = Convert.ToInt32(dt.Rows(0).Item("ModuleId"))
                    Exit Function
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns "1" when no table comes back or MAX is NULL on an empty table; otherwise it returns
    ''' MAX+1 as text, for example "13" after 12.
    ''' </summary>
    Private Function getNewModuleId() As String
        Dim strSql As String
        Dim dt As DataTable
        strSql = "select max(ModuleId) from tblModule"
        dt = sConnection.getTable(strSql)
        If dt Is Nothing Then
            Return Convert.ToString(1)
        End If
        If dt.Rows(0).Item(0).GetType.FullName.ToString = "System.DBNull" Then
            Return Convert.ToString(1)
        Else
            Return Convert.ToString((Convert.ToDecimal(dt.Rows(0).Item(0))) + 1)
        End If
    End Function

    ''' <summary>
    ''' "View" turns off Save, Delete and Deactivate; any other level turns Save and Delete on and
    ''' leaves Deactivate as it was, and the selection handler then adjusts these for the current
    ''' entry.
    ''' </summary>
    Private Sub SetAccessControl()

        If AccessControl.acMMods = "View" Then
            btnSave.Enabled = False
            btnDelete.Enabled = False
            p_frmMain.tlbMain.Buttons(9).Enabled = False ' Save
            p_frmMain.tlbMain.Buttons(10).Enabled = False ' Delete
            btnDeActivate.Enabled = False
        Else
            btnSave.Enabled = True
            btnDelete.Enabled = True
            p_frmMain.tlbMain.Buttons(9).Enabled = True ' Save
            p_frmMain.tlbMain.Buttons(10).Enabled = True ' Delete
        End If

    End Sub

    ''' <summary>
    ''' Returning False stops Alt-key mnemonics from being processed here; single letters are
    ''' handled in ProcessDialogChar instead.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        Return False
    End Function 'ProcessMnemonic

    ''' <summary>
    ''' The letters s, c, d and a, in either case, press Save, Close, Delete and Activate/Deactivate
    ''' when that button is enabled. Only Close returns True to mark the character as handled; the
    ''' others return False.
    ''' </summary>
    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean

        If charCode.ToString.ToLower = "s" Then
            If btnSave.Enabled Then
                btnSave_Click(Me, System.EventArgs.Empty)
            End If

        ElseIf charCode.ToString.ToLower = "c" Then
            If btnClose.Enabled Then
                btnClose_Click(Me, System.EventArgs.Empty)
                Return True
            End If

        ElseIf charCode.ToString.ToLower = "d" Then
            If btnDelete.Enabled Then
                btnDelete_Click(Me, System.EventArgs.Empty)
            End If

        ElseIf charCode.ToString.ToLower = "a" Then
            If btnDeActivate.Enabled Then
                btnDeActivate_Click(Me, System.EventArgs.Empty)
            End If

        End If
        Return False

    End Function 'ProcessDialogChar

#End Region

    Private Sub cmbProject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProject.SelectedIndexChanged

    End Sub
End Class
