' Checks the machine's license registration, and shows the CD-key registration dialog when it is
' missing or fails TestKey. validRegister returns True only for a non-blank registry value that
' passes TestKey. Each dialog is a new form stored in the shared frm1, which frmThanks later
' disposes. ShowDialog blocks until the user closes it.
Imports Microsoft
Imports System.Data
Imports System.Data.SqlClient
Public Class clsActAddOn
    Public strProductVersion As String
    Public strCDKeyCode As String
    Public strValReg As String

    Public Function validRegister(Optional ByVal bShowReg As Boolean = False) As Boolean
        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Bug Trail", False)
            'Also val the registry....
            If Not regKey Is Nothing Then
                Dim strRegValue As String = CStr(regKey.GetValue("License"))
                ' Missing values and values of only whitespace both count as unregistered.
                If strRegValue Is Nothing OrElse strRegValue.Trim() = "" Then
                    frm1 = New frmCDKeyRegistration
                    frm1.ShowDialog()
                    Return False
                Else
                    If TestKey(strRegValue) Then
                        Dim strvalue As String = strRegValue
                        strRegValue = strvalue
                        If bShowReg Then
                            frm1 = New frmCDKeyRegistration
                            ' Splits the key into five 5-character groups: characters 0–4, 5–9,
                            ' 10–14, 15–19 and 20–24. A key under 25 characters throws here, so
                            ' the Catch returns False.
                            frm1.txtCDKey1.Text = strvalue.Substring(0, 5)
                            frm1.txtCDKey2.Text = strvalue.Substring(5, 5)
                            frm1.txtCDKey3.Text = strvalue.Substring(10, 5)
                            frm1.txtCDKey4.Text = strvalue.Substring(15, 5)
                            frm1.txtCDKey5.Text = strvalue.Substring(20, 5)
                            frm1.ShowDialog()
                        End If
                        Return True
                    Else
                        frm1 = New frmCDKeyRegistration
                        frm1.ShowDialog()
                        Return False
                    End If
                End If
            Else
                frm1 = New frmCDKeyRegistration
                frm1.ShowDialog()
                Return False
            End If
        Catch ex As Exception
            ' Any exception counts as unregistered once its details are shown.
            MessageBox.Show(ex.Message + vbNewLine + ex.Source + vbNewLine + ex.StackTrace)
            Return False
        End Try
    End Function

End Class
