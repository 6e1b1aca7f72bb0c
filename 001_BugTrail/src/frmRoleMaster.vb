Option Strict Off
Option Explicit On 

Imports System.Resources

Partial Public Class frmRoleMaster
    ''' <summary>
    ''' Maintains user roles: it lists role names in cmbRoles, shows the chosen role's name, remarks
    ''' and per-function permissions, and writes changes back in a database transaction. Each
    ''' permission is a ComboBox in pnlRoleFunctions whose Tag holds a FunctionName, and reads and
    ''' writes find the right box by comparing that Tag with the function rows. The id of the loaded
    ''' role (intRoleId), the function list (dtFunctions) and the blnGetRoles guard are shared
    ''' across load, save, update and delete. After every successful write the code rebinds the role
    ''' list with GetRoles and then resets the editor with InitializeMyControls, in that order.
    ''' ctlContainer is only the loop variable for the panel scans.
    ''' </summary>
    Private ctlContainer As Control

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Set only after GetRoles has bound the role list, so cmbRoles_SelectedIndexChanged ignores
    ''' the selection events raised while the list is rebound. Writers clear it before calling
    ''' GetRoles again.
    ''' </summary>
    Private blnGetRoles As Boolean

    ''' <summary>
    ''' FunctionId and FunctionName rows, loaded once in GetAllFunctions. Save and update walk these
    ''' rows to decide which permission combos are written.
    ''' </summary>
    Private dtFunctions As DataTable
    ''' <summary>
    ''' Id of the role last loaded by GetRoleValues. UpdateRole and DeleteRole target this id, so it
    ''' must match the name shown in cmbRoles.
    ''' </summary>
    Private intRoleId As Integer
    ''' <summary>
    ''' Set on Deactivate so that the next Activated event resets the editor and reloads the current
    ''' selection.
    ''' </summary>
    Private blnDeactivated As Boolean
    ''' <summary>
    ''' GetRoles runs before the handler call so that blnGetRoles is already true and the handler
    ''' does its work. GetAllFunctions must also run before any save, because the write loops read
    ''' dtFunctions.
    ''' </summary>
    Private Sub frmRoleMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.RolesHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"
        HandleForms.setGBToForm(Me, Me.gbRoleMaster)
        GetRoles()
        GetAllFunctions()
        InitializeMyControls()
        cmbRoles_SelectedIndexChanged(Me, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Each activation highlights this form's toolbar button and puts the form title in the first
    ''' status-bar panel. The controls are reset only when the form is coming back from a
    ''' deactivation.
    ''' </summary>
    Private Sub frmRoleMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        HandleForms.ActivateButton("Roles")
        If blnDeactivated = True Then
            blnDeactivated = False
            InitializeMyControls()
            cmbRoles_SelectedIndexChanged(Me, System.EventArgs.Empty)
        End If
        p_frmMain.StatusBar1.Panels(0).Text = Me.Text
    End Sub

    ''' <summary>
    ''' This flag is read back in frmRoleMaster_Activated.
    ''' </summary>
    Private Sub frmRoleMaster_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        blnDeactivated = True
    End Sub

    ''' <summary>
    ''' Keeps the main toolbar button at index 10 in step with Delete. Index 9 does the same for
    ''' Save in the next handler.
    ''' </summary>
    Private Sub btnDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.EnabledChanged
        p_frmMain.tlbMain.Buttons(10).Enabled = btnDelete.Enabled
    End Sub

    Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged
        p_frmMain.tlbMain.Buttons(9).Enabled = btnSave.Enabled
    End Sub

    ''' <summary>
    ''' Clearing the shared p_frmRoleMaster reference leaves no global pointing at the closed form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        p_frmRoleMaster = Nothing
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveRole()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteRole()
    End Sub

    ''' <summary>
    ''' Also called by hand from Load and Activated. It does nothing until GetRoles has set
    ''' blnGetRoles.
    ''' </summary>
    Private Sub cmbRoles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRoles.SelectedIndexChanged
        If blnGetRoles Then
            ' An existing role name loads its values. Delete is switched on only when the roles
            ' access level is "Full", and otherwise keeps its current state.
            If cmbRoles.Text.Trim() <> "(New Role)" AndAlso cmbRoles.Text.Trim() <> "" Then
                GetRoleValues(cmbRoles.Text.Trim().ToString)
                If AccessControl.acMRoles = "Full" Then
                    btnDelete.Enabled = True
                End If
            Else
                ' "(New Role)" clears the editor for entry. An empty text shows a prompt and
                ' returns without the final focus call.
                If cmbRoles.Text.Trim() = "(New Role)" Then
                    InitializeMyControls()
                    btnDelete.Enabled = False
                ElseIf cmbRoles.Text.Trim() = "" Then
                    MessageBox.Show("Select an item from the list to edit", p_Message)
                    cmbRoles.Focus()
                    Return
                End If
            End If
            cmbRoles.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Also called from the main form (it is Public), which is why it repeats the Enabled check of
    ''' btnSave. An existing role is handed to UpdateRole. A new role gets one tblRoleMaster row
    ''' plus one tblRoleFunctions row per matched function, all in one transaction.
    ''' </summary>
    Public Sub SaveRole()
        ' VB names are case-insensitive, so this local intRoleid hides the intRoleId field for the
        ' whole method. The new id is never stored in the field.
        Dim intRoleid, intCount As Integer
        Dim strQuery, strItem2, strItem3, strItem4 As String
        If btnSave.Enabled = False Then Exit Sub
        If CheckFields() = True Then Exit Sub
        If sConnection.CheckUserLog() = True Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If
        ' Only new roles are checked for a placeholder name and for a name clash. A rename through
        ' UpdateRole skips the duplicate check.
        If cmbRoles.Text.Trim() = "(New Role)" Then
            If txtRoleName.Text.Trim.ToLower = "(new role)" Then
                MessageBox.Show("Give a meaningful name to the Role", p_Message)
                txtRoleName.Focus()
                Exit Sub
            End If
            If CheckIfRoleExists(txtRoleName.Text.Trim) = True Then
                MessageBox.Show("A role with this name already exists", p_Message)
                txtRoleName.Focus()
                Exit Sub
            End If
        End If

        If cmbRoles.Text.Trim = "" Then
            MessageBox.Show("Select a role from the list to edit", p_Message)
            cmbRoles.Focus()
            Exit Sub
        End If

        ' This check comes after the new-role branch, so it only stops edits of an existing role
        ' named Admin.
        If cmbRoles.Text.Trim = "Admin" Then
            MessageBox.Show("Cannot update the role Admin", p_Message)
            cmbRoles.Focus()
            Exit Sub
        End If

        ' Every non-new role leaves here for UpdateRole, and the lines below run only for "(New
        ' Role)".
        If cmbRoles.Text.Trim() <> "(New Role)" Then
            UpdateRole()
            cmbRoles.Focus()
            Exit Sub
        End If

        ' Every failure branch below must roll back and close this connection itself, because no
        ' Finally block does it.
        Dim cnCon As IDbConnection = sConnection.open_Connection()
        Dim trMyTrans As IDbTransaction = cnCon.BeginTransaction()

        ' CheckFields has already rejected apostrophes in the name, so only the remarks need their
        ' quotes doubled for the SQL literal.
        strItem3 = txtRoleName.Text.Trim() & ""
        strItem4 = txtRemarks.Text.Trim().Replace("'", "''") & ""

        ' The new id is the current maximum plus one. For example, existing ids 1, 2 and 7 give 8.
        intRoleid = GetNewRoleId()
        strQuery = "Insert Into tblRoleMaster(RoleId, RoleName, RoleRemarks, RoleStatus) Values(" & intRoleid & ",'" & strItem3 & "','" & strItem4 & "','N')"
        Try
            sConnection.excuteCommand(strQuery, cnCon, trMyTrans)
        Catch exp As Exception
            MessageBox.Show("Could not save the role at this time" & vbCrLf & exp.Message.ToString(), p_Message)
            trMyTrans.Rollback()
            cnCon.Close()
            cmbRoles.Focus()
            Exit Sub
        End Try
        If dtFunctions Is Nothing Then
            MessageBox.Show("Could not save the role at this time", p_Message)
            trMyTrans.Rollback()
            cnCon.Close()
            cmbRoles.Focus()
            Exit Sub
        End If
        ' Outer loop over functions, inner loop over the panel controls. For each function, the
        ' first combo whose Tag equals its FunctionName supplies the permission text, and Exit For
        ' leaves the inner loop. A function with no matching combo gets no permission row.
        For intCount = 0 To dtFunctions.Rows.Count - 1
            For Each ctlContainer In pnlRoleFunctions.Controls
                Dim ctlChild As Control
                ctlChild = ctlContainer
                If ctlChild.GetType().ToString() = "System.Windows.Forms.ComboBox" Then
                    Dim cmbCombo As ComboBox
                    cmbCombo = CType(ctlChild, ComboBox)
                    ' Tag.ToString() assumes every ComboBox in the panel has a Tag.
                    If cmbCombo.Tag.ToString() = dtFunctions.Rows(intCount)("FunctionName").ToString() Then
                        strItem2 = "Insert Into tblRoleFunctions(RoleId, FunctionId, RolePermission) Values (" & intRoleid & "," & Convert.ToInt32(dtFunctions.Rows(intCount)("FunctionId").ToString()) & ",'" & cmbCombo.Text.ToString() & "')"
                        Try
                            sConnection.excuteCommand(strItem2, cnCon, trMyTrans)
                        Catch exp As Exception
                            MessageBox.Show("Could not insert the permissions for the role at this time, try again" & vbCrLf & exp.Message, p_Message)
                            trMyTrans.Rollback()
                            cnCon.Close()
                            cmbRoles.Focus()
                            Exit Sub
                        End Try
                        Exit For
                    End If
                End If
            Next
        Next

        ' The commit is reached only when the role row and every permission insert succeeded. Any
        ' failure above rolled back all of them together.
        trMyTrans.Commit()
        MessageBox.Show("Role created successfully", p_Message)

        cnCon.Close()
        cnCon = Nothing
        trMyTrans = Nothing
        ' Cleared so that rebinding in GetRoles does not fire the selection handler. GetRoles sets
        ' it back once the list is bound.
        blnGetRoles = False
        GetRoles()
        InitializeMyControls()
        Application.DoEvents()
        cmbRoles.Focus()
    End Sub

    ''' <summary>
    ''' Reached only from SaveRole after validation. It writes the name, remarks and each matched
    ''' permission for the role in intRoleId within one transaction, then rebinds and resets the
    ''' form as SaveRole does.
    ''' </summary>
    Private Sub UpdateRole()
        Dim intCount As Integer
        Dim strQuery, strItem2, strItem3, strItem4 As String
        Dim cnCon As IDbConnection = sConnection.open_Connection()
        Dim trMyTrans As IDbTransaction = cnCon.BeginTransaction()

        strItem3 = txtRoleName.Text.Trim() & ""
        strItem4 = txtRemarks.Text.Trim().Replace("'", "''") & ""
        ' The WHERE clause uses the intRoleId field set by GetRoleValues, so the row changed is
        ' the role last loaded, even if its name has been edited.
        strQuery = "Update tblRoleMaster set RoleName = '" & strItem3 & "', RoleRemarks = '" & strItem4 & "' Where RoleId = " & intRoleId
        Try
            sConnection.excuteCommand(strQuery, cnCon, trMyTrans)
        Catch exp As Exception
            MessageBox.Show("Could not update the role at this time" & vbCrLf & exp.Message.ToString(), p_Message)
            trMyTrans.Rollback()
            cnCon.Close()
            cmbRoles.Focus()
            Exit Sub
        End Try
        If dtFunctions Is Nothing Then
            MessageBox.Show("Could not update the role at this time", p_Message)
            trMyTrans.Rollback()
            cnCon.Close()
            cmbRoles.Focus()
            Exit Sub
        End If
        ' Same Tag-to-FunctionName matching as the insert loop in SaveRole, but each statement
        ' updates the row for this RoleId and FunctionId.
        For intCount = 0 To dtFunctions.Rows.Count - 1
            For Each ctlContainer In pnlRoleFunctions.Controls
                Dim ctlChild As Control
                ctlChild = ctlContainer
                If ctlChild.GetType().ToString() = "System.Windows.Forms.ComboBox" Then
                    Dim cmbCombo As ComboBox
                    cmbCombo = CType(ctlChild, ComboBox)
                    If cmbCombo.Tag.ToString() = dtFunctions.Rows(intCount)("FunctionName").ToString() Then
                        strItem2 = "Update tblRoleFunctions set RolePermission = '" & cmbCombo.Text.ToString() & "' where RoleId = " & intRoleId & " And Functionid = " & Convert.ToInt32(dtFunctions.Rows(intCount)("FunctionId").ToString())
                        Try
                            sConnection.excuteCommand(strItem2, cnCon, trMyTrans)
                        Catch exp As Exception
                            MessageBox.Show("Could not update the permissions for the role at this time, try again" & vbCrLf & exp.Message, p_Message)
                            trMyTrans.Rollback()
                            cnCon.Close()
                            cmbRoles.Focus()
                            Exit Sub
                        End Try
                        Exit For
                    End If
                End If
            Next
        Next

        trMyTrans.Commit()
        MessageBox.Show("Role updated successfully", p_Message)
        Application.DoEvents()
        cnCon.Close()
        cnCon = Nothing
        trMyTrans = Nothing
        blnGetRoles = False
        GetRoles()
        InitializeMyControls()
        Application.DoEvents()
        cmbRoles.Focus()
    End Sub

    ''' <summary>
    ''' Public, so it is reachable from the main form, hence the Enabled guard. The checks run in
    ''' this order: connection, placeholder, Admin, user confirmation, then the count of linked
    ''' users. Only then are the role and its permissions removed in one transaction.
    ''' </summary>
    Public Sub DeleteRole()
        If btnDelete.Enabled = False Then Exit Sub
        If sConnection.CheckUserLog() = True Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If
        If cmbRoles.Text.Trim() = "(New Role)" Then
            MessageBox.Show("Select a role from the list to delete", p_Message)
            cmbRoles.Focus()
            Exit Sub
        End If

        If cmbRoles.Text.Trim = "Admin" Then
            MessageBox.Show("Cannot delete Administrator", p_Message)
            cmbRoles.Focus()
            Exit Sub
        End If

        Dim intCount As Integer
        ' The user count runs only after the user says Yes. Users with MyStatus 'N' and this
        ' RoleId block the delete. For example, a count of 3 shows "there are 3 users".
        If MessageBox.Show("All permissions for this role will be deleted permanently", p_Message, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            intCount = sConnection.getScalar("Select Count(*) from tblUserMaster where MyStatus = 'N' And RoleId = " & intRoleId)
            If intCount <> 0 Then
                MessageBox.Show("Cannot delete the role, there are " & intCount & " users associated with this role")
                cmbRoles.Focus()
                Exit Sub
            End If
        Else
            cmbRoles.Focus()
            Exit Sub
        End If

        Dim cnCon As IDbConnection = sConnection.open_Connection()
        Dim trMyTrans As IDbTransaction = cnCon.BeginTransaction()
        ' The master row is deleted first and the permission rows second. excuteCommand returning
        ' False at either step rolls both back.
        Dim strQuery As String = "Delete from tblRoleMaster where RoleId = " & intRoleId
        Try
            Dim blnFlag As Boolean = sConnection.excuteCommand(strQuery, cnCon, trMyTrans)
            If blnFlag = True Then
                blnFlag = sConnection.excuteCommand("Delete from tblRoleFunctions where roleid = " & intRoleId, cnCon, trMyTrans)
                If blnFlag = True Then
                    MessageBox.Show("Successfully deleted the Role", p_Message)
                    cmbRoles.Focus()
                    ' The log entry is written before the commit below. It reads the role name
                    ' from cmbRoles, which still shows the deleted role at this point.
                    BTLog.LogThisTransaction("Role Master", "Deleted role " & cmbRoles.Text)
                Else
                    MessageBox.Show("Could not delete the role at this time", p_Message)
                    trMyTrans.Rollback()
                    cnCon.Close()
                    cmbRoles.Focus()
                    Exit Sub
                End If
            Else
                MessageBox.Show("Could not delete the role at this time", p_Message)
                cmbRoles.Focus()
                trMyTrans.Rollback()
                cnCon.Close()
                Exit Sub
            End If
        Catch exp As Exception
            MessageBox.Show("Errors occured while trying to delete the role" & vbCrLf & exp.Message, p_Message)
            trMyTrans.Rollback()
            cnCon.Close()
            cmbRoles.Focus()
            Exit Sub
        End Try

        trMyTrans.Commit()
        cnCon.Close()
        trMyTrans = Nothing
        cnCon = Nothing
        blnGetRoles = False
        GetRoles()
        InitializeMyControls()
        cmbRoles.Focus()
    End Sub
    ''' <summary>
    ''' Rebinds cmbRoles to every RoleName plus a "(New Role)" row, shown in RoleName order through
    ''' the DefaultView sort. If getTable returns Nothing, the binding and blnGetRoles are left
    ''' unchanged.
    ''' </summary>
    Private Sub GetRoles()
        Dim strQuery As String
        Dim dtRoles As DataTable
        Dim dr As DataRow
        strQuery = "Select RoleName from tblRoleMaster"
        dtRoles = sConnection.getTable(strQuery)
        If dtRoles Is Nothing = False Then
            ' The placeholder is added only to the in-memory table and is never written back to
            ' the database.
            dr = dtRoles.NewRow()
            dr(0) = "(New Role)"
            dtRoles.Rows.Add(dr)
            ' The DataSource is cleared before Items.Clear, because Items cannot be cleared while
            ' the combo is data-bound.
            dtRoles.DefaultView.Sort = "RoleName"
            If cmbRoles.DataSource Is Nothing = False Then
                cmbRoles.DataSource = Nothing
            End If
            cmbRoles.Items.Clear()
            cmbRoles.Text = ""
            cmbRoles.BeginUpdate()
            cmbRoles.DataSource = dtRoles
            cmbRoles.DisplayMember = "RoleName"
            cmbRoles.EndUpdate()
            cmbRoles.Refresh()
            ' From here on, selection changes load role values.
            blnGetRoles = True
        End If
        If cmbRoles.Items.Count > 0 Then
            cmbRoles.SelectedIndex = 0
        End If
        dr = Nothing
        dtRoles = Nothing
    End Sub

    ''' <summary>
    ''' Relies on getScalar returning the current maximum id. Ids are not reserved, so two clients
    ''' saving at once could compute the same value.
    ''' </summary>
    Private Function GetNewRoleId() As Integer
        Dim intRoleid As Integer
        Dim strRoleQuery As String = "Select Max(RoleId) from tblRoleMaster"
        intRoleid = sConnection.getScalar(strRoleQuery)
        Return intRoleid + 1
    End Function

    ''' <summary>
    ''' Fills the name, remarks and intRoleId from the first tblRoleMaster row matching the name. It
    ''' then sets each permission combo from the RoleFunctions rows with the same RoleName.
    ''' </summary>
    Private Sub GetRoleValues(ByVal strRoleName As String)
        Dim strQuery As String
        Dim vwFunctions As DataView
        strQuery = "Select * from tblRoleMaster where RoleName = '" & strRoleName & "'"
        vwFunctions = sConnection.getView(strQuery)
        If vwFunctions Is Nothing = False Then
            intRoleId = Convert.ToInt32(vwFunctions(0)("RoleId").ToString())
            txtRoleName.Text = vwFunctions(0)("RoleName").ToString()
            ' Undoes the quote doubling applied when remarks are saved. For example, stored
            ' O''Neil shows as O'Neil.
            txtRemarks.Text = vwFunctions(0)("RoleRemarks").ToString().Replace("''", "'") & ""
        End If
        vwFunctions = Nothing

        ' RoleFunctions is queried by RoleName, while writes go to tblRoleFunctions by RoleId.
        strQuery = "Select * from RoleFunctions Where RoleName = '" & strRoleName & "'"
        Dim intCount As Integer
        vwFunctions = sConnection.getView(strQuery)
        If vwFunctions Is Nothing = False Then
            Dim ctlChild As Control
            Dim cmbCombo As ComboBox
            For intCount = 0 To vwFunctions.Count - 1
                For Each ctlContainer In pnlRoleFunctions.Controls
                    ctlChild = ctlContainer
                    If ctlChild.GetType().ToString() = "System.Windows.Forms.ComboBox" Then
                        cmbCombo = CType(ctlChild, ComboBox)
                        If cmbCombo.Tag.ToString() = vwFunctions(intCount)("FunctionName").ToString() Then
                            ' FindStringExact returns -1 when the stored permission text is not in
                            ' the combo's list, and that clears the selection.
                            cmbCombo.SelectedIndex = cmbCombo.FindStringExact(vwFunctions(intCount)("RolePermission").ToString(), -1)
                            Exit For
                        End If
                    End If
                Next
            Next
            ctlChild = Nothing
            cmbCombo = Nothing
        End If
        vwFunctions = Nothing
    End Sub

    ''' <summary>
    ''' Blanks the name and remarks, sets every permission combo to its first entry, selects "(New
    ''' Role)" and then reapplies the access rules. Selecting "(New Role)" can raise the selection
    ''' handler, which calls back here.
    ''' </summary>
    Private Sub InitializeMyControls()
        txtRoleName.Text = ""
        txtRemarks.Text = ""
        cmbRoles.Text = ""
        Dim ctlChild As Control
        Dim cmbCombo As ComboBox
        For Each ctlContainer In pnlRoleFunctions.Controls
            ctlChild = ctlContainer
            If ctlChild.GetType().ToString() = "System.Windows.Forms.ComboBox" Then
                cmbCombo = CType(ctlChild, ComboBox)
                ' Index 0 is treated by CheckFields as "no permission", so a freshly reset role
                ' has none.
                cmbCombo.SelectedIndex = 0
            End If
        Next
        ' FindStringExact returns -1 if the placeholder is missing, which leaves nothing selected.
        cmbRoles.SelectedIndex = cmbRoles.FindStringExact("(New Role)")
        cmbCombo = Nothing
        ctlChild = Nothing
        SetAccessControl()
        cmbRoles.Focus()
    End Sub

    ''' <summary>
    ''' Only disables. A "View" level switches off Save and Delete and their toolbar twins at
    ''' indexes 9 and 10. No other level re-enables them here.
    ''' </summary>
    Private Sub SetAccessControl()
        If AccessControl.acMRoles = "View" Then
            btnSave.Enabled = False
            btnDelete.Enabled = False
            p_frmMain.tlbMain.Buttons(9).Enabled = False
            p_frmMain.tlbMain.Buttons(10).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the input is invalid, and callers exit on True. It rejects apostrophes in
    ''' the name, an empty name, and the case where exactly 18 permission combos are at index 0.
    ''' </summary>
    Private Function CheckFields() As Boolean
        Dim blnFlag As Boolean = False
        Dim intValidator As Integer = 0
        If txtRoleName.Text.IndexOf("'", 0) <> -1 Then
            MessageBox.Show(p_SplChrMsg, p_Message)
            txtRoleName.Focus()
            blnFlag = True
            Return blnFlag
        End If
        If txtRoleName.Text.Trim() = "" Then
            MessageBox.Show("Enter a name for the role", p_Message)
            blnFlag = True
            txtRoleName.Focus()
            Return blnFlag
        End If
        For Each ctlContainer In pnlRoleFunctions.Controls
            Dim ctlChild As Control
            ctlChild = ctlContainer
            If ctlChild.GetType().ToString() = "System.Windows.Forms.ComboBox" Then
                Dim cmbCombo As ComboBox
                cmbCombo = CType(ctlChild, ComboBox)
                ' An unselected combo is forced to index 0 and counted the same as one already at
                ' index 0.
                If cmbCombo.SelectedIndex = -1 Then
                    cmbCombo.SelectedIndex = 0
                    intValidator += 1
                ElseIf cmbCombo.SelectedIndex = 0 Then
                    intValidator += 1
                End If
            End If
        Next
        ' Only an exact count of 18 triggers the message. If the panel held a different number of
        ' combos, all left at index 0 would pass.
        If intValidator = 18 Then
            MessageBox.Show("A role must have atleast one permission associated with it", p_Message)
            txtRoleName.Focus()
            blnFlag = True
            Return blnFlag
        End If
        Return blnFlag
    End Function

    ''' <summary>
    ''' Replaces any earlier table with a fresh read of tblFunctionMaster. If getTable returns
    ''' Nothing, save and update stop with an error.
    ''' </summary>
    Private Sub GetAllFunctions()
        If dtFunctions Is Nothing = False Then
            dtFunctions = Nothing
        End If
        dtFunctions = sConnection.getTable("Select FunctionId, FunctionName from tblFunctionMaster")
    End Sub

    ''' <summary>
    ''' True when any tblRoleMaster row has this exact name. The name match follows the database's
    ''' comparison rules.
    ''' </summary>
    Private Function CheckIfRoleExists(ByVal strRoleName As String) As Boolean
        Dim strQuery As String
        Dim intCount As Integer
        strQuery = "Select count(*) from tblRoleMaster where RoleName = '" & strRoleName & "'"
        intCount = sConnection.getScalar(strQuery)
        If intCount = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returning False stops the form from handling Alt mnemonics for its controls.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Plain S, C and D keys act as shortcuts for the Save, Close and Delete buttons when those
    ''' buttons are enabled. Only Close reports the key as handled. The others fall through to
    ''' return False.
    ''' </summary>
    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
        If charCode.ToString.ToLower() = "s" Then
            If btnSave.Enabled = True Then
                btnSave_Click(Me, System.EventArgs.Empty)
            End If
        ElseIf charCode.ToString.ToLower() = "c" Then
            If btnClose.Enabled = True Then
                btnClose_Click(Me, System.EventArgs.Empty)
                ' The form has already closed here, so the key is marked as handled.
                Return True
            End If
        ElseIf charCode.ToString.ToLower() = "d" Then
            If btnDelete.Enabled = True Then
                btnDelete_Click(Me, System.EventArgs.Empty)
            End If
        End If
        Return False
    End Function
End Class
