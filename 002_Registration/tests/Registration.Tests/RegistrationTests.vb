Imports Microsoft.Win32
Imports Registration
Imports Xunit

''' <summary>
''' Runs the registration library's check and its dialogs against a file-backed test registry.
''' Ui.Run closes the message boxes and modal forms that would otherwise block the tests.
''' </summary>
Public Class RegistrationTests
    ''' <summary>
    ''' As a shared field it is set before any test runs. It points Registry.LocalMachine at a
    ''' temporary folder for this process.
    ''' </summary>
    Shared ReadOnly TestDir As String = Ui.UseTestRegistry()
    ' 25 characters, a digit at position 13, hex letters only, and refused by TestKey.
    Const BadKey As String = "0123456789AB2DEF012345678"

    ''' <summary>
    ''' Joins the five key boxes so a spread paste can be compared with one 25-character string.
    ''' </summary>
    Private Shared Function Boxes(ByVal f As frmCDKeyRegistration) As String
        Return f.txtCDKey1.Text & f.txtCDKey2.Text & f.txtCDKey3.Text & f.txtCDKey4.Text & f.txtCDKey5.Text
    End Function

    ''' <summary>
    ''' Puts the key on the clipboard and raises txtCDKey1's protected OnKeyUp with Ctrl+V, the
    ''' keystroke the dialog answers by filling the boxes.
    ''' </summary>
    Private Shared Sub Paste(ByVal f As frmCDKeyRegistration, ByVal key As String)
        Clipboard.SetText(key)
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txtCDKey1, New Object() {New KeyEventArgs(Keys.Control Or Keys.V)})
    End Sub

    ''' <summary>
    ''' Calls validRegister twice: first with no License value stored, then with BadKey stored. The
    ''' key dialog shows and is closed each time, and both calls return False.
    ''' </summary>
    <Fact>
    Public Sub ValidRegisterShowsKeyDialogAndRefuses()
        Dim shown As New List(Of String)
        Dim answers As New List(Of Boolean)
        For Each licence As String In New String() {Nothing, BadKey}
            ' On the first pass Nothing leaves the value unset. The key is deleted afterwards so
            ' later tests start unregistered.
            If licence IsNot Nothing Then Registry.LocalMachine.CreateSubKey("SOFTWARE\Bug Trail").SetValue("License", licence)
            Ui.Run(Sub() answers.Add(New clsActAddOn().validRegister(False)),
                   Sub(f)
                       shown.Add(f.Name)
                       f.Close()
                   End Sub)
        Next
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Bug Trail")
        Assert.Equal(New Boolean() {False, False}, answers)
        Assert.Equal(New String() {"frmCDKeyRegistration", "frmCDKeyRegistration"}, shown)
    End Sub

    <Fact>
    Public Sub CDKeyDialogRefusesSpreadsPastedKeysAndCloses()
        Dim f As New frmCDKeyRegistration()
        f.Show()
        f.txtCDKey1.Text = "ABC"
        ' A three-character first box is refused. Run returns the texts of the message boxes it
        ' closed meanwhile.
        Dim messages As List(Of String) = Ui.Run(Sub() f.bttNext.PerformClick())
        ' The dashes are dropped and the five groups of five fill the boxes in order, so the boxes
        ' then hold BadKey.
        Paste(f, "01234-56789-AB2DE-F0123-45678")
        Assert.Equal(BadKey, Boxes(f))
        ' A full-length key that TestKey refuses gives a second message, told apart from the first
        ' by its lower-case "try".
        messages.AddRange(Ui.Run(Sub() f.bttNext.PerformClick()))
        Assert.Equal(New String() {"Invalid Key, Try Again", "Invalid Key, try again"}, messages)
        ' A refused key leaves no License value behind.
        Assert.Null(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Bug Trail", "License", Nothing))
        ' A 25-letter paste without dashes is spread too, five letters to a box.
        Paste(f, "ABCDEFGHIJKLMNOPQRSTUVWXY")
        Assert.Equal("ABCDEFGHIJKLMNOPQRSTUVWXY", Boxes(f))
        f.bttExit.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub UserInformationChecksFieldsAndActivationFails()
        Registry.LocalMachine.CreateSubKey("SOFTWARE\ACT").SetValue("SerialNumberWORKGROUP", "ACT12-34567-89")
        Registry.LocalMachine.CreateSubKey("SOFTWARE\ACTAttachMail\AttachMailSetup").SetValue("MailAttachPath", TestDir & "/")
        ' The web service address setting points at a closed port on this machine.
        IO.Directory.CreateDirectory(TestDir & "/ReadMails")
        ' Written under both a slash path and a backslash file name, which are two different files
        ' on a Unix file system.
        For Each p As String In New String() {"/ReadMails/Parameters.xml", "/ReadMails\Parameters.xml"}
            IO.File.WriteAllText(TestDir & p, "<url>http://localhost:1/ActivationKeyService.asmx</url>")
        Next
        IO.File.WriteAllText(TestDir & "/key.xml", "<NewDataSet><Table><CD-KeyCode>" & BadKey & "</CD-KeyCode><Key>0</Key></Table></NewDataSet>")
        Dim k As New frmCDKeyRegistration()
        k.Show()
        Paste(k, BadKey)
        Ui.Run(Sub() k.bttNext.PerformClick())
        Dim u As New frmUsersInformation()
        frm2 = u ' as the library's own code opens it
        u.Show()
        ' With every field empty, the name check gives the first message.
        Dim messages As List(Of String) = Ui.Run(Sub() u.bttNext.PerformClick())
        u.txtName.Text = "Ann" : u.txtCompany.Text = "Firm" : u.txtAddress1.Text = "Road 1" : u.txtPhone.Text = "123"
        u.txtLastName.Text = "Lee" : u.txtCity.Text = "Town" : u.txtState.Text = "State" : u.txtZip.Text = "12345"
        ' "ann@" has no domain, so the e-mail check gives the last message.
        u.txtEMail.Text = "ann@"
        messages.AddRange(Ui.Run(Sub() u.bttNext.PerformClick()))
        Assert.Equal("Name should not be Empty", messages(0))
        Assert.Equal("Enter valid E-Mail", messages.Last())
        u.txtEMail.Text = "ann@example.com"
        Dim results As New List(Of String)
        ' One pass per activation button: the online button with the closed-port address set up
        ' above, the file button with key.xml. Each pass records the result label's text.
        For Each online As Boolean In New Boolean() {True, False}
            u.Show() ' the activation form hides frm2
            u.rbOnLineRegistration.Checked = online
            u.rbActivationKey.Checked = Not online
            Ui.Run(Sub() u.bttNext.PerformClick(),
                   Sub(f)
                       Dim a As frmActiveKeyRegistration = DirectCast(f, frmActiveKeyRegistration)
                       a.txtActivationKeyFilePath.Text = TestDir & "/key.xml"
                       If online Then a.bttORegister.PerformClick() Else a.bttFRegister.PerformClick()
                       results.Add(If(online, a.lblOResult.Text, a.lblFResult.Text))
                       a.Close()
                   End Sub)
        Next
        Assert.StartsWith("Failed to Register.", results(0))
        Assert.StartsWith("The activation key file you have supplied is an invalid file.", results(1))
    End Sub

    ''' <summary>
    ''' Opens user information modally as frm2, fills it and presses Next. Activation is left by
    ''' Close on one pass and by Back on the other, and Back's new user information form is exited.
    ''' </summary>
    <Fact>
    Public Sub UserInformationNextOpensActivationWhoseCloseOrBackEndsTheFlow()
        Registry.LocalMachine.CreateSubKey("SOFTWARE\ACT").SetValue("SerialNumberWORKGROUP", "ACT12-34567-89")
        frm1 = Nothing ' the CD key dialog was not shown first
        Dim shown As New List(Of Form)
        For Each back As Boolean In New Boolean() {False, True}
            frm2 = New frmUsersInformation()
            Ui.Run(Sub() frm2.ShowDialog(),
                   Sub(f)
                       Dim u As frmUsersInformation = DirectCast(f, frmUsersInformation)
                       u.txtName.Text = "Ann" : u.txtCompany.Text = "Firm" : u.txtAddress1.Text = "Road 1" : u.txtPhone.Text = "123" : u.txtEMail.Text = "ann@example.com"
                       u.txtLastName.Text = "Lee" : u.txtCity.Text = "Town" : u.txtState.Text = "State" : u.txtZip.Text = "12345"
                       Ui.Run(Sub() u.bttNext.PerformClick(),
                              Sub(a)
                                  shown.Add(a)
                                  Dim activation As frmActiveKeyRegistration = DirectCast(a, frmActiveKeyRegistration)
                                  ' Close ends the flow here; the Back pass goes on below.
                                  If Not back Then activation.bttClose.PerformClick() : Return
                                  ' Back opens a new user information form, whose Exit ends the flow. (The activation
                                  ' form's Activated, which hides frm2, is not raised with no window manager.)
                                  u.Hide()
                                  ' This Run is nested inside another, and each has its own timer.
                                  ' The inner timer handles the form Back opens while the outer
                                  ' modal loops are still running.
                                  Ui.Run(Sub() activation.bttOBack.PerformClick(),
                                         Sub(b)
                                             shown.Add(b)
                                             DirectCast(b, frmUsersInformation).bttExit.PerformClick()
                                         End Sub)
                              End Sub)
                   End Sub)
        Next
        ' Two activation forms, one per pass, and the single user information form opened by Back.
        Assert.Equal(New String() {"frmActiveKeyRegistration", "frmActiveKeyRegistration", "frmUsersInformation"}, shown.Select(Function(f) f.Name).ToArray())
        ' None is left for Mono's finalizer, which disposed them laying out their owner's disposed fonts.
        Assert.True(shown.All(Function(f) f.IsDisposed))
    End Sub

    <Fact>
    Public Sub RegistrationMessAnswersYesOrNo()
        Dim answers As New List(Of DialogResult)
        For Each register As Boolean In New Boolean() {True, False}
            Dim m As New RegistrationMess()
            ' The handler ignores f and presses m's own buttons. ShowDialog then returns Yes for
            ' Register and No for Cancel.
            Ui.Run(Sub() answers.Add(m.ShowDialog()), Sub(f) If register Then m.bttRegister.PerformClick() Else m.bttCancel.PerformClick())
        Next
        Assert.Equal(New DialogResult() {DialogResult.Yes, DialogResult.No}, answers.ToArray())
    End Sub

    <Fact>
    Public Sub TestKeyRefusesKeysNotOf25Characters()
        ' Dropping the first character leaves 24 characters.
        Assert.False(modMain.TestKey(BadKey.Substring(1)))
    End Sub

    <Fact>
    Public Sub TestKeyRefusesKeysWithoutDigitAtPosition13()
        ' Replacing "B2D" with "BCD" puts a letter where BadKey has its digit, keeping the length
        ' at 25.
        Assert.False(modMain.TestKey(BadKey.Replace("B2D", "BCD")))
    End Sub
End Class
