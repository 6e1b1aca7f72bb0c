' Shows the remarks and others-notified text of one tblDefectHistory row, chosen by intSerial,
' which must be set before the form loads; with 0, nothing is read.
Option Explicit On 

Partial Public Class frmSCRemarks
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public intSerial As Integer

    Private Sub frmSCRemarks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If intSerial <> 0 Then
            GetRemarks(intSerial)
        End If
        btnClose.Focus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        p_frmSCRemarks = Nothing
        Me.Close()
    End Sub

    Private Sub GetRemarks(ByVal intI As Integer)
        Dim strQuery As String

        ' The query is built from intSerial, not the intI argument, and only the first row
        ' returned is read.
        strQuery = "Select * from tblDefectHistory where sno = " & intSerial
        Dim dvRemarks As DataView = sConnection.getView(strQuery)
        If Not dvRemarks Is Nothing Then
            ' Doubled single quotes stored in Remarks are turned back into single ones.
            Me.txtRemarks.Text = dvRemarks.Item(0)("Remarks").ToString().Replace("''", "'")
            Me.txtOthersNotified.Text = dvRemarks.Item(0)("OthersNotified").ToString()
        End If
        dvRemarks = Nothing
    End Sub

    Private Sub frmSCRemarks_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        p_frmMain.StatusBar1.Panels.Item(0).Text = Me.Text
    End Sub
End Class
