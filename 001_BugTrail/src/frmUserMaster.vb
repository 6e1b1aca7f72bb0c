Imports System.Security.Cryptography
''' <summary>
''' Maintains the rows of tblUserMaster. It lists users in cmbAllUsers and loads the selected one
''' into the text boxes and combos. It saves a new or edited user, switches MyStatus between active
''' and inactive, and deletes a user together with the defects raised by that user. Many button
''' states are mirrored onto the main form's toolbar.
''' </summary>
Public Class frmUserMaster

   Public Sub New()
       MyBase.New()

       'This call is required by the Windows Form Designer.
       InitializeComponent()

       'Add any initialization after the InitializeComponent() call

   End Sub

#Region " Global Variables "
   ''' <summary>
   ''' UserId of the loaded user, or 0 while the "(New User)" entry is shown. It is set by the
   ''' selection handler and by GetUserDetails, and read by the UPDATE's WHERE clause, by
   ''' PermanentUserDelete and by the Projects dialog.
   ''' </summary>
   Private intUserid As Integer
   ''' <summary>
   ''' Backing field for ProjectStatus, filled from the ProjectStatus column in GetUserDetails and
   ''' handed to frmUserProjects.
   ''' </summary>
   Private strProjectStatus As String
   ''' <summary>
   ''' Set on Deactivate and consumed on Activated, so the lists are requeried only when focus comes
   ''' back from elsewhere. On the first activation after Load the flag is still False, so setup
   ''' does not run twice.
   ''' </summary>
   Private blnDeactivated As Boolean
#End Region

#Region " Form Events "
   ''' <summary>
   ''' The help file is expected next to the executable. HandleForms places the group box and
   ''' highlights the Users toolbar button before initializeMe fills the combos.
   ''' </summary>
   Private Sub frmUserMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
       UsersHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"
       HandleForms.setGBToForm(Me, gbUserMaster)
       HandleForms.ActivateButton("Users")
       initializeMe()
   End Sub
   Private Sub frmUserMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
       ' Repeats the Load setup each time the form regains focus after losing it, so users,
       ' contacts and roles are queried again.
       If blnDeactivated = True Then
           blnDeactivated = False
           HandleForms.setGBToForm(Me, gbUserMaster)
           HandleForms.ActivateButton("Users")
           initializeMe()
       End If
       ' The main status bar shows this form's title on every activation, not only the first.
       BTMainModule.p_frmMain.StatusBar1.Panels(0).Text = Me.Text
   End Sub
   Private Sub frmUserMaster_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
       blnDeactivated = True
   End Sub
   Private Sub btnDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.EnabledChanged
       ' Toolbar button 10 follows btnDelete. Any code that toggles btnDelete.Enabled updates the
       ' toolbar through this handler.
       BTMainModule.p_frmMain.tlbMain.Buttons(10).Enabled = btnDelete.Enabled
   End Sub
   Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged
       ' Toolbar button 9 follows btnSave in the same way.
       BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = btnSave.Enabled
   End Sub
   Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
       Me.Close()
       ' Clearing the module-level reference after Close means the next request for this screen
       ' has to create a new instance.
       BTMainModule.p_frmUserMaster = Nothing
   End Sub
   Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
       PermanentUserDelete()
   End Sub
   Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
       SaveUser()
   End Sub
   Private Sub btnDeactivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeactivate.Click
       ' Admin and the logged-in user can never change status. Otherwise the button caption picks
       ' the direction. The selection handler sets "&Activate" for an inactive user, which makes
       ' DeactivateUser(False) reactivate them; any other caption deactivates.
       If cmbAllUsers.Text = "Admin" Then
           MessageBox.Show("Cannot deactivate the user Admin", BTMainModule.p_Message)
           cmbAllUsers.Focus()
           Exit Sub
       ElseIf cmbAllUsers.Text = AccessControl.acUserName.ToString() Then
           MessageBox.Show("Cannot deactivate the currently logged in user", BTMainModule.p_Message)
           cmbAllUsers.Focus()
           Exit Sub
       ElseIf btnDeactivate.Text = "&Activate" Then
           DeactivateUser(False)
       Else
           DeactivateUser(True)
       End If
       cmbAllUsers.Focus()
   End Sub
   Private Sub btnProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProjects.Click
       ' The synthetic "(New User)" row has no stored id, so the dialog opens only for a real
       ' user. It receives intUserid, the name and the ProjectStatus loaded by GetUserDetails, and
       ' it runs modally.
       If cmbAllUsers.Text <> "(New User)" Then
           BTMainModule.p_frmUserProjects = New frmUserProjects
           BTMainModule.p_frmUserProjects.UserId = intUserid
           BTMainModule.p_frmUserProjects.UserName = cmbAllUsers.Text
           BTMainModule.p_frmUserProjects.UserProjectStatus = ProjectStatus
           BTMainModule.p_frmUserProjects.ShowDialog(Me)
       End If
       cmbAllUsers.Focus()
   End Sub
   Private Sub btnChangePassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangePassword.Click
       ' Enabling both password boxes is what makes SaveUser choose the UPDATE that also writes
       ' Password.
       txtPassword.Enabled = True
       txtConfPassword.Enabled = True
       txtPassword.Focus()
   End Sub
   Private Sub cmbAllUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAllUsers.SelectedIndexChanged
       ' getAllUsers sets Tag to "N" while it rebinds the list, so the selection events raised by
       ' the rebinding are ignored here. Only a Tag of "Y" lets the handler reload the form.
       If CStr(cmbAllUsers.Tag) = "Y" Then
           If cmbAllUsers.Text = "" Then
               ' Setting SelectedIndex raises this event again, so an empty selection falls
               ' through to the "(New User)" branch below.
               cmbAllUsers.SelectedIndex = cmbAllUsers.FindStringExact("(New User)")
           ElseIf cmbAllUsers.Text = "(New User)" Then
               ' New-user state: fields cleared, id 0, password boxes open, and Delete,
               ' Deactivate, Projects and Change Password off. Save is allowed only with "Full"
               ' rights to users.
               intUserid = 0
               ClearFields()
               btnDelete.Enabled = False
               BTMainModule.p_frmMain.tlbMain.Buttons(10).Enabled = False
               btnDeactivate.Text = "De&activate"
               btnDeactivate.Enabled = False
               btnProjects.Enabled = False
               txtPassword.Enabled = True
               txtConfPassword.Enabled = True
               btnChangePassword.Enabled = False
               If AccessControl.acMUsers = "Full" Then
                   btnSave.Enabled = True
                   BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = True
               Else
                   btnSave.Enabled = False
                   BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = False
               End If
           Else
               ' Existing user: details are loaded first. Delete and Deactivate become available
               ' only with "Full" rights, and the stored password stays locked until Change
               ' Password is clicked.
               Me.GetUserDetails()
               If AccessControl.acMUsers = "Full" Then
                   btnDelete.Enabled = True
                   btnDeactivate.Enabled = True
                   BTMainModule.p_frmMain.tlbMain.Buttons(10).Enabled = True
               End If
               txtPassword.Enabled = False
               txtConfPassword.Enabled = False
               btnChangePassword.Enabled = True
               btnProjects.Enabled = True
               ' A True result from CheckItemStatus is treated as an active user: the caption
               ' offers deactivation and Save follows the rights. Otherwise the caption becomes
               ' "&Activate" and Save is disabled, so an inactive user cannot be edited until
               ' reactivated.
               If DefectLog.CheckItemStatus("tblUserMaster", "UserName", cmbAllUsers.Text.ToString()) Then
                   btnDeactivate.Text = "De&activate"
                   If AccessControl.acMUsers = "Full" Then
                       btnSave.Enabled = True
                       BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = True
                   Else
                       btnSave.Enabled = False
                       BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = False
                   End If
               Else
                   btnDeactivate.Text = "&Activate"
                   btnSave.Enabled = False
                   BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = False
               End If
           End If
       Else
           Exit Sub
       End If
   End Sub
   Private Sub txtLoginName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoginName.GotFocus
       ' If the password boxes were locked while "(New User)" is showing, entering the login name
       ' reopens them, because a new user always needs a password.
       If cmbAllUsers.Text = "(New User)" AndAlso txtPassword.Enabled = False Then
           txtPassword.Enabled = True
           txtConfPassword.Enabled = True
       End If
   End Sub
