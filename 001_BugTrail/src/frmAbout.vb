' Shows the about box: on load it reads a license key and a version from the local machine
' registry into labels. It also switches between the workgroup and personal edition labels by
' database type and points help at the CHM file beside the executable. The close button and the
' Closing event both clear the shared p_frmAbout reference, and three handlers open web pages in
' the default browser.
Imports Microsoft.Win32
Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        p_frmAbout = Nothing
        Me.Close()

    End Sub

    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click

        System.Diagnostics.Process.Start("http://www.dorlefen.example")

    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any exception in this block, including one from a missing key or value, is swallowed
            ' by the empty Catch, leaving the labels with their designer text.
            Using objKeyInfo As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\DORLEFEN\Bug Trail Desktop")
            Dim cdKey, finalKey As String
            finalKey = Nothing
            If Not objKeyInfo.GetValue("License").ToString.Trim() = "" Then
                cdKey = objKeyInfo.GetValue("License").ToString.Trim()
                ' Splits the stored key into groups of five characters joined by hyphens, e.g.
                ' ABCDEFGHIJ becomes ABCDE-FGHIJ, with no hyphen after the last group.
                While cdKey.Length > 0
                    finalKey += cdKey.Substring(0, 5)
                    cdKey = cdKey.Substring(5)
                    If cdKey <> "" Then
                        finalKey += "-"
                    End If
                End While
                lblCdKey.Text = finalKey.ToString
            End If

            If Not objKeyInfo.GetValue("Version").ToString.Trim() = "" Then
                lblVersion.Text = "Version " & objKeyInfo.GetValue("Version").ToString.Trim()
            End If
            End Using
        Catch
        End Try
        Application.DoEvents()
        AboutHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"
        ' The MS SQL database type shows the workgroup label; any other type shows the personal
        ' label.
        If dbType = db.msSql Then
            lblWorkgroup.Visible = True
            lblPersonal.Visible = False
        Else
            lblPersonal.Visible = True
            lblWorkgroup.Visible = False
        End If
    End Sub

    Private Sub frmAbout_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        p_frmAbout = Nothing
    End Sub

    Private Sub LinkToDorlefen_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkToDorlefen.LinkClicked
        System.Diagnostics.Process.Start("http://www.dorlefen.example")
    End Sub

    Private Sub LinkToBugTrail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkToBugTrail.LinkClicked
        System.Diagnostics.Process.Start("http://www.dorlefen.example/products/bugtrail.aspx")
    End Sub
End Class
