''' <summary>
''' Registration dialog whose methods open web addresses through Process.Start, which hands them to
''' the shell and default browser, and close the form. On load it relabels the close button and
''' disables the OK button, and any exception shows its message in a box titled with the shared
''' application caption. One link method opens whatever text linkLabel2 currently shows, and the
''' other two open a fixed address.
''' </summary>
Public Class BugTrailRegistration

#Region "Methods"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Protected Sub llbDorlefen_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start(Me.linkLabel2.Text)
    End Sub
    Protected Sub BugTrailRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            cmdClose.Text = "Close"
            cmdOK.Enabled = False
        Catch exp As System.Exception
            System.Windows.Forms.MessageBox.Show(exp.Message.ToString(), BTMainModule.p_Message)
        End Try
    End Sub

    Protected Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#End Region

    Private Sub linkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub
    Private Sub llbDorlefen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub
End Class
