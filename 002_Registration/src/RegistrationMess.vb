Partial Public Class RegistrationMess
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a form shown with ShowDialog and returns that value to the
    ''' caller, so Yes means the user chose to register.
    ''' </summary>
    Private Sub bttRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttRegister.Click
        Me.DialogResult = DialogResult.Yes
    End Sub

    ''' <summary>
    ''' No tells the caller the user declined.
    ''' </summary>
    Private Sub bttCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttCancel.Click
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub llbDorlefen_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbDorlefen.LinkClicked
    End Sub

    ''' <summary>
    ''' The link is opened from Click rather than LinkClicked, whose handler above is empty.
    ''' </summary>
    Private Sub llbDorlefen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles llbDorlefen.Click
        ' Process.Start hands the string to the shell, which opens it with the default handler.
        System.Diagnostics.Process.Start("http:\\www.vendor.example")
    End Sub

End Class