#End Region

#Region " Methods "
   Private Sub getAllUsers()
       ' Rows with MyStatus 'R' and the Admin account are left out, so Admin never appears in the
       ' list.
       Dim strSQl As String = "select UserId, UserName from tblUserMaster Where MyStatus <> 'R' And UserName <> 'Admin' order by UserId"
       Dim dvUsers As DataView = sConnection.getView(strSQl)
       ' The "(New User)" row with UserId 0 exists only in the in-memory view and is never written
       ' back. The view is then sorted by UserName, so the entry takes its alphabetical place
       ' among real names.
       Dim drNew As DataRowView = dvUsers.AddNew
       drNew("UserId") = "0"
       drNew("UserName") = "(New User)"
       drNew.EndEdit()
       dvUsers.Sort = "UserName"
       ' Items cannot be cleared while a DataSource is bound, so the binding is dropped first.
       If cmbAllUsers.DataSource IsNot Nothing Then
          cmbAllUsers.DataSource = Nothing
       End If
       cmbAllUsers.Items.Clear()
       ' The "N"/"Y" bracket around rebinding mutes cmbAllUsers_SelectedIndexChanged until the new
       ' source is fully in place.
       cmbAllUsers.Tag = "N"
       cmbAllUsers.BeginUpdate()
       cmbAllUsers.DataSource = dvUsers
       cmbAllUsers.DisplayMember = "UserName"
       cmbAllUsers.ValueMember = "UserId"
       cmbAllUsers.EndUpdate()
       cmbAllUsers.Refresh()
       cmbAllUsers.Tag = "Y"
       drNew = Nothing
       dvUsers = Nothing
   End Sub
   Private Sub GetUserDetails()
       Dim strSQL As String
       Dim dtUserDetails As DataTable
       ' "(New User)" resets the id and fields. An empty selection returns without touching
       ' anything, so the previous values stay on screen.
       If cmbAllUsers.Text = "(New User)" Then
           intUserid = 0
           ClearFields()
           Exit Sub
       ElseIf cmbAllUsers.Text = "" Then
           Exit Sub
       Else
           ' Fields are cleared before the lookup, so if no row matches the name the form is left
           ' blank. The lookup is by displayed name, not by intUserid; an apostrophe is doubled,
           ' so O'Brien becomes O''Brien inside the literal.
           ClearFields()
           strSQL = "Select * from tblUserMaster where UserName = '" & cmbAllUsers.Text.Replace("'", "''") & "'"
           dtUserDetails = sConnection.getTable(strSQL)
           If dtUserDetails IsNot Nothing Then
               If dtUserDetails.Rows.Count <> 0 Then
                   ' These two values feed the later UPDATE, delete and Projects calls.
                   intUserid = Convert.ToInt32(dtUserDetails.Rows(0)("UserId").ToString())
                   ProjectStatus = dtUserDetails.Rows(0)("ProjectStatus").ToString()
                   txtLoginName.Text = dtUserDetails.Rows(0)("UserName").ToString()
                   txtUserName.Text = dtUserDetails.Rows(0)("DisplayName").ToString()
                   ' Stored passwords are never shown; the boxes are always emptied on load.
                   txtPassword.Text = ""
                   txtConfPassword.Text = ""
                   ' A blank ContactName leaves the contact combo on the "{None}" choice that
                   ' ClearFields made.
                   If dtUserDetails.Rows(0)("ContactName").ToString() <> "" Then
                       cmbContacts.SelectedIndex = cmbContacts.FindStringExact(dtUserDetails.Rows(0)("ContactName").ToString())
                   End If
                   ' RoleId is turned into a role name and then matched exactly against the bound
                   ' role names. When GetRoleById finds nothing, the match is attempted on an
                   ' empty string.
                   cmbRoles.SelectedIndex = cmbRoles.FindStringExact(GetRoleById(dtUserDetails.Rows(0)("RoleId").ToString()))
               End If
           End If
       End If
   End Sub
   ''' <summary>
   ''' Returns "" without querying for an empty id or an id of 0, and also returns "" when no role
   ''' row matches. Convert.ToInt32 throws for any id text that is not numeric.
   ''' </summary>
   Private Function GetRoleById(ByVal strRoleId As String) As String
       Dim strRoleName As String = ""
       Dim strSQL As String
       Dim dvRoles As DataView
       If strRoleId = "" Then
           Return strRoleName
       Else
           If Convert.ToInt32(strRoleId) = 0 Then
               Return strRoleName
           Else
               strSQL = "Select RoleName from tblRoleMaster where RoleId = " & strRoleId
               dvRoles = sConnection.getView(strSQL)
               If dvRoles IsNot Nothing AndAlso dvRoles.Count > 0 Then
                   strRoleName = dvRoles(0)("RoleName").ToString()
               End If
           End If
       End If
       dvRoles = Nothing
       Return strRoleName
   End Function
   ''' <summary>
   ''' Binds every role name. The sort is placed on DefaultView because binding a DataTable shows
   ''' its DefaultView. A Nothing result leaves the combo as it was.
   ''' </summary>
   Private Sub GetRoles()
       Dim strSQL As String
       Dim dtRolesList As DataTable
       strSQL = "Select RoleName from tblRoleMaster"
       dtRolesList = sConnection.getTable(strSQL)
       If dtRolesList IsNot Nothing Then
           dtRolesList.DefaultView.Sort = "RoleName"
           If cmbRoles.DataSource IsNot Nothing Then
               cmbRoles.DataSource = Nothing
           End If
           cmbRoles.Tag = "N"
           cmbRoles.Items.Clear()
           cmbRoles.BeginUpdate()
           cmbRoles.DataSource = dtRolesList
           cmbRoles.DisplayMember = "RoleName"
           cmbRoles.EndUpdate()
           cmbRoles.Refresh()
           cmbRoles.Tag = "Y"
       End If
       dtRolesList = Nothing
   End Sub
   Private Sub GetContacts()
       Dim strSQL As String
       Dim dtContacts As DataTable
       ' Only contacts whose MyStatus is 'N' are offered. Binding follows the same steps and Tag
       ' bracket as GetRoles.
       strSQL = "Select Contact from tblContacts where MyStatus = 'N'"
       dtContacts = sConnection.getTable(strSQL)
       If dtContacts IsNot Nothing Then
           dtContacts.DefaultView.Sort = "Contact"
           If cmbContacts.DataSource IsNot Nothing Then
               cmbContacts.DataSource = Nothing
           End If
           cmbContacts.Tag = "N"
           cmbContacts.Items.Clear()
           cmbContacts.BeginUpdate()
           cmbContacts.DataSource = dtContacts
           cmbContacts.DisplayMember = "Contact"
           cmbContacts.EndUpdate()
           cmbContacts.Refresh()
           cmbContacts.Tag = "Y"
       End If
       dtContacts = Nothing
   End Sub
   Private Function GetRoleIdByName() As Integer
       Dim intRoleId As Integer
       Dim strSQL As String
       ' Looks the id up by the trimmed combo text with apostrophes doubled, so the role shown on
       ' screen is the one stored.
       strSQL = "Select RoleId from tblRoleMaster where RoleName = '" & cmbRoles.Text.Trim().Replace("'", "''") & "'"
       intRoleId = sConnection.getScalar(strSQL)
       Return intRoleId
   End Function
   ''' <summary>
   ''' Validates input, then either inserts a row (when "(New User)" is selected) or updates the row
   ''' for intUserid. Whatever the outcome, it finishes by rebuilding the user list and reloading
   ''' the details.
   ''' </summary>
   Public Sub SaveUser()
       Dim strSQL As String
       Dim strPassword As String = ""
       Dim intNewId As Integer
       Dim cmdUsers As IDbCommand
       Dim prmUsers As IDbDataParameter
       Dim cnUsers As IDbConnection
       ' Save shortcuts call this directly, so the disabled state set by rights and active status
       ' is enforced here as well.
       If btnSave.Enabled = False Then
           Exit Sub
       End If
       ' CheckFields returns True on failure; it has already shown the message and moved focus to
       ' the field at fault.
       If CheckFields() = True Then
           Exit Sub
       End If
       ' CheckUserLog returning True means the session is no longer valid, so nothing is written.
       If sConnection.CheckUserLog() = True Then
           MessageBox.Show("Your connection is no longer valid" & Chr(13) & Chr(10) & "Please contact your system administrator", BTMainModule.p_Message)
           Exit Sub
       End If
       If CheckFields() = True Then
           Exit Sub
       End If
       If cmbAllUsers.Text = "(New User)" Then
           'user is new add a new record
           If txtLoginName.Text.Trim.ToLower = "(new user)" Then
               MessageBox.Show("Give a meaningful name to the user", BTMainModule.p_Message)
               txtLoginName.Focus()
               Exit Sub
           End If
           ' The count has no status filter, so deactivated users also block reuse of a login
           ' name.
           If CheckIfUserExists(txtLoginName.Text.Trim) Then
               MessageBox.Show("A user with this login id already exists", BTMainModule.p_Message)
               txtLoginName.Focus()
               Exit Sub
           End If
           ' The stored Password is whatever BTUsers.encryptPwd returns for the trimmed text, so
           ' leading and trailing spaces never reach the hash.
           strPassword = BTUsers.encryptPwd(txtPassword.Text.Trim).ToString()
           ' The id is taken before the insert, as the current maximum plus one.
           intNewId = GetNewUserId()
           cnUsers = sConnection.open_Connection()
           ' New users always start with MyStatus 'N' and ProjectStatus 'S'. Parameters are added
           ' below in the same order as the placeholders.
           strSQL = "Insert into tblUserMaster(UserId,UserName,DisplayName,ContactName,Password,RoleId,MyStatus,ProjectStatus) values(@UserId,@UserName,@DisplayName,@ContactName,@Password,@RoleId,@MyStatus,'S')"

           cmdUsers = sConnection.Open_Command(strSQL, cnUsers)

           prmUsers = sConnection.get_Parameter("@UserId", CType(System.Data.DbType.Int32, Integer))
           prmUsers.Value = intNewId.ToString.Trim
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing


           prmUsers = sConnection.get_Parameter("@UserName", CType(System.Data.DbType.String, Integer))
           prmUsers.Value = txtLoginName.Text.Trim()
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing

           prmUsers = sConnection.get_Parameter("@DisplayName", CType(System.Data.DbType.String, Integer))
           prmUsers.Value = txtUserName.Text.Trim
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing

           prmUsers = sConnection.get_Parameter("@ContactName", CType(System.Data.DbType.String, Integer))
           ' When no contact is selected an empty string is stored rather than the combo text.
           prmUsers.Value = IIf(cmbContacts.SelectedIndex = -1, "", cmbContacts.Text.Trim.Trim)
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing


           prmUsers = sConnection.get_Parameter("@Password", CType(System.Data.DbType.String, Integer))
           prmUsers.Value = strPassword
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing


           prmUsers = sConnection.get_Parameter("@RoleId", CType(System.Data.DbType.Int32, Integer))
           prmUsers.Value = GetRoleIdByName()
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing


           prmUsers = sConnection.get_Parameter("@MyStatus", CType(System.Data.DbType.String, Integer))
           prmUsers.Value = "N"
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing

           ' On success the shared user list in DefectLog is refreshed; on failure only a message
           ' is shown. The Finally block closes and disposes the connection in both cases.
           Try
               cmdUsers.ExecuteNonQuery()
               MessageBox.Show("New User Created successfully." & Chr(13) & Chr(10) & "To assign projects, select the user and click the Projects button", BTMainModule.p_Message)
               DefectLog.getUsers(True)
           Catch
               MessageBox.Show("Could not save the user", BTMainModule.p_Message)
           Finally
               cnUsers.Close()
               cnUsers.Dispose()
           End Try
           cmbAllUsers.Focus()
       Else
           'existing user -- update
           If intUserid = 0 AndAlso Not txtLoginName.Text.Trim = "" Then
               cmbAllUsers.SelectedIndex = cmbAllUsers.FindStringExact(txtLoginName.Text.Trim)
               If cmbAllUsers.SelectedIndex = -1 Then
                   MessageBox.Show("Select a User from the List to Edit", BTMainModule.p_Message)
                   cmbAllUsers.Focus()
                   Exit Sub
               End If
           End If

           ' Both password boxes are enabled only after Change Password was clicked (or for a new
           ' entry). These checks compare the untrimmed text, while CheckFields compared trimmed
           ' text for new users.
           If txtPassword.Enabled = True AndAlso txtConfPassword.Enabled = True Then
               'this is when the user is a new or password is being changed
               If txtPassword.Text = "" Then
                   MessageBox.Show("Enter a password", BTMainModule.p_Message)
                   txtPassword.Focus()
                   Exit Sub
               End If
               If txtConfPassword.Text = "" Then
                   MessageBox.Show("Confirm password", BTMainModule.p_Message)
                   txtConfPassword.Focus()
                   Exit Sub
               End If
               If txtPassword.Text <> txtConfPassword.Text Then
                   MessageBox.Show("Password given in both the password and confirm password should be same", BTMainModule.p_Message)
                   txtPassword.Focus()
                   Exit Sub
               End If
               strSQL = "Update tblUserMaster set UserName = @UserName, DisplayName = @DisplayName," & _
               "ContactName = @ContactName, Password = @Password, RoleId = @RoleId, MyStatus = @MyStatus Where UserId = " & intUserid.ToString
               ' The WHERE clause above uses intUserid, and the new hash is built from the trimmed
               ' password.
               strPassword = BTUsers.encryptPwd(txtPassword.Text.Trim()).ToString()
           Else
               ' Without a password change the Password column is left out, so the stored hash is
               ' kept.
               strSQL = "Update tblUserMaster set UserName = @UserName, DisplayName = @DisplayName," & _
               "ContactName = @ContactName, RoleId = @RoleId, MyStatus = @MyStatus Where UserId = " & intUserid.ToString
           End If
           cnUsers = sConnection.open_Connection()
           cmdUsers = sConnection.Open_Command(strSQL, cnUsers)

           prmUsers = sConnection.get_Parameter("@UserName", CType(System.Data.DbType.String, Integer))
           ' In the update the login and display names are written as typed, without trimming.
           prmUsers.Value = txtLoginName.Text
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing

           prmUsers = sConnection.get_Parameter("@DisplayName", CType(System.Data.DbType.String, Integer))
           prmUsers.Value = txtUserName.Text
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing

           prmUsers = sConnection.get_Parameter("@ContactName", CType(System.Data.DbType.String, Integer))
           prmUsers.Value = IIf(cmbContacts.SelectedIndex = -1, "", cmbContacts.Text.Trim.Trim)
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing

           prmUsers = Nothing
           ' The @Password parameter is added only while the password box is enabled, matching the
           ' statement chosen above that contains @Password.
           If txtPassword.Enabled = True Then
               prmUsers = sConnection.get_Parameter("@Password", CType(System.Data.DbType.String, Integer))
               prmUsers.Value = strPassword
               cmdUsers.Parameters.Add(prmUsers)
               prmUsers = Nothing
           End If

           prmUsers = sConnection.get_Parameter("@RoleId", CType(System.Data.DbType.Int32, Integer))
           prmUsers.Value = GetRoleIdByName()
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing

           prmUsers = sConnection.get_Parameter("@MyStatus", CType(System.Data.DbType.String, Integer))
           prmUsers.Value = "N"
           cmdUsers.Parameters.Add(prmUsers)
           prmUsers = Nothing
           Try
               cmdUsers.ExecuteNonQuery()
               MessageBox.Show("Details Saved" & Chr(13) & Chr(10) & "To assign projects, select the user and click the Projects button", BTMainModule.p_Message)
               DefectLog.getUsers(True)
               cmdUsers = Nothing
           Catch
               MessageBox.Show("Could not update the details", BTMainModule.p_Message)
           Finally
               cnUsers.Close()
               cnUsers.Dispose()
           End Try
           cmbAllUsers.Focus()
       End If
       ' The list is rebuilt after success or failure. GetUserDetails then reloads whatever row
       ' the rebinding left selected, and Delete is switched off again if that row is "(New
       ' User)".
       getAllUsers()
       GetUserDetails()
       cmbAllUsers.Focus()
       If cmbAllUsers.Text = "(New User)" Then
           btnDelete.Enabled = False
           BTMainModule.p_frmMain.tlbMain.Buttons(10).Enabled = False
       End If
   End Sub
   ''' <summary>
   ''' True writes MyStatus 'Y' (inactive) and False writes 'N' (active), matching rows by the
   ''' selected user name. The message appends "d" to the action, so "deactivate" is shown as
   ''' "deactivated".
   ''' </summary>
   Public Sub DeactivateUser(ByVal blnTrueFalse As Boolean)
       Dim strAction As String
       Dim strStatus As String
       If blnTrueFalse = True Then 'deactivate
           strAction = "deactivate"
           strStatus = "Y"
       Else
           strAction = "activate"
           strStatus = "N"
       End If
       Dim strSQL As String
       strSQL = "Update tblUserMaster set MyStatus='" & strStatus & "' where username='" & cmbAllUsers.Text.Replace("'", "''") & "'"
       Dim cnUsers As IDbConnection

       cnUsers = sConnection.open_Connection()
       ' The list and details are reloaded only when the update reports success. The DefectLog
       ' user refresh and closing the connection happen either way.
       If sConnection.excuteCommand(strSQL, cnUsers) = True Then
           MessageBox.Show("User " & cmbAllUsers.Text.Trim & " " & strAction & "d", BTMainModule.p_Message)
           getAllUsers()
           cmbAllUsers.FindString("(New User)")
           GetUserDetails()
       End If
       Call DefectLog.getUsers(True)
       cmbAllUsers.Focus()
       sConnection.close_Connection(cnUsers)
   End Sub
   ''' <summary>
   ''' Removes the selected user together with every defect row holding that user's id, plus any
   ''' related rows left without a defect, all inside one transaction. Admin, the logged-in user and
   ''' "(New User)" are refused, and the user must confirm with OK.
   ''' </summary>
   Public Sub PermanentUserDelete()
       Dim strSQL As String
       Dim strMessage As String
       Dim cnUsers As IDbConnection
       Dim trnUser As IDbTransaction = Nothing
       Dim blnCommitted As Boolean = False
       ' Keyboard and toolbar routes land here too, so the disabled Delete button still blocks
       ' them.
       If btnDelete.Enabled = False Then
           Exit Sub
       End If
       If sConnection.CheckUserLog = True Then
           MessageBox.Show("Your connection is no longer valid" & Chr(13) & Chr(10) & "Please contact your system administrator", BTMainModule.p_Message)
           Exit Sub
       End If
       If cmbAllUsers.Text <> "(New User)" Then
           If cmbAllUsers.Text = "Admin" Then
               MessageBox.Show("Cannot delete the user Admin", BTMainModule.p_Message)
               Me.Cursor = Cursors.Default
               cmbAllUsers.Focus()
               Exit Sub
           ElseIf cmbAllUsers.Text = AccessControl.acUserName.ToString() Then
               MessageBox.Show("cannot delete the currently logged in user", BTMainModule.p_Message)
               Me.Cursor = Cursors.Default
               cmbAllUsers.Focus()
               Exit Sub
           Else
               strMessage = "Deleting an User will delete all the associated bugs that were raised by this User." & _
               Chr(13) & Chr(10) & "If you are not sure, we recommend you Deactivate the User instead!" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Delete Now?"
               If MessageBox.Show(strMessage, "Confirm User Deletion", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                   Me.Cursor = Cursors.Default
                   cmbAllUsers.Focus()
                   Exit Sub
               End If
           End If
       Else
           MessageBox.Show("Select a user from the list to delete", BTMainModule.p_Message)
           Me.Cursor = Cursors.Default
           cmbAllUsers.Focus()
           Exit Sub
       End If
       ' A wait cursor is shown for the transaction; every early exit above restores the default
       ' cursor.
       Me.Cursor = Cursors.WaitCursor

       cnUsers = sConnection.open_Connection()
       Try
           ' Everything from here to Commit runs on one transaction, so a failure discards all the
           ' deletes together.
           trnUser = cnUsers.BeginTransaction
           'First let us delete the bugs raised by the user
           strSQL = "Delete from tblDefectLog where userId = '" & intUserid.ToString & "'"
           ' The result of this delete is not checked. Only the failure of the user-row delete
           ' below throws and so forces the rollback.
           sConnection.excuteCommand(strSQL, cnUsers, trnUser)

           'Delete the user
           strSQL = "Delete from tblUserMaster where UserId = " & intUserid.ToString
           If Not sConnection.excuteCommand(strSQL, cnUsers, trnUser) Then Throw New DataException(strSQL)
           ' DoEvents keeps the window painting while the transaction is still open.
           System.Windows.Forms.Application.DoEvents()

           'Then remove all extras if any.. All defects are deleted so this will remove all extra records from all tables
           strSQL = "Delete from tblDLImageDt where DefectId not in (Select DefectId from tblDefectLog)"
           ' These cleanups remove every row whose DefectId is no longer in tblDefectLog,
           ' including rows orphaned earlier, not only those of this user.
           sConnection.excuteCommand(strSQL, cnUsers, trnUser)
           'clean tblDefectSysInformation as well
           strSQL = "Delete from tblDefectSysInformation where DefectId not in (Select DefectId from tblDefectLog)"
           sConnection.excuteCommand(strSQL, cnUsers, trnUser)
           'Now clean tblDefectHistory as well
           strSQL = "Delete from tblDefectHistory where DefectId not in (Select DefectId from tblDefectLog)"
           sConnection.excuteCommand(strSQL, cnUsers, trnUser)
           'Now clean tblBugNotify as well
           strSQL = "Delete from tblBugNotify where DefectId not in (Select DefectId from tblDefectLog)"
           sConnection.excuteCommand(strSQL, cnUsers, trnUser)
           'we can't delete tblDAttachments so let us update to mark for deletion
           strSQL = "Update tblDAttachments set sFileStatus = 'Del' where DefectId not in (Select DefectId from tblDefectLog)"
           ' Attachment rows are only flagged 'Del'. HandleAttachments.RemoveAllExtras, called
           ' after the commit, handles the flagged files.
           sConnection.excuteCommand(strSQL, cnUsers, trnUser)

           trnUser.Commit()
           blnCommitted = True
           MessageBox.Show("User deleted successfully", BTMainModule.p_Message)
           'Remove all the extras now
           HandleAttachments.RemoveAllExtras()
       Catch
           ' blnCommitted stops a rollback of an already committed transaction when the success
           ' message or RemoveAllExtras throws. In that case no failure message appears either.
           If Not blnCommitted Then
               trnUser.Rollback()
               MessageBox.Show("User could not be deleted this time", BTMainModule.p_Message)
           End If
       End Try
       ' The user lists are refreshed after success or failure, so the combo never keeps showing a
       ' deleted name.
       cnUsers.Close()
       Call DefectLog.getUsers(True)
       System.Windows.Forms.Application.DoEvents()
       getAllUsers()
       GetUserDetails()
       cmbAllUsers.Focus()
       Me.Cursor = Cursors.Default
   End Sub
   ''' <summary>
   ''' Resets the form to the defaults for a new entry: contact "{None}", role "Guest", and
   ''' Deactivate disabled with its normal caption.
   ''' </summary>
   Private Sub ClearFields()
       txtLoginName.Text = ""
       txtUserName.Text = ""
       txtPassword.Text = ""
       txtConfPassword.Text = ""
       cmbContacts.SelectedIndex = cmbContacts.FindStringExact("{None}")
       cmbRoles.SelectedIndex = cmbRoles.FindStringExact("Guest")
       btnDeactivate.Text = "De&activate"
       btnDeactivate.Enabled = False
   End Sub
   ''' <summary>
   ''' Returns True at the first failed check, after showing its message and focusing the field.
   ''' Apostrophes are refused in the login, password, display name and confirmation.
   ''' </summary>
   Private Function CheckFields() As Boolean
       CheckFields = False
       If Convert.ToBoolean(txtLoginName.Text.IndexOf("'", 0) <> -1) Then
           MessageBox.Show(BTMainModule.p_SplChrMsg, BTMainModule.p_Message)
           txtLoginName.Focus()
           CheckFields = True
           Exit Function
       End If
       If Convert.ToBoolean(txtPassword.Text.IndexOf("'", 0) <> -1) Then
           MessageBox.Show(BTMainModule.p_SplChrMsg, BTMainModule.p_Message)
           txtPassword.Focus()
           CheckFields = True
           Exit Function
       End If
       If Convert.ToBoolean(txtUserName.Text.IndexOf("'", 0) <> -1) Then
           MessageBox.Show(BTMainModule.p_SplChrMsg, BTMainModule.p_Message)
           txtUserName.Focus()
           CheckFields = True
           Exit Function
       End If
       If Convert.ToBoolean(txtConfPassword.Text.IndexOf("'", 0) <> -1) Then
           MessageBox.Show(BTMainModule.p_SplChrMsg, BTMainModule.p_Message)
           txtConfPassword.Focus()
           CheckFields = True
           Exit Function
       End If
       'continue with more checks for field data ..
       If txtLoginName.Text.Trim = "" Then
           MessageBox.Show("Enter the login Id of the user", BTMainModule.p_Message)
           txtLoginName.Focus()
           CheckFields = True
           Exit Function
       End If
       If txtUserName.Text.Trim = "" Then
           MessageBox.Show("Enter the name of the user, this will be used for display purposes", BTMainModule.p_Message)
           txtUserName.Focus()
           CheckFields = True
           Exit Function
       End If
       'fields for checking only if user is a new user
       If Me.cmbAllUsers.Text = "(New User)" Then
           If txtPassword.Text.Trim = "" Then
               MessageBox.Show("Enter Password", BTMainModule.p_Message)
               txtPassword.Focus()
               CheckFields = True
               Exit Function
           End If
           If txtConfPassword.Text.Trim = "" Then
               MessageBox.Show("Confirm Password", BTMainModule.p_Message)
               txtConfPassword.Focus()
               CheckFields = True
               Exit Function
           End If
           ' The comparison is made after trimming, so "abc " and "abc" count as the same
           ' password.
           If txtPassword.Text.Trim.Equals(txtConfPassword.Text.Trim) = False Then
               MessageBox.Show("Password given in both the password and confirm password should be same", BTMainModule.p_Message)
               txtPassword.Focus()
               CheckFields = True
               Exit Function
           End If
       Else
           If cmbRoles.SelectedIndex = -1 Then
               MessageBox.Show("Select a role from the list", BTMainModule.p_Message)
               cmbRoles.Focus()
               CheckFields = True
               Exit Function
           End If
       End If
       Return CheckFields
   End Function
   Private Function CheckIfUserExists(ByVal strUserId As String) As Boolean
       Dim strSQL As String
       Dim intNoOfRecs As Integer
       ' Counts rows with that UserName. Any count other than zero reports the name as taken.
       strSQL = "Select count(*) from tblUserMaster where UserName = '" & strUserId.ToString.Replace("'", "''") & "'"
       intNoOfRecs = sConnection.getScalar(strSQL)
       If intNoOfRecs <> 0 Then
           Return True
       Else
           Return False
       End If
   End Function
   Private Function GetNewUserId() As Integer
       Dim intNewId As Integer
       Dim strSQL As String = "Select Max(Userid) from tblUserMaster"
       intNewId = CType(sConnection.getScalar(strSQL), Integer)
       ' A maximum of 7 gives 8, and a maximum of 0 gives 1.
       If intNewId <> 0 Then
           Return intNewId + 1
       Else
           Return 1
       End If
   End Function
   Private Sub initializeMe()
       ' Contacts and roles are bound before the selection handler runs, so GetUserDetails and
       ' ClearFields can select entries in them.
       getAllUsers()
       GetContacts()
       GetRoles()
       cmbAllUsers.SelectedIndex = cmbAllUsers.FindStringExact("{New User}")
       ' The handler is called directly so the button states are set even when the selection did
       ' not change.
       cmbAllUsers_SelectedIndexChanged(Me, System.EventArgs.Empty)
       btnProjects.Enabled = False
       ' Rights are applied after the handler: "View" disables every editing control, "Full"
       ' enables Save and keeps Deactivate off until a user is chosen. Projects stays off until a
       ' real user is selected.
       If AccessControl.acMUsers = "View" Then
           btnSave.Enabled = False
           btnDelete.Enabled = False
           btnDeactivate.Enabled = False
           BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = False
           BTMainModule.p_frmMain.tlbMain.Buttons(10).Enabled = False
       ElseIf AccessControl.acMUsers = "Full" Then
           btnSave.Enabled = True
           BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = True
           btnDeactivate.Enabled = False
       End If
       If cmbAllUsers.Text = "(New User)" Then
           btnDeactivate.Text = "De&activate"
           btnDelete.Enabled = False
           BTMainModule.p_frmMain.tlbMain.Buttons(10).Enabled = False
       End If
   End Sub
   ''' <summary>
   ''' Hashes the UTF-16 bytes of pwd with MD5 and returns the digest as pairs of uppercase hex
   ''' digits separated by hyphens, as BitConverter.ToString formats them.
   ''' </summary>
   Private Function encryptPwd(ByVal pwd As String) As String
       Dim rtnPwd As String
       Dim MD5Hash As HashAlgorithm
       Dim inputByte() As Byte
       Dim outputByte() As Byte

       inputByte = ConvertStringToByteArray(pwd)
       MD5Hash = CType(CryptoConfig.CreateFromName("MD5"), HashAlgorithm)
       outputByte = MD5Hash.ComputeHash(inputByte)
       rtnPwd = System.BitConverter.ToString(outputByte)
       Return rtnPwd
   End Function
   Public Shared Function ConvertStringToByteArray(ByVal s As String) As Byte()
       Dim ByteConverter As New System.Text.UnicodeEncoding
       ' UnicodeEncoding produces UTF-16 little-endian output, two bytes per character, so "ab"
       ' becomes 4 bytes.
       Return ByteConverter.GetBytes(s)
   End Function
#End Region

#Region " Properties "
   ''' <summary>
   ''' Holds the user's ProjectStatus as read in GetUserDetails, and passes it to the Projects
   ''' dialog.
   ''' </summary>
   Public Property ProjectStatus() As String
       Get
           Return strProjectStatus
       End Get
       Set(ByVal Value As String)
           strProjectStatus = Value
       End Set
   End Property
#End Region
#Region " Key Board Short cut keys "
   'Code to indirectly make the char available to the form
   'This will allow short cut keys to be enabled
   Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
       ' Returning False reports no mnemonic as handled; the shortcut letters are dispatched in
       ' ProcessDialogChar below.
       Return False
   End Function
   Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
       ' The letters s, c, d, a and p map, in either case, to Save, Close, Delete, Deactivate and
       ' Projects, and each fires only while its button is enabled. Only Close reports the
       ' character as handled; every other branch returns False.
       If charCode.ToString.ToLower = "s" Then
           If btnSave.Enabled = True Then
               Call btnSave_Click(Me, System.EventArgs.Empty)
           End If
       ElseIf charCode.ToString.ToLower = "c" Then
           If btnClose.Enabled = True Then
               Call btnClose_Click(Me, System.EventArgs.Empty)
               'To prevent what the user types in a field from going into another field
               Return True
           End If
       ElseIf charCode.ToString.ToLower = "d" Then
           If btnDelete.Enabled = True Then
               Call btnDelete_Click(Me, System.EventArgs.Empty)
           End If
       ElseIf charCode.ToString.ToLower = "a" Then
           If btnDeactivate.Enabled = True Then
               Call btnDeactivate_Click(Me, System.EventArgs.Empty)
           End If
       ElseIf charCode.ToString.ToLower = "p" Then
           If btnProjects.Enabled = True Then
               Call btnProjects_Click(Me, System.EventArgs.Empty)
           End If
       End If
       Return False
   End Function
#End Region

End Class
