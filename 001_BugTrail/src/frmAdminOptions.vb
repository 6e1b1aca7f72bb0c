''' <summary>
''' Administrator Options: opens the mail settings form and compacts the database. frmMain shows
''' the menu item only for the role "Administrator".
''' </summary>
Public Class frmAdminOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnMailOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMailOptions.Click
        p_frmMailOptions = New frmMailOptions
        p_frmMailOptions.ShowDialog(Me)
        p_frmMailOptions.Dispose()
        p_frmMailOptions = Nothing
    End Sub

    Private Sub btnCompress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompress.Click
        Me.Cursor = Cursors.WaitCursor
        ' compress_Database reports its own errors; it only acts on the SQLite database.
        sConnection.compress_Database()
        Me.Cursor = Cursors.Default
        MessageBox.Show("Finished compacting the database", p_Message)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
