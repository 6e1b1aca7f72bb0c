''' <summary>
''' The notice frmMain shows while it logs out and cleans up on closing; frmMain sets Label1 to
''' "Done." when it has finished.
''' </summary>
Public Class frmCloseProgress

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
