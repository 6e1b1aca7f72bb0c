Imports BugTrail

Public Class LoginTests

    ' Shows frmLogin as the program does: the trial dialog is closed with "Continue", the
    ' default-password notice is answered, then the user's name and password are typed.
    Private Function ShowLogin(ByVal user As String, ByVal password As String, ByVal dialogs As Dialogs) As frmLogin
        ' The handler is set before the form opens because the trial dialog appears during the
        ' login that btnOk starts, and pressing its cmdClose is the Continue answer.
        dialogs.OnForm = Sub(f) Press(f, "cmdClose")
        Dim form As New frmLogin
        form.Show()
        form.txtUserName.Text = user
        form.txtPassword.Text = password
        form.btnOk.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub AdminLogsInWithTheDefaultPassword()
        FreshDatabase()
        ' Cleared first so that the NotNull check below proves this login created the main form,
        ' rather than finding one left by another test.
        p_frmMain = Nothing
        Using dialogs As New Dialogs()
            Dim form As frmLogin = ShowLogin("Admin", "Change123", dialogs)
            Assert.NotNull(p_frmMain)
            ' In a fresh database the Admin account has user id 2, which a successful login stores
            ' in p_modUserId.
            Assert.Equal(2, p_modUserId)
            Assert.Contains(dialogs.Texts, Function(t) t.StartsWith("Welcome to Bug Trail!"))
            p_frmMain.Dispose()
            form.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub TrialDialogRefusesAKeyAndContinues()
        Using dialogs As New Dialogs()
            Dim register As New frmRegister
            register.Show()
            ' A key in five dash-separated groups goes into the first key box. This key must be
            ' refused with exactly one message, and the dialog must stay open.
            register.Controls.Find("regTextBox1", True)(0).Text = "ABCDE-FGHIJ-KLMNO-PQRST-UVWXY"
            Press(register, "cmdOK")
            Assert.Equal({"Invalid Key"}, dialogs.Texts)
            Assert.True(register.Visible)
            Press(register, "cmdClose")
            Assert.False(register.Visible)
            Assert.NotEqual("asRegistered", regStatus)
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        FreshDatabase()
        p_frmMain = Nothing
        Using dialogs As New Dialogs()
            ' The password differs only in the case of its first letter, so a refusal here shows
            ' that the check is case-sensitive.
            ShowLogin("Admin", "change123", dialogs).Dispose()
            Assert.Null(p_frmMain)
            Assert.Contains(dialogs.Texts, Function(t) t.StartsWith("Invalid User Name/Password"))
        End Using
    End Sub
End Class
