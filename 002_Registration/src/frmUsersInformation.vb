' Collects a user's contact details for registration, checks required fields and e-mail format,
' and builds a record of fourteen ';;;'-separated fields in the shared strRegistration string.
' Next either saves that record as a Base64 text file for offline submission and exits, or opens
' frmActiveKeyRegistration. Back merges the current entries into the record and opens
' frmCDKeyRegistration. Load refills the controls from a complete record and hides frm3 or frm1
' depending on bForwardBack. strOnlineOrNot carries the chosen mode as 'O' or 'A' between these
' steps.
Imports System.Text.RegularExpressions
Public Class frmUsersInformation
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub bttNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttNext.Click
        ' Fields are checked in a fixed order, and the first failing one shows its message and
        ' takes focus, so one click reports only one problem. Trim makes whitespace-only entries
        ' count as empty.
        If Trim(txtName.Text) = "" Then
            myMessage("Name should not be Empty")
            txtName.Focus()
        ElseIf Trim(txtCompany.Text) = "" Then
            myMessage("Company should not be Empty")
            txtCompany.Focus()
        ElseIf Trim(txtAddress1.Text) = "" Then
            myMessage("Address1 should not be Empty")
            txtAddress1.Focus()
        ElseIf Trim(txtPhone.Text) = "" Then
            myMessage("Phone should not be Empty")
            txtPhone.Focus()
        ElseIf Trim(txtEMail.Text) = "" Then
            myMessage("EMail should not be Empty")
            txtEMail.Focus()
        ElseIf IsValidEmail(txtEMail.Text) = False Then
            myMessage("Enter valid E-Mail")
            txtEMail.Focus()
        ElseIf Trim(txtLastName.Text) = "" Then
            myMessage("Last Name should not be Empty")
            txtLastName.Focus()
        ElseIf Trim(txtCity.Text) = "" Then
            myMessage("City should not be Empty")
            txtCity.Focus()
        ElseIf Trim(txtState.Text) = "" Then
            myMessage("State should not be Empty")
            txtState.Focus()
        ElseIf Trim(txtZip.Text) = "" Then
            myMessage("Zip should not be Empty")
            txtZip.Focus()
        Else
            strACTCode = getActCode()
            Dim strRegSplit() As String
            ' Only field 0 of the existing record survives. Fields 1 to 13 are rebuilt from the
            ' controls, with field 8 holding the code from getActCode and field 9 the computer
            ' name.
            strRegSplit = Split(strRegistration, ";;;")
            strRegistration = ""
            strRegistration = strRegSplit(0) & ";;;" & Trim(txtName.Text) & ";;;" & Trim(txtCompany.Text) & ";;;" & Trim(txtAddress1.Text) & ";;;" & Trim(txtAddress2.Text) & ";;;" & Trim(txtPhone.Text) & ";;;" & Trim(txtMobile.Text) & ";;;" & Trim(txtEMail.Text) & ";;;" & Trim(strACTCode) & ";;;" & Trim(SystemInformation.ComputerName & ";;;" & Trim(txtLastName.Text) & ";;;" & Trim(txtCity.Text) & ";;;" & Trim(txtState.Text) & ";;;" & Trim(txtZip.Text))
            If rbOffLineRegistration.Checked Then
                offLineRegistration(strRegistration)
            Else
                ' When the offline option is not chosen, the mode is stored as 'O' if online is
                ' checked and 'A' otherwise, where the next dialog can read it.
                strOnlineOrNot = CStr(IIf(rbOnLineRegistration.Checked, "O", "A"))
                frm3 = New frmActiveKeyRegistration()
                frm3.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the record to a fixed file under activationKeyFilePath, then replaces the file's
    ''' content with the Base64 text of its own bytes, so the saved file is plain ASCII; for
    ''' example, a 6-byte record becomes 8 Base64 characters. On success the user is told where the
    ''' file is and the application exits. Any I/O error is shown in a message box and the form
    ''' stays open.
    ''' </summary>
    Private Sub offLineRegistration(ByVal strReg As String)
        Dim strFilePath As String
        Dim ioFileStream As System.IO.StreamWriter
        Dim ioFileStream1 As System.IO.FileStream
        Dim readbyte() As Byte, inCount As Long
        Dim bytContents As String
        Try
            strFilePath = activationKeyFilePath & "ReadMails\" & "AttachmailRegistration.txt"
            ' Deleting and then creating with FileMode.Create ensures the append-mode writer below
            ' starts from an empty file instead of adding to an old record.
            If System.IO.File.Exists(strFilePath) = True Then
                System.IO.File.Delete(strFilePath)
            End If
            Dim ioFs As System.IO.FileStream
            ioFs = New System.IO.FileStream(strFilePath, System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)
            ioFs.Close()
            ioFileStream = New System.IO.StreamWriter(strFilePath, True)
            ioFileStream.Write(strReg)
            ioFileStream.Close()
            ioFileStream1 = New System.IO.FileStream(strFilePath, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)
            ' The bytes are read back from disk so the Base64 text encodes exactly what the writer
            ' produced, which is UTF-8 under the default StreamWriter encoding.
            ReDim readbyte(CInt(ioFileStream1.Length) - 1)
            inCount = ioFileStream1.Read(readbyte, 0, CInt(ioFileStream1.Length))
            bytContents = System.Convert.ToBase64String(readbyte, 0, readbyte.Length)
            ioFileStream1.Write(readbyte, 0, readbyte.GetUpperBound(0))
            ioFileStream1.Close()
            ' Append set to False truncates the file, so the Base64 text replaces everything
            ' written before.
            ioFileStream = New System.IO.StreamWriter(strFilePath, False)
            ioFileStream.Write(bytContents)
            ioFileStream.Close()
            System.Windows.Forms.MessageBox.Show("File located at" & strFilePath & "," & Chr(13) & Chr(10) & " This file mail to obnodor to get the Activation Key.", "Attachmail")
            System.Windows.Forms.Application.Exit()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Attachmail")
        End Try
    End Sub

    Private Sub frmUsersInformation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Turns Enter into Tab so that Enter moves focus to the next control.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{tab}")
        End If
    End Sub


    Private Sub frmUsersInformation_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    Public Function IsValidEmail(ByVal strIn As String) As Boolean
        ' Return true if strIn is in valid e-mail format.
        Dim Expression As String = "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$"
        Return Regex.IsMatch(strIn, Expression)
    End Function

    Private Sub txtEMail_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEMail.Validated
        ' This runs when focus leaves the e-mail box. An empty box also fails the pattern, so it
        ' gets the same message, and focus is pulled back to the box.
        If IsValidEmail(txtEMail.Text) = False Then
            myMessage("Enter valid E-Mail")
            txtEMail.Focus()
        End If
    End Sub

    Private Sub bttBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttBack.Click
        Dim strRegSplit() As String
        Dim var As Integer
        strRegSplit = Split(strRegistration, ";;;")
        ' A record with 3 to 14 fields is padded to 14 and fields 1 to 13 are overwritten; here
        ' field 8 gets the 'O' or 'A' marker instead of an activation code. Records with no
        ' separator or more than 14 fields are left unchanged.
        If strRegSplit.GetUpperBound(0) > 1 And strRegSplit.GetUpperBound(0) <= 13 Then
            ReDim Preserve strRegSplit(13)
            strRegSplit(1) = txtName.Text
            strRegSplit(2) = txtCompany.Text
            strRegSplit(3) = txtAddress1.Text
            strRegSplit(4) = txtAddress2.Text
            strRegSplit(5) = txtPhone.Text
            strRegSplit(6) = txtMobile.Text
            strRegSplit(7) = txtEMail.Text
            If rbOnLineRegistration.Checked = True Then
                strRegSplit(8) = "O"
            Else
                strRegSplit(8) = "A"
            End If
            strRegSplit(9) = Trim(SystemInformation.ComputerName)
            strRegSplit(10) = Trim(txtLastName.Text)
            strRegSplit(11) = Trim(txtCity.Text)
            strRegSplit(12) = Trim(txtState.Text)
            strRegSplit(13) = Trim(txtZip.Text)
            strRegistration = ""
            strRegistration = strRegSplit(0)
            For var = 1 To strRegSplit.GetUpperBound(0)
                strRegistration &= ";;;" & strRegSplit(var)
            Next
        ElseIf strRegSplit.GetUpperBound(0) = 1 Then
            strRegistration = strRegistration & Trim(txtName.Text) & ";;;" & Trim(txtCompany.Text) & ";;;" & Trim(txtAddress1.Text) & ";;;" & Trim(txtAddress2.Text) & ";;;" & Trim(txtPhone.Text) & ";;;" & Trim(txtMobile.Text) & ";;;" & Trim(txtEMail.Text) & ";;;" & Trim(strACTCode) & ";;;" & Trim(SystemInformation.ComputerName & ";;;" & Trim(txtLastName.Text) & ";;;" & Trim(txtCity.Text) & ";;;" & Trim(txtState.Text) & ";;;" & Trim(txtZip.Text))
        End If
        strOnlineOrNot = CStr(IIf(rbOnLineRegistration.Checked, "O", "A"))
        ' Load in this class reads this flag to choose whether to hide frm3 or frm1, and resets
        ' it.
        bForwardBack = True
        frm1 = New frmCDKeyRegistration()
        frm1.ShowDialog()
    End Sub

    Private Sub frmUsersInformation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim strRegSplit() As String
            strRegSplit = Split(strRegistration, ";;;")
            ' Only a record with all 14 fields refills the controls. Fields 8 and 9 are not shown,
            ' and the radio buttons are set from strOnlineOrNot instead.
            If strRegSplit.GetUpperBound(0) >= 13 Then
                txtName.Text = strRegSplit(1)
                txtCompany.Text = strRegSplit(2)
                txtAddress1.Text = strRegSplit(3)
                txtAddress2.Text = strRegSplit(4)
                txtPhone.Text = strRegSplit(5)
                txtMobile.Text = strRegSplit(6)
                txtEMail.Text = strRegSplit(7)
                If strOnlineOrNot = "O" Then
                    rbOnLineRegistration.Checked = True
                Else
                    rbActivationKey.Checked = True
                End If
                txtLastName.Text = strRegSplit(10)
                txtCity.Text = strRegSplit(11)
                txtState.Text = strRegSplit(12)
                txtZip.Text = strRegSplit(13)
            End If
            ' The empty Catch below discards any exception raised here, including one from hiding
            ' a form, so the form still finishes loading.
            If bForwardBack = True Then
                frm3.Hide()
                bForwardBack = False
            Else
                frm1.Hide()
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub bttExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttExit.Click
        setRegSettingsBackAndClr()
        ' frm1 is checked for Nothing before it is disposed; frm2 is closed and disposed without a
        ' check.
        If Not frm1 Is Nothing Then frm1.Dispose()
        frm2.Close()
        frm2.Dispose()
    End Sub

    Private Sub bttHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttHelp.Click
        ' Opens the help file stored at activationKeyFilePath at the keyword index entry
        ' 'Installation Procedure'.
        System.Windows.Forms.Help.ShowHelp(Me, activationKeyFilePath & "AttachmailHelp.chm", System.Windows.Forms.HelpNavigator.KeywordIndex, "Installation Procedure")
    End Sub
End Class
