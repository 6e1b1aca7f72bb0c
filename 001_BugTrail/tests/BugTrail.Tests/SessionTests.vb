Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.CompilerServices
Imports BugTrail

' Session, people and workflow jobs, driven through the forms as a user does them.
Public Class SessionTests
    Implements IDisposable

    ' Two projects, two contacts, the status order New > Open > Fixed > Closed (SS), one defect in each project with
    ' the opening history row the defect log writes, and a role "Viewer" (Customers None, all else View).
    Private Const Seed As String =
        "INSERT INTO tblProjects VALUES (1,'ALP','Alpha','2026-01-01','2026-12-31',0,'','N'),(2,'BET','Beta','2026-01-01','2026-12-31',0,'','N');" &
        "INSERT INTO tblModule VALUES (1,'Core',1,'','N'),(2,'Web',2,'','N');" &
        "INSERT INTO tblContacts VALUES (1,'Ann Lee','','ann@localhost','','N'),(2,'Bob Ray','','bob@localhost','','N');" &
        "INSERT INTO tblDStatus VALUES (1,'New','SS',1,'N'),(2,'Open','SS',2,'N'),(3,'Fixed','SS',3,'N'),(4,'Closed','SS',4,'N');" &
        "INSERT INTO tblDefectLog VALUES ('ALP-1','ALP',1,0,'2026-12-01','Bug','High','High',2,'Crash on save','N','Always','New','N')," &
        "('BET-1','BET',2,0,'2026-12-02','Bug','Low','Low',2,'Typo','N','Always','New','N');" &
        "INSERT INTO tblDefectHistory VALUES (1,'ALP-1',1,2,'12/1/2026',-1,'',''),(2,'BET-1',1,2,'12/2/2026',-1,'','');" &
        "INSERT INTO tblRoleMaster VALUES (3,'Viewer','','N');" &
        "INSERT INTO tblRoleFunctions SELECT 3, FunctionId, CASE FunctionId WHEN 2 THEN 'None' ELSE 'View' END FROM tblFunctionMaster;"

    ' Each test starts on a fresh seeded database with no window of an earlier test and nobody logged in.
    Public Sub New()
        ' Dispose runs first so that windows and BTMainModule form fields left by a test that ran
        ' earlier on this thread are cleared before the database is replaced. The seed is executed
        ' only after FreshDatabase, so each test sees exactly the rows in Seed.
        Dispose()
        FreshDatabase()
        Scalar(Seed)
    End Sub

    ' Closes every window the test opened and forgets them, so that the next test (of any class) starts clean.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot first because disposing a form takes it out of
        ' Application.OpenForms, which would change the collection while it is being walked.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        ' Reflection resets every public BTMainModule field whose type is Form or derives from it.
        ' These are the shared p_frm globals the tests read, so SetValue needs no instance.
        ' Without this, a later test could find a disposed window still stored in one of them.
        For Each field In GetType(BTMainModule).GetFields()
            If GetType(Form).IsAssignableFrom(field.FieldType) Then field.SetValue(Nothing, Nothing)
        Next
    End Sub

    ' Adds an active user with password "pw" (hashed as the code does) and access to all projects.
    Private Shared Sub AddUser(ByVal id As Integer, ByVal name As String, ByVal role As Integer, ByVal contact As String)
        ' The placeholders are {0} id, {1} the name (written to two columns), {2} contact, {3}
        ' password hash and {4} role. For example, AddUser(4, "cy", 0, "") inserts
        ' (4,'cy','cy','',<hash of pw>,0,'N','A').
        Scalar(String.Format("INSERT INTO tblUserMaster VALUES ({0},'{1}','{1}','{2}','{3}',{4},'N','A')", id, name, contact, BTUsers.encryptPwd("pw"), role))
    End Sub

    ' Logs in through frmLogin as the program does: the trial dialog goes on with "Continue".
    ' Returns the new main window, or Nothing when the login is refused.
    Private Shared Function LogIn(ByVal user As String, ByVal password As String, Optional ByVal form As frmLogin = Nothing) As frmMain
        Dim before As frmMain = p_frmMain
        Using dialogs As New Dialogs()
            ' When a form is given, the login runs on that window, such as the one a logout left
            ' in p_frmLogin. With Nothing, the choice of window is left to TestSupport.LogIn.
            TestSupport.LogIn(dialogs, user, password, form)
        End Using
        ' The comparison is by reference. If p_frmMain is still the same object, including Nothing
        ' when nobody was logged in, the login counts as refused.
        Return If(p_frmMain Is before, Nothing, p_frmMain)
    End Function

    ' Defects > Logout: the main window hides and a new login shows (p_frmLogin).
    Private Shared Sub LogOut()
        ' Each window raised during the logout is answered OK and has cmdClose pressed, so no
        ' dialog can block the test.
        Using dialogs As New Dialogs(DialogResult.OK, Sub(f) Press(f, "cmdClose"))
            p_frmMain.mnuLogout.PerformClick()
        End Using
    End Sub

    ' Starts the local SMTP server (tests/mail/start-smtp.sh) and empties its inbox, which it returns.
    Private Shared Function StartMailServer(<CallerFilePath> Optional ByVal here As String = "") As String
        ' CallerFilePath fills here with this source file's path at compile time, so the script is
        ' found relative to the test sources. The script receives a working directory and port
        ' 2587, the port the mail tests later give the program.
        Dim info As New ProcessStartInfo("bash", String.Format("""{0}"" /tmp/bugtrail-smtp-tests 2587", Path.Combine(Path.GetDirectoryName(here), "..", "mail", "start-smtp.sh")))
        info.UseShellExecute = False
        Using p As Process = Process.Start(info)
            ' The script must finish and return exit code 0 before any mail is sent. A failure
            ' stops the test here, not later at the inbox check.
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
        ' Messages the server delivers are expected as files in this directory, under the same
        ' directory passed to the script.
        Dim inbox As String = "/tmp/bugtrail-smtp-tests/mail/new"
        ' Leftover messages from an earlier run are deleted so that the later Single() sees only
        ' this test's mail. On a first run the directory may not exist yet, hence the check.
        If Directory.Exists(inbox) Then Array.ForEach(Directory.GetFiles(inbox), AddressOf File.Delete)
        Return inbox
    End Function

    <Fact>
    Public Sub PasswordHashIsMd5OfTheUtf16Text()
        ' The hash is compared as this fixed hyphenated text. The next assert shows that the hash
        ' depends on letter case.
        Assert.Equal("EC-31-3B-5C-F7-30-29-50-59-84-89-93-2C-18-3C-8F", BTUsers.encryptPwd("Change123"))
        Assert.NotEqual(BTUsers.encryptPwd("Change123"), BTUsers.encryptPwd("change123"))
    End Sub

    <Fact>
    Public Sub LogoutThenAnotherUserLogsInWithTheirRights()
        AddUser(3, "bob", 3, "Bob Ray")
        ' RoleId 0 is not among the roles the seed creates.
        AddUser(4, "cy", 0, "")
        Dim admin As frmMain = LogIn("Admin", "Change123")
        Assert.True(admin.mnuAdminOptions.Visible)
        LogOut()
        Assert.False(admin.Visible)
        Dim main As frmMain = LogIn("bob", "pw", p_frmLogin)
        Assert.True(admin.IsDisposed)
        Assert.Equal("bob", p_UserName)
        ' Role 3 is the seeded Viewer, whose Customers right is None, so that menu is disabled.
        ' View is enough to enable Projects.
        Assert.False(main.mnuCustomer.Enabled)
        Assert.True(main.mnuProject.Enabled)
        Assert.False(main.mnuAdminOptions.Visible)
        ' A user with no role has no rights of their own, and keeps none of bob's.
        LogOut()
        LogIn("cy", "pw", p_frmLogin)
        ' The expected View differs from the None the previous user had, so a right carried over
        ' between logins would fail here.
        Assert.Equal("View", AccessControl.acMCust)
    End Sub

    <Fact>
    Public Sub UserMasterCreatesAUserWhoSeesOnlyTheAssignedProjects()
        LogIn("Admin", "Change123")
        ' The handler fills the project-access window that btnProjects opens: only Alpha is
        ' checked, then the window saves and closes.
        Using dialogs As New Dialogs(DialogResult.OK, Once(Sub(f)
                                                               Dim up As frmUserProjects = CType(f, frmUserProjects)
                                                               up.lstProjects.SetItemChecked(up.lstProjects.FindStringExact("Alpha"), True)
                                                               up.btnSave.PerformClick()
                                                               up.btnClose.PerformClick()
                                                           End Sub))
            HandleForms.openForm("Users", p_frmMain, False)
            Dim users As frmUserMaster = p_frmUserMaster
            users.txtUserName.Text = "Ann Lee"
            users.txtLoginName.Text = "ann"
            users.txtPassword.Text = "pw1"
            users.txtConfPassword.Text = "pw1"
            Pick(users.cmbContacts, "Ann Lee")
            Pick(users.cmbRoles, "Viewer")
            ' Save creates the user. The user must then be picked in cmbAllUsers before Projects,
            ' Deactivate or Change Password act on it.
            users.btnSave.PerformClick()
            Pick(users.cmbAllUsers, "ann")
            users.btnProjects.PerformClick()
            ' The first Deactivate sets MyStatus to Y, which the next line checks. Pressing it
            ' again after re-picking the user switches it back, which produces the activated
            ' message asserted below.
            users.btnDeactivate.PerformClick()
            Assert.Equal("Y", Scalar("select MyStatus from tblUserMaster where UserName = 'ann'"))
            Pick(users.cmbAllUsers, "ann")
            users.btnDeactivate.PerformClick()
            Pick(users.cmbAllUsers, "ann")
            ' Change Password reuses the two password boxes and the same Save button. The stored
            ' hash is checked after the Using block.
            users.btnChangePassword.PerformClick()
            users.txtPassword.Text = "pw2"
            users.txtConfPassword.Text = "pw2"
            users.btnSave.PerformClick()
            Assert.Contains("User ann activated", dialogs.Texts)
        End Using
        ' The expected row is MyStatus N (active again), ProjectStatus S after the project access
        ' was saved, RoleId 3 for Viewer, and the hash of the second password.
        Assert.Equal("N,S,3," & BTUsers.encryptPwd("pw2"), Scalar("select MyStatus || ',' || ProjectStatus || ',' || RoleId || ',' || Password from tblUserMaster where UserName = 'ann'"))
        LogOut()
        LogIn("ann", "pw2", p_frmLogin)
        ' Only entries containing a hyphen are defect ids, so other list entries are filtered out.
        ' BET-1 is absent because the user was given Alpha alone.
        Assert.Equal({"ALP-1"}, p_frmDefectLog.cmbDefectId.Items.Cast(Of DataRowView)().Select(Function(r) r(0).ToString()).Where(Function(id) id.Contains("-")))
    End Sub

    ' Project access whose save fails keeps the user's old projects, and a user whose delete fails
    ' keeps the defects they raised.
    <Fact>
    Public Sub FailedProjectAccessSaveOrUserDeleteKeepsTheOldRows()
        AddUser(3, "ann", 3, "")
        ' The user starts with access to project 1 and owns both seeded defects. The trigger
        ' aborts any insert of project 2, so checking Beta makes the save fail.
        Scalar("UPDATE tblUserMaster SET ProjectStatus = 'S' WHERE UserId = 3; INSERT INTO tblUserProjects VALUES (3, 1); UPDATE tblDefectLog SET userid = 3;" &
               "CREATE TRIGGER refuse_insert BEFORE INSERT ON tblUserProjects WHEN new.ProjectId = 2 BEGIN SELECT raise(abort, 'refused'); END")
        LogIn("Admin", "Change123")
        Using dialogs As New Dialogs(DialogResult.OK, Once(Sub(f)
                                                               Dim up As frmUserProjects = CType(f, frmUserProjects)
                                                               up.lstProjects.SetItemChecked(up.lstProjects.FindStringExact("Beta"), True)
                                                               up.btnSave.PerformClick()
                                                               up.btnClose.PerformClick()
                                                           End Sub))
            HandleForms.openForm("Users", p_frmMain, False)
            Pick(p_frmUserMaster.cmbAllUsers, "ann")
            p_frmUserMaster.btnProjects.PerformClick()
            ' After the failed save, the table still holds only project 1, so the old access row
            ' survived.
            Assert.Equal("1", Scalar("select group_concat(ProjectId) from tblUserProjects").ToString())
            RefuseDeletes("tblUserMaster", True)
            Pick(p_frmUserMaster.cmbAllUsers, "ann")
            p_frmUserMaster.btnDelete.PerformClick()
            ' The count is compared as 2L because it comes back as a Long. Both defects still
            ' point at user 3 after the refused delete.
            Assert.Equal({"User could not be deleted this time", 2L}, {dialogs.Texts.Last(), Scalar("select count(*) from tblDefectLog where userid = 3")})
        End Using
    End Sub

    <Fact>
    Public Sub RoleRightsNoneViewFullApplyAtLogin()
        LogIn("Admin", "Change123")
        ' Yes answers the confirmation that the role delete asks for.
        Using dialogs As New Dialogs(DialogResult.Yes)
            HandleForms.openForm("Roles", p_frmMain, False)
            Dim roles As frmRoleMaster = p_frmRoleMaster
            roles.txtRoleName.Text = "Tester"
            ' Every permission box in the panel is set to Full first. Then users is lowered to
            ' View, and a second save lowers customers to None.
            For Each box As ComboBox In roles.pnlRoleFunctions.Controls.OfType(Of ComboBox)()
                Pick(box, "Full")
            Next
            Pick(roles.cmbMUsers, "View")
            roles.btnSave.PerformClick()
            Pick(roles.cmbRoles, "Tester")
            Pick(roles.cmbMCust, "None")
            roles.btnSave.PerformClick()
            Pick(roles.cmbRoles, "Viewer")
            ' This deletes Viewer, the role the seed created.
            roles.btnDelete.PerformClick()
            Assert.Equal({"Role created successfully", "Role updated successfully", "Successfully deleted the Role"}, dialogs.Texts.Where(Function(t) t.Contains("Role")))
        End Using
        ' These are the three rights the test set: customers None, users View, and one function
        ' left at Full from the first pass.
        Assert.Equal("None,View,Full", Scalar("select group_concat(RolePermission) from RoleFunctions where RoleName = 'Tester' and FunctionId in (2, 7, 8)"))
        Assert.Equal(0L, Scalar("select count(*) from tblRoleMaster where RoleName = 'Viewer'"))
        ' Role 4 must be the role just created. The checks below match Tester's rights: customers
        ' None, users View and roles Full.
        AddUser(3, "tom", 4, "")
        LogOut()
        LogIn("tom", "pw", p_frmLogin)
        Assert.False(p_frmMain.mnuCustomer.Enabled)
        HandleForms.openForm("Customers", p_frmMain, False)
        ' With None, the customer form is not even created, so its global stays Nothing.
        Assert.Null(p_frmCustomer)
        HandleForms.openForm("Users", p_frmMain, False)
        Assert.False(p_frmUserMaster.btnSave.Enabled)
        HandleForms.openForm("Roles", p_frmMain, False)
        Assert.True(p_frmRoleMaster.btnSave.Enabled)
    End Sub

    <Fact>
    Public Sub PreferencesSetDefaultsPasswordAndDisplayName()
        LogIn("Admin", "Change123")
        Using dialogs As New Dialogs()
            HandleForms.openForm("Preferences", p_frmMain, False)
            Dim prefs As frmPreferences = p_frmPreferences
            Pick(prefs.cmbProject, "Alpha")
            Pick(prefs.cmbModule, "Core")
            prefs.btnDSave.PerformClick()
            prefs.txtPassword.Text = "Change123"
            prefs.txtNewPassword.Text = "Secret9"
            prefs.txtConfirmPassword.Text = "Secret9"
            prefs.btnUPSave.PerformClick()
            prefs.txtDisplayName.Text = "Chief"
            prefs.btnUNSave.PerformClick()
            Assert.Equal({"Defaults are assigned", "successfully updated", "successfully updated"}, dialogs.Texts)
        End Using
        Assert.Equal("Chief", Scalar("select DisplayName from tblUserMaster where UserName = 'Admin'"))
        LogOut()
        ' After the password change, the old password is refused, so LogIn returns Nothing.
        Assert.Null(LogIn("Admin", "Change123", p_frmLogin))
        LogIn("Admin", "Secret9", p_frmLogin)
        Assert.Equal("Alpha", p_frmDefectLog.cmbProject.Text)
        Assert.Equal("Core", p_frmDefectLog.cmbModule.Text)
    End Sub

    <Fact>
    Public Sub ChangeStatusWritesHistoryNotificationAndMail()
        Dim inbox As String = StartMailServer()
        ' SMTP is turned on and pointed at the local test server on the port given to
        ' StartMailServer.
        Scalar("UPDATE tblMailOptions SET smtpmailset = 'Y', mailserver = 'localhost', mailserverport = '2587', fromuser = 'bugtrail@localhost', fromuserpwd = 'secret'")
        AddUser(3, "ann", 1, "Ann Lee")
        AddUser(4, "bob", 1, "Bob Ray")
        LogIn("Admin", "Change123")
        Using dialogs As New Dialogs()
            p_frmMain.mnuStatusChange.PerformClick()
            Dim change As frmStatusChange = p_frmStatusChange
            Pick(change.cmbDefectIds, "ALP-1")
            Pick(change.cmbDStatus, "Open")
            Pick(change.cmbUsers, "ann")
            ' cmbUsers picks the assignee, and the checked list adds another user to notify. In
            ' the mail they become To and Cc.
            change.chkAllUsers.SetItemChecked(change.chkAllUsers.FindStringExact("bob"), True)
            change.txtRemarks.Text = "Please look"
            change.btnSave.PerformClick()
            Assert.Equal({"Updated status successfully"}, dialogs.Texts)
        End Using
        ' Sno 3 is the next history row after the two seeded ones. The row stores status id 2
        ' (Open), the assignee's user id 3, the notified name and the remarks.
        Assert.Equal("ALP-1,2,2,3,bob,Please look", Scalar("select DefectId || ',' || DStatus || ',' || UserId || ',' || AssignedTo || ',' || OthersNotified || ',' || Remarks from tblDefectHistory where Sno = 3"))
        Assert.Equal("bob", Scalar("select UserName from tblBugNotify where DefectId = 'ALP-1'"))
        Assert.Equal("Open", Scalar("select DStatus from tblDefectLog where DefectId = 'ALP-1'"))
        Dim mail As String = File.ReadAllText(Directory.GetFiles(inbox).Single())
        For Each part As String In {"To: ann@localhost", "Cc: bob@localhost", "Subject: Status updated for Bug with Id : ALP-1", "Defect Status : Open", "Remarks : Please look"}
            Assert.Contains(part, mail)
        Next
        ' intSerial picks the history row by its Sno and is set before Show, because the remarks
        ' text is read when the form is shown.
        Dim remarks As New frmSCRemarks
        remarks.intSerial = 3
        remarks.Show()
        Assert.Equal("Please look", remarks.txtRemarks.Text)
        remarks.Dispose()
    End Sub

    <Theory>
    <InlineData("SS", "Fixed", True), InlineData("SS", "Closed", False), InlineData("MS", "Closed", True), InlineData("MS", "New", False), InlineData("NS", "New", True)>
    Public Sub StatusOrderDecidesTheNextStatus(ByVal order As String, ByVal status As String, ByVal allowed As Boolean)
        ' All statuses share one order type and every defect starts at Open (sort 2), so only the
        ' target changes. With SS, Fixed (3) passes and Closed (4) is refused; with MS, Closed
        ' passes and New (1) is refused; with NS, New passes.
        Scalar("UPDATE tblDStatus SET SortType = '" & order & "'; UPDATE tblDefectLog SET DStatus = 'Open'")
        LogIn("Admin", "Change123")
        Using dialogs As New Dialogs()
            HandleForms.openForm("Change Status", p_frmMain, False)
            Pick(p_frmStatusChange.cmbDefectIds, "ALP-1")
            Pick(p_frmStatusChange.cmbDStatus, status)
            p_frmStatusChange.btnSave.PerformClick()
            Assert.Equal(allowed, dialogs.Texts.Contains("Updated status successfully"))
        End Using
        ' A refused change leaves the defect at Open.
        Assert.Equal(If(allowed, status, "Open"), Scalar("select DStatus from tblDefectLog where DefectId = 'ALP-1'"))
    End Sub

    <Fact>
    Public Sub ActionListOpensEmptyThenListsAndOpensItems()
        AddUser(3, "ann", 1, "Ann Lee")
        LogIn("ann", "pw")
        p_frmMain.mnuActionList.PerformClick()
        ' User 3 has nothing assigned yet, so the bound table is empty but present.
        Assert.Equal(0, CType(p_frmUserActionList.dgActionItems.DataSource, DataTable).Rows.Count)
        p_frmUserActionList.btnClose.PerformClick()
        ' Row 3 assigns ALP-1 to user 3. Row 4 has -1 in that column but names the user as
        ' notified, and together with the notify row it becomes an information item.
        Scalar("INSERT INTO tblDefectHistory VALUES (3,'ALP-1',2,2,'12/3/2026',3,'','Yours'),(4,'BET-1',2,2,'12/4/2026',-1,'ann','FYI');" &
               "INSERT INTO tblBugNotify VALUES (4,'BET-1','ann','12/4/2026')")
        p_frmMain.mnuActionList.PerformClick()
        Dim actions As frmUserActionList = p_frmUserActionList
        ' Column 2 of the first grid row holds the defect id.
        Assert.Equal("ALP-1", actions.dgActionItems(0, 2))
        Assert.Equal("BET-1", actions.dgInfoItems(0, 2))
        ' blnActionSC opens the status change window with the selected action item's defect
        ' already chosen.
        actions.blnActionSC.PerformClick()
        Assert.Equal("ALP-1", p_frmStatusChange.cmbDefectIds.Text)
        Using dialogs As New Dialogs(DialogResult.Yes)
            actions.btnDelAll.PerformClick()
            Assert.Equal("All information items deleted", dialogs.Texts.Last())
        End Using
        ' The information items come from tblBugNotify, so confirming delete-all empties that
        ' table.
        Assert.Equal(0L, Scalar("select count(*) from tblBugNotify"))
    End Sub

    <Fact>
    Public Sub MailSettingsAreSavedAndATestMailArrives()
        Dim inbox As String = StartMailServer()
        LogIn("Admin", "Change123")
        ' The queue answers the two prompts the test mail raises, in order: recipient first, then
        ' body text.
        Dim answers As New Queue(Of String)({"ann@bugtrail.test", "Hello from the test"})
        Using dialogs As New Dialogs(DialogResult.OK, Once(Sub(f)
                                                               ' The handler routes by form type. Admin options
                                                               ' opens mail options and closes. Mail options is
                                                               ' filled, saved and sends a test mail. Any other
                                                               ' form is a prompt with exactly one TextBox.
                                                               If TypeOf f Is frmAdminOptions Then
                                                                   Press(f, "btnMailOptions")
                                                                   Press(f, "btnClose")
                                                               ElseIf TypeOf f Is frmMailOptions Then
                                                                   Dim options As frmMailOptions = CType(f, frmMailOptions)
                                                                   options.txtServerName.Text = "localhost"
                                                                   options.txtServerPort.Text = "2587"
                                                                   options.txtUserFrom.Text = "bugtrail@localhost"
                                                                   options.txtUserPassword.Text = "secret"
                                                                   options.txtSubject.Text = "BugTrail test"
                                                                   options.txtBodyHeader.Text = "Hi"
                                                                   options.btnSave.PerformClick()
                                                                   options.btnSendTest.PerformClick()
                                                                   options.btnExit.PerformClick()
                                                               Else
                                                                   f.Controls.OfType(Of TextBox)().Single().Text = answers.Dequeue()
                                                                   f.DialogResult = DialogResult.OK
                                                               End If
                                                           End Sub))
            p_frmMain.mnuAdminOptions.PerformClick()
            ' Done is reported after the test mail is sent.
            Assert.Equal({"Successfully updated the mail settings", "Done"}, dialogs.Texts)
        End Using
        ' Saving the mail settings also sets smtpmailset to Y.
        Assert.Equal("Y,localhost,2587,bugtrail@localhost", Scalar("select smtpmailset || ',' || mailserver || ',' || mailserverport || ',' || fromuser from tblMailOptions"))
        Dim mail As String = File.ReadAllText(Directory.GetFiles(inbox).Single())
        For Each part As String In {"To: ann@bugtrail.test", "Subject: BugTrail test", "Hello from the test"}
            Assert.Contains(part, mail)
        Next
    End Sub

    <Fact>
    Public Sub HelpAboutLicenseAndHelpKeepTheProgramRunning()
        LogIn("Admin", "Change123")
        p_frmMain.mnuAbout.PerformClick()
        Assert.True(p_frmAbout.Visible)
        Dim shown As New List(Of String)
        ' Every window opened by License is recorded and closed with cmdClose. Only frmRegister is
        ' expected.
        Using dialogs As New Dialogs(DialogResult.OK, Sub(f)
                                                          shown.Add(f.Name)
                                                          Press(f, "cmdClose")
                                                      End Sub)
            p_frmMain.mnuLicense.PerformClick()
        End Using
        Assert.Equal({"frmRegister"}, shown)
        ' Showing help must leave the main window open.
        p_frmMain.mnuShowHelp.PerformClick()
        Assert.True(p_frmMain.Visible)
    End Sub

    ' After a logout, closing the login and a deactivated login both close through the hidden main window: No keeps the login.
    <Fact>
    Public Sub LoginAfterLogoutStaysWhenTheMainWindowIsNotClosed()
        AddUser(3, "dee", 1, "")
        Scalar("UPDATE tblUserMaster SET MyStatus = 'Y' WHERE UserId = 3")
        LogIn("Admin", "Change123")
        LogOut()
        Dim form As frmLogin = p_frmLogin
        ' Two No answers and a refused login must neither open nor close any window, so the count
        ' is compared at the end.
        Dim open As Integer = Application.OpenForms.Count
        Using dialogs As New Dialogs(DialogResult.No)
            ' Close asks for confirmation. No cancels it, so the login window stays visible.
            form.Close()
            Assert.True(form.Visible)
            form.txtUserName.Text = "dee"
            form.txtPassword.Text = "pw"
            form.btnOk.PerformClick()
            Assert.Equal({"The application will be closed. Are you sure?", "This account is deactivated, contact administrator", "The application will be closed. Are you sure?"}, dialogs.Texts)
        End Using
        Assert.Equal(open, Application.OpenForms.Count)
        Assert.NotNull(LogIn("Admin", "Change123", form))
    End Sub

    ' A new user keeps the role the user master preselects (Guest) and logs in with its rights.
    <Fact>
    Public Sub NewUserWithThePreselectedRoleLogsInWithItsRights()
        LogIn("Admin", "Change123")
        Using New Dialogs()
            HandleForms.openForm("Users", p_frmMain, False)
            p_frmUserMaster.txtUserName.Text = "Gus"
            p_frmUserMaster.txtLoginName.Text = "gus"
            p_frmUserMaster.txtPassword.Text = "pw"
            p_frmUserMaster.txtConfPassword.Text = "pw"
            ' No role is picked, so Save stores the one the form preselects.
            p_frmUserMaster.btnSave.PerformClick()
        End Using
        Assert.Equal("Guest", Scalar("select RoleName from tblUserMaster join tblRoleMaster using (RoleId) where UserName = 'gus'"))
        LogOut()
        Dim main As frmMain = LogIn("gus", "pw", p_frmLogin)
        ' Or evaluates both operands, so the assert needs both menus to be disabled.
        Assert.False(main.mnuCustomer.Enabled Or main.mnuUsermanagement.Enabled)
    End Sub

    ' The children fill the height between the tool bar and the status bar: a master opened once the
    ' toolbox has been shown too, and all of them again when the main window changes size. A master
    ' fills the width right of the toolbox (Mono scales it when it loads), its group box centred.
    <Fact>
    Public Sub ChildWindowsTakeTheMainWindowsHeight()
        LogIn("Admin", "Change123")
        p_frmMain.mnuCustomer.PerformClick()
        p_frmMain.mnuProject.PerformClick()
        ' The free height is the client height minus the status bar and the main toolbar.
        Dim free As Func(Of Integer) = Function() p_frmMain.ClientSize.Height - p_frmMain.StatusBar1.Height - p_frmMain.tlbMain.Height
        Dim wide As Func(Of Integer) = Function() p_frmMain.ClientSize.Width - p_frmMain.tlbToolBox.Width - 3
        ' The project master fits the free height minus 5 and the width right of the toolbox, and
        ' starts 2 pixels left of the toolbox's right edge.
        Assert.Equal({free() - 5, wide(), p_frmMain.tlbToolBox.Width - 2}, {p_frmProject.Height, p_frmProject.Width, p_frmProject.Left})
        ' Width shrinks by 100 and height grows by 100, which resizes every open child.
        p_frmMain.Size += New System.Drawing.Size(-100, 100)
        ' The group box is centred with integer division. For example, wide() 700 and a box 500
        ' wide give Left (700 - 500) \ 2 = 100.
        Assert.Equal({free() - 6, free() - 5, wide(), (wide() - p_frmCustomer.gbCustomer.Width) \ 2}, {p_frmDefectLog.Height, p_frmCustomer.Height, p_frmCustomer.Width, p_frmCustomer.gbCustomer.Left})
    End Sub
End Class
