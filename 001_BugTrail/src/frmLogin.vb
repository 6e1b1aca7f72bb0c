Imports System.Xml

Public Class frmLogin

Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
End Sub

<STAThread()> Public Shared Sub Main()
    ' Mono ends the program on an error a handler leaves unhandled (Windows offers to go on): report it instead.
    AddHandler Application.ThreadException, Sub(s, ev) MessageBox.Show(ev.Exception.Message, p_Message)
    ' The run lasts until this login form closes, so the login form, which is hidden after a
    ' successful login, sets how long the program lives (see frmLogin_FormClosing).
    Application.Run(New frmLogin)
End Sub

''' <summary>
''' Load runs these steps in order: it sets SQLite as the database type, shows the registration
''' dialog modally, stops on an expired trial, collects SQL Server details only for msSql, warns
''' about a second running copy, tests the connection, shows the default-password hint, and then
''' closes any splash windows.
''' </summary>
Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    dbType = db.sqlLite
    Dim objRegister As New frmRegister
    objRegister.ShowDialog()
    ' Left undisposed, Mono disposes the dialog on the finalizer thread, which ends the program.
    objRegister.Dispose()
    ' The dialog's outcome is read through the shared regStatus after the dialog has been
    ' disposed.
    Dim regStat As String = regStatus

    If regStat = "asTrialExpired" Then
        ' Application.Exit closes this form with CloseReason.ApplicationExitCall, which
        ' FormClosing ignores. Exit Sub keeps the rest of Load from running.
        Application.Exit()
        Exit Sub
    End If

    ' Repeats until both the server name and the authentication type are filled in. If the prompt
    ' is cancelled, the splash windows are closed and End stops the process at once, without
    ' raising FormClosing or any Dispose.
    If dbType = db.msSql Then
        Dim result, flag As Boolean
        flag = False
        Do Until flag = True
            '' If sServerName is not defined in the config file
            ''then prompt for details
            If txtServerName.Text = "" Or strAuthType = "" Then
                result = GetSQLCredits()

                ''if prompt is cancelled then cancel form
                ''else set the Server
                If result = False Then
                    Dim splash As Process() = Process.GetProcessesByName("SplashDR")
                    Dim splashes As Process
                    For Each splashes In splash
                        splashes.CloseMainWindow()
                    Next
                    End
                Else
                    ''get and set the server name
                    settServerName()
                    ' When the file still leaves either value empty, the loop prompts again.
                    ' Otherwise the next pass reaches the Else branch and sets flag to True.
                    If txtServerName.Text = "" Or strAuthType = "" Then
                        flag = False
                    End If
                End If
            Else
                flag = True
            End If
        Loop
    End If

    Dim lBugTrail() As Process
    lBugTrail = Process.GetProcessesByName("BugTrail")
    ' GetProcessesByName includes this process, so an upper bound of 0 means there is one match,
    ' this copy. An upper bound of 1 or more means another "BugTrail" process exists.
    If Not lBugTrail.GetUpperBound(0) <= 0 Then
        MessageBox.Show("An instance of the application is already running", p_Message)
        Me.Close()
    End If
    lBugTrail = Nothing

    ''Check for connection
    sConnection.ServerName = txtServerName.Text
    sConnection.dataBase = txtDBName.Text

    ' The connection string is built from the server and database text boxes just assigned, so it
    ' must come after those assignments and before CheckConnection.
    sConnection.BTConnectionString = sConnection.getCnString()
    Dim result2 As Boolean = CheckConnection()
    If result2 = False Then
        'close form
        Dim splash As Process() = Process.GetProcessesByName("SplashDR")
        Dim splashes As Process
        For Each splashes In splash
            splashes.CloseMainWindow()
        Next
        End
    End If

    ''Handle password message
    CheckIfAdminPasswordChanged()

    ' CloseMainWindow only posts a close request to each process named SplashDR; it does not wait
    ' for the process or force it to end.
    Dim splash2 As Process() = Process.GetProcessesByName("SplashDR")
    Dim splashes2 As Process
    For Each splashes2 In splash2
        splashes2.CloseMainWindow()
    Next
    splashes2 = Nothing
    splash2 = Nothing
End Sub

