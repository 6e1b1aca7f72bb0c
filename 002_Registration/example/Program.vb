' Example caller of the Registration library: checks the licence and prints the answer.
Module Program
    <System.STAThread()>
    Public Sub Main()
        System.Console.WriteLine("Registered: " & New Registration.clsActAddOn().validRegister(False))
    End Sub
End Module
