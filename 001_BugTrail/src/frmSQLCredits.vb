Imports System.Xml

''' <summary>
''' Asks for the SQL Server details when dbType is db.msSql and writes them to ServerDetails.xml
''' beside the executable, in the order frmLogin.settServerName reads them: server, database,
''' authentication, login, password.
''' </summary>
Public Class frmSQLCredits

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmSQLCredits_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If cmbAuthType.SelectedIndex = -1 Then
            cmbAuthType.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmbAuthType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAuthType.SelectedIndexChanged
        ' getCnString uses integrated security only for the exact text "Windows"; login and
        ' password are needed for the SQL Server login only.
        Dim blnSQLLogin As Boolean = (cmbAuthType.Text <> "Windows")
        txtLogin.Enabled = blnSQLLogin
        txtPassword.Enabled = blnSQLLogin
    End Sub

    Private Function CheckFields() As Boolean
        If txtServerName.Text.Trim = "" Then
            MessageBox.Show("Enter the name of the SQL Server", p_Message)
            txtServerName.Focus()
            Return True
        End If
        If txtDBName.Text.Trim = "" Then
            MessageBox.Show("Enter the name of the database", p_Message)
            txtDBName.Focus()
            Return True
        End If
        If cmbAuthType.Text <> "Windows" AndAlso txtLogin.Text.Trim = "" Then
            MessageBox.Show("Enter the SQL Server login", p_Message)
            txtLogin.Focus()
            Return True
        End If
        Return False
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If CheckFields() Then
            Exit Sub
        End If

        Dim strLogin As String = ""
        Dim strPwd As String = ""
        If cmbAuthType.Text <> "Windows" Then
            strLogin = txtLogin.Text.Trim
            strPwd = txtPassword.Text
        End If

        Try
            Dim docSettings As New XmlDocument
            docSettings.AppendChild(docSettings.CreateXmlDeclaration("1.0", "utf-8", Nothing))
            Dim xRoot As XmlElement = docSettings.CreateElement("ServerDetails")
            docSettings.AppendChild(xRoot)
            xRoot.AppendChild(docSettings.CreateElement("ServerName")).InnerText = txtServerName.Text.Trim
            xRoot.AppendChild(docSettings.CreateElement("DataBase")).InnerText = txtDBName.Text.Trim
            xRoot.AppendChild(docSettings.CreateElement("AuthType")).InnerText = cmbAuthType.Text
            xRoot.AppendChild(docSettings.CreateElement("SQLLogin")).InnerText = strLogin
            xRoot.AppendChild(docSettings.CreateElement("SQLPwd")).InnerText = strPwd
            docSettings.Save(Application.StartupPath & "\ServerDetails.xml")
        Catch ex As Exception
            MessageBox.Show("Could not save the server details" & vbCrLf & ex.Message, p_Message)
            Exit Sub
        End Try

        ' Closes the dialog with OK; btnCancel and the close box return Cancel.
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