''' <summary>
''' A probe that opens a connection through sConnection and judges success only by its State. On
''' success the connection is closed at once; on failure the server name is shown and False is
''' returned.
''' </summary>
Private Function CheckConnection() As Boolean
    Dim cnObj As IDbConnection
    cnObj = sConnection.open_Connection()
    If cnObj.State <> ConnectionState.Open Then
        MessageBox.Show("Cannot connect to the Server " _
                        & txtServerName.Text & vbCrLf _
                        & "Please contact your system administrator", _
                        p_Message)
        cnObj = Nothing
        Return False
    End If
    cnObj.Close()
    cnObj = Nothing
    Return True
End Function

''' <summary>
''' Reuses one shared frmSQLCredits across passes of the Load loop. Only Cancel counts as a refusal;
''' every other dialog result returns True.
''' </summary>
Private Function GetSQLCredits() As Boolean
    If p_frmSQLCredits Is Nothing Then
        p_frmSQLCredits = New frmSQLCredits
    End If
    If p_frmSQLCredits.ShowDialog(Me) = DialogResult.Cancel Then
        Return False
    End If

    Return True
End Function

Private Sub frmLogin_KeyDown(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    '' calls the Ok_click when enter is pressed
    If e.KeyCode = Keys.Enter Then
        ' Enter is routed to the OK handler, with the KeyEventArgs passed as plain EventArgs.
        btnOk_Click(sender, e)
    End If
End Sub

''' <summary>
''' Returns True, meaning stop, when either field contains a single quote, after showing the
''' special-character message and focusing the offending box. A False result lets the login go on.
''' </summary>
Private Function CheckFields() As Boolean
    Dim blCheck As Boolean = False

    If Convert.ToBoolean(txtUserName.Text.IndexOf("'", 0) = -1) = False Then
        MessageBox.Show(p_SplChrMsg, p_Message)
        txtUserName.Focus()
        blCheck = True
        Return blCheck
    End If

    If Convert.ToBoolean(txtPassword.Text.IndexOf("'", 0) = -1) = False Then
        MessageBox.Show(p_SplChrMsg, p_Message)
        txtPassword.Focus()
        blCheck = True
        Return blCheck
    End If

    Return blCheck
End Function

''' <summary>
''' The order matters: the quote check, then credentials, then the active flag, then defaults and
''' the main window. The login form is hidden rather than closed because its message loop keeps the
''' program alive.
''' </summary>
Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

    ''Calls function to search for special characters in fields
    If CheckFields() Then
        Exit Sub
    End If

    If CheckIfValidUser() Then
        If CheckIfActive() Then
            SetUserDefaults()
            ' The main window a logout hid goes now; left hidden, Mono cannot close it at Exit.
            If Not p_frmMain Is Nothing Then p_frmMain.Dispose()
            p_frmMain = New frmMain
            p_frmMain.Show()
            Me.Hide()
        Else
            MessageBox.Show("This account is deactivated, contact administrator", _
                            p_Message, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Closes as the Close button does: after a logout the hidden main window ends the program.
            Me.Close()
        End If
        ' This check runs after both branches of the active test, including after Me.Close for a
        ' deactivated account.
        If sConnection.CheckUserLog() Then
            MessageBox.Show("Your connection is no longer valid" _
                            & vbCrLf _
                            & "Please contact your system administrator", _
                            p_Message)
        End If
    Else
        MessageBox.Show("Invalid User Name/Password, " _
                        & "remember User Name and Password are both case-sensitive", _
                        p_Message)
        txtUserName.Focus()
    End If
End Sub

Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.Close()
End Sub

Private Sub btnDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetails.Click
    ' Toggles between an expanded height of 432 and a compact height of 240. Any other height
    ' counts as compact and becomes 432.
    If Me.Height = 432 Then
        Me.Height = 240
    Else
        Me.Height = 432
    End If
End Sub

Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
    ' Reuses the shared About form when it is set and only brings it to the front with Activate.
    If Not p_frmAbout Is Nothing Then
        p_frmAbout.Activate()
    Else
        p_frmAbout = New frmAbout
        p_frmAbout.StartPosition = FormStartPosition.CenterScreen
        p_frmAbout.Show()
    End If
End Sub

Private Sub txtUserName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.GotFocus
    txtUserName.SelectAll()
End Sub

Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
    txtPassword.SelectAll()
End Sub

Private Sub llbDorlefen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llbDorlefen.Click
    System.Diagnostics.Process.Start("http:\\www.devhouse.example")
End Sub

''' <summary>
''' Compares the stored Admin password with encryptPwd of the built-in default and shows the welcome
''' message when they match. A True result means the password still equals the default.
''' </summary>
Private Function CheckIfAdminPasswordChanged() As Boolean
    Dim strSql As String = "select Password from tblUserMaster where username='Admin'"
    Dim dvView As DataView
    Dim blChanged As Boolean = False
    dvView = sConnection.getView(strSql)
    If Not dvView Is Nothing Then
        If dvView.Count > 0 Then
            If dvView.Item(0)("Password").ToString = BTUsers.encryptPwd("Change123").ToString Then
                MessageBox.Show(Me, "Welcome to Bug Trail!" & vbCrLf & vbCrLf & _
                        "You can login using" & vbCrLf & "User Name : " & _
                        "Admin" & vbCrLf & "Password   : " & "Change123" & _
                        vbCrLf & vbCrLf & "Please note that both are " & _
                        "case-sensitive." & vbCrLf & "For your convenience, " & _
                        "this message is displayed until you change the password." & _
                        vbCrLf & "Visit the 'Preferences' section under " & _
                        "'Options' menu to change Password.", p_Message, _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                blChanged = True
            End If
        End If
    Else
        blChanged = False
    End If

    dvView = Nothing
    Return blChanged
End Function

''' <summary>
''' Runs two queries on the same user name (with quotes doubled) and encrypted password: first a
''' count, then the UserId. A missing reader or a count of "0" returns False. On success it records
''' the trimmed user name and the login time, and a UserId of 0 leaves p_modUserId unchanged.
''' </summary>
Private Function CheckIfValidUser() As Boolean
    ''Check if the user is valid, if yes log in or quit
    Dim cnObj As IDbConnection = sConnection.open_Connection
    Dim intUserId As Integer
    Dim strSql As String
    Dim datRead As IDataReader

    strSql = "select Count(*) from tblUserMaster where username='" _
            & txtUserName.Text.Replace("'", "''") & "' and password='" _
            & BTUsers.encryptPwd(txtPassword.Text) & "'"

    datRead = sConnection.getReader(strSql, cnObj)

    If datRead Is Nothing Then
        sConnection.close_Connection(cnObj)
        Return False
    Else
        datRead.Read()
        ' The count is compared as text, so only the exact string "0" is rejected.
        If datRead.Item(0).ToString = "0" Then
            sConnection.close_Connection(cnObj)
            Return False
        End If
    End If

    strSql = "select UserId from tblUserMaster where username='" _
            & txtUserName.Text.Replace("'", "''") & "' and password='" _
            & BTUsers.encryptPwd(txtPassword.Text) & "'"

    intUserId = sConnection.getScalar(strSql)
    sConnection.close_Connection(cnObj)

    p_UserName = txtUserName.Text.Trim
    If intUserId <> 0 Then
        p_modUserId = intUserId
    End If
    p_LoginTime = DateTime.Now.ToLongTimeString
    Return True
End Function

''' <summary>
''' Reads MyStatus for the trimmed user name. A value of "Y" returns False, and any other value
''' counts as active, including a null value, whose ToString is empty.
''' </summary>
Private Function CheckIfActive() As Boolean
    ''Check if user is Active
    Dim strSql As String
    Dim datRead As IDataReader

    strSql = "Select MyStatus, DisplayName from tblUserMaster where " _
            & "UserName = '" & txtUserName.Text.Trim.Replace("'", "''") & "'"
    Dim cnObj As IDbConnection = sConnection.open_Connection()

    datRead = sConnection.getReader(strSql, cnObj)

    If datRead Is Nothing Then
        sConnection.close_Connection(cnObj)
        Return False
    Else
        datRead.Read()
        If datRead.Item(0).ToString = "Y" Then
            sConnection.close_Connection(cnObj)
            Return False
        End If
    End If

    sConnection.close_Connection(cnObj)
    p_UserName = txtUserName.Text.Trim
    p_LoginTime = DateTime.Now.ToLongTimeString
    Return True
End Function

''' <summary>
''' Takes the project and module from the first row of the defaults table. An empty table leaves the
''' earlier values in place.
''' </summary>
Private Sub SetUserDefaults()
    ''Get Default Project Name
    Dim dtDefaults As DataTable
    dtDefaults = BTDefaults.getDefaults()
    If dtDefaults.Rows.Count > 0 Then
        p_ProjectName = dtDefaults.Rows(0).Item("Project").ToString
        p_ModuleName = dtDefaults.Rows(0).Item("Module").ToString
    End If

    dtDefaults.Clear()
    dtDefaults = Nothing
End Sub

''' <summary>
''' Reads ServerDetails.xml by position. ChildNodes(1) is taken as the root element, assuming that
''' node 0 is the XML declaration. Its children 0 to 4 are the server, database, authentication
''' type, login and password, and the last three are read only for msSql.
''' </summary>
Private Sub settServerName()
    Dim docSettings As XmlDocument
    docSettings = New XmlDocument
    docSettings.Load(Application.StartupPath & "\ServerDetails.xml")

    strServerName = docSettings.ChildNodes(1).ChildNodes(0).InnerText.ToString
    txtServerName.Text = docSettings.ChildNodes(1).ChildNodes(0).InnerText.ToString
    txtDBName.Text = docSettings.ChildNodes(1).ChildNodes(1).InnerText.ToString

    If dbType = db.msSql Then
        strAuthType = docSettings.ChildNodes(1).ChildNodes(2).InnerText.ToString
        strSQLLogin = docSettings.ChildNodes(1).ChildNodes(3).InnerText.ToString
        strSQLPwd = docSettings.ChildNodes(1).ChildNodes(4).InnerText.ToString
    End If

    '' these two settings can only be made programmatically
    txtNewServerName.Text = System.Windows.Forms.SystemInformation.ComputerName & "\DefectReporterDb"
    txtNewDBName.Text = "DefectReporterDB"

    docSettings = Nothing
End Sub

Private Sub btnSNChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSNChange.Click
End Sub

Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    ' Application.Exit closes this form again; that close must not call it once more. After a
    ' logout the hidden main window closes first, so that its closing runs as it does on Exit;
    ' answering No there keeps this form open.
    If e.CloseReason = CloseReason.ApplicationExitCall Then Exit Sub
    ' With no main window yet, closing the login form ends the program through Application.Exit.
    ' Otherwise this form stays open unless the main window was really disposed.
    If p_frmMain IsNot Nothing Then p_frmMain.Close() : e.Cancel = Not p_frmMain.IsDisposed Else Application.Exit()
End Sub

End Class
