' Handles product registration. On load it reads a license key from HKLM in the registry and
' accepts it if the local registration file matches. Otherwise it checks the key through
' ModCDKey.verifyKey. When the user types a key and presses OK, the same verifyKey call chooses
' between an error message and writing the key to the registration file next to the executable.
' The result leaves the form only through regStatus, which the form sets but never reads.
Imports Microsoft.Win32
Imports DorlefenRegistration

Partial Public Class frmRegister
    Inherits System.Windows.Forms.Form
    Private _strAppId As String = ""
    Private _strStatus As String = ""
    ''' <summary>
    ''' The path is fixed to the startup folder when the form is created. The load check and the OK
    ''' handler both use this one file.
    ''' </summary>
    Private strRegFilePath As String = Application.StartupPath & "\" & "BugTrail.exe.osmreg"
    Shared strLicKey As String = ""
    Shared fromRegText As Boolean = False
    Shared fromregtxt1keyup As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Form Events"

    Protected Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If Me.regTextBox1.Text = "" Then
            MessageBox.Show("Please enter the Key.", p_Message)
            Return
        End If


        If Me.regTextBox1.Text.Length >= 0 Then


            Dim objRegistration As New ModCDKey()
            Dim intKeyStatusCode As Integer

            ' The product name, product code and final argument 1 are the same as in the load
            ' check, so a key the user enters is judged the same way as a stored one.
            intKeyStatusCode = Convert.ToInt32(objRegistration.verifyKey(Me.regTextBox1.Text, "Bug Trail Desktop", "BUGDES", 1))

            ' Each of the four failure codes shows its own message and keeps the form open, so the
            ' user can try another key.
            If intKeyStatusCode = keycode.IS_INVALID Or intKeyStatusCode = keycode.ALREADY_USED_LIC_TIMEPEIOD_OVER Or intKeyStatusCode = keycode.COMMUNICATION_ERR Or intKeyStatusCode = keycode.UserDisAllowedToRegister Then
                Dim strStatus As String = ""
                If intKeyStatusCode = keycode.IS_INVALID Then
                    strStatus = "Invalid Key"
                ElseIf intKeyStatusCode = keycode.ALREADY_USED_LIC_TIMEPEIOD_OVER Then
                    strStatus = "The key is already in use."
                ElseIf intKeyStatusCode = keycode.COMMUNICATION_ERR Then
                    strStatus = "Internet connection failed."
                Else
                    strStatus = "Registration problem with the key."
                End If

                MessageBox.Show(strStatus, p_Message)
                Return
            Else
                MessageBox.Show("Thank you for registering Bug Trail.", p_Message)
                ' Dashes are removed before the key is written, so a key typed as AB-CD is stored
                ' as ABCD.
                FileOperations.WritetoSoltazoReg(Me.regTextBox1.Text.Replace("-", ""), strRegFilePath)
                _strStatus = "asRegistered"
                regStatus = _strStatus
                Me.Close()
            End If

        End If

    End Sub

    Protected Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
        ' _strStatus is checked after Close. For an expired trial or registration, the status is
        ' published and the whole application exits; in any other case the button only dismisses
        ' the form.
        If _strStatus.Equals("asTrialExpired") OrElse _strStatus.Equals("asRegExpired") Then
            regStatus = _strStatus
            Application.Exit()
        End If
    End Sub

    Protected Sub llbDorlefen_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llbDorlefen.DoubleClick

    End Sub

    Protected Sub frmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The invariant culture is set before any key is read, so formatting and comparison during
        ' verification do not depend on the user's locale.
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
        System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
        Dim _blnIsRegistered As Boolean = False

        Dim objRegistryKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\DORLEFEN\Bug Trail Desktop", True)

        ' If the registry key is missing or holds no values, none of the checks below run and
        ' regStatus keeps its previous value.
        If Not objRegistryKey Is Nothing AndAlso objRegistryKey.ValueCount > 0 Then
            Dim objLicenseKey As Object = objRegistryKey.GetValue("License")

            If (Not objLicenseKey Is Nothing) Then
                Dim strLicKey As String = objRegistryKey.GetValue("License").ToString()

                ' A match with the local registration file counts as registered without calling
                ' the verification service.
                If (FileOperations.ReadFromSoltazoReg(strRegFilePath, strLicKey)) Then
                    _blnIsRegistered = True
                Else
                    Dim objRegistration As New ModCDKey()
                    Dim intKeyStatusCode As Integer

                    intKeyStatusCode = Convert.ToInt32(objRegistration.verifyKey(strLicKey, "Bug Trail Desktop", "BUGDES", 1))

                    If intKeyStatusCode = keycode.IS_INVALID Or intKeyStatusCode = keycode.ALREADY_USED_LIC_TIMEPEIOD_OVER Or intKeyStatusCode = keycode.COMMUNICATION_ERR Or intKeyStatusCode = keycode.UserDisAllowedToRegister Then

                        ' A communication error warns the user and closes the form.
                        ' _blnIsRegistered stays False, so regStatus below still becomes
                        ' trailPeriod, as for the other failures.
                        If intKeyStatusCode <> keycode.COMMUNICATION_ERR Then
                            _blnIsRegistered = False
                        Else
                            Dim strStatus As String = "Your Registration key is not verified." & vbCrLf & "please check your internet connection and then check registration status."
                            MessageBox.Show(strStatus, p_Message)
                            Me.Close()
                        End If

                    Else
                        _blnIsRegistered = True
                        ' A key that passes verification is saved to the registration file only
                        ' when no file exists yet, so the next start can use the local check
                        ' first.
                        If Not System.IO.File.Exists(strRegFilePath) Then
                            FileOperations.WritetoSoltazoReg(strLicKey, strRegFilePath)
                        End If
                    End If

                End If

                ' A registered user never works with the form, because it closes during load.
                If _blnIsRegistered = True Then
                    regStatus = "asRegistered"
                    Me.Close()
                Else
                    regStatus = "trailPeriod"
                End If
            Else
                regStatus = "trailPeriod"
            End If

        End If


    End Sub

    Protected Sub linkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.dorlefen.example/products/bugtrail.aspx")
    End Sub

    Protected Sub linkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabel2.LinkClicked
        System.Diagnostics.Process.Start(linkLabel2.Text)
    End Sub

    Protected Sub llbDorlefen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llbDorlefen.Click

        System.Diagnostics.Process.Start("http://www.dorlefen.example")

    End Sub
#End Region

    Protected Sub proceedFurther(ByVal strMsg As String, ByVal blnClose As Boolean)
        ' An expired status replaces any message from the caller with a fixed prompt to register.
        ' An empty message with no expired status shows nothing.
        If _strStatus.Equals("asTrialExpired") OrElse _strStatus.Equals("asRegExpired") Then
            strMsg = "Your Bug Trail trial has ended - register today!"
        End If
        If strMsg.Length > 0 Then
            MessageBox.Show(strMsg, p_Message)
        End If

    End Sub
End Class
