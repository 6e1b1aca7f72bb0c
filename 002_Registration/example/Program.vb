' Example caller of the Registration library: checks the licence and prints the answer.
Module Program
    <System.STAThread()>
    Public Sub Main()
        ' Mono ends the program on an error a handler leaves unhandled: report it instead, as BugTrail's Main does.
        AddHandler Application.ThreadException, Sub(s, ev) MessageBox.Show(ev.Exception.Message, "Bug Trail Registration")
        Dim registered As Boolean = New Registration.clsActAddOn().validRegister(False)
        ' Not registered: the user information dialog, opened as the library opens it, leads on to activation.
        If Not registered Then
            Dim info As New frmUsersInformation
            ' Disposed here: after the activation form's Back, frm2 is another form.
            frm2 = info : info.ShowDialog() : info.Dispose()
        End If
        System.Console.WriteLine("Registered: " & registered)
    End Sub
End Module
