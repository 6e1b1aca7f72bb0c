' Collects a 25-character registration key across five linked text boxes, checks it with TestKey
' and writes it to the local-machine registry as the license before showing the thanks dialog.
' Key-up handlers move focus from box to box as each fills to five characters, and Ctrl+V in the
' first box spreads a pasted key over all five. The entered key is also kept in strRegistration
' with a ";;;" suffix, so the Load handler can refill the boxes when bForwardBack is set. Helper
' functions turn an expiry date into a digit string, store it with a day count in the registry,
' and decode it later to count the days left.
Imports Microsoft.Win32
Public Class frmCDKeyRegistration

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Form-level holder for the text being pasted, used only by txtCDKey1_KeyUp.
    ''' </summary>
    Dim strMsg As String

    ''' <summary>
    ''' Wired to bttNext. Every box must hold at least five non-space characters before the joined
    ''' key is checked.
    ''' </summary>
    Private Sub bttCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttNext.Click
        Dim strCDKey As String = txtCDKey1.Text.Trim & txtCDKey2.Text.Trim & txtCDKey3.Text.Trim & txtCDKey4.Text.Trim & txtCDKey5.Text.Trim
        Dim mainKey As RegistryKey
        If Len(Trim(txtCDKey1.Text)) < 5 Or Len(Trim(txtCDKey2.Text)) < 5 Or Len(Trim(txtCDKey3.Text)) < 5 Or Len(Trim(txtCDKey4.Text)) < 5 Or Len(Trim(txtCDKey5.Text)) < 5 Then
            myMessage("Invalid Key, Try Again")
        Else
            ' Dashes are removed so a key typed with separators is stored and tested the same as
            ' one without them.
            strCDKey = strCDKey.Replace("-", "")
            ' The ";;;" suffix is the separator the Load handler splits on to recover the key when
            ' the user comes back to this form.
            strRegistration = strCDKey & ";;;"
            If (TestKey(strCDKey) = True) Then
                ' The license is written only after TestKey accepts the key; the form then hides,
                ' and the thanks dialog is shown modally.
                mainKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Bug Trail", True)
                mainKey.SetValue("License", strCDKey)
                Me.Hide()
                frm4 = New frmThanks
                frm4.ShowDialog()
            Else
                myMessage("Invalid Key, try again")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reverses the layout made by myEncrypt: characters 0-1 and 4-5 hold the two XOR-ed day/month
    ''' fields, and characters 2-3 joined with 6-7 hold the XOR-ed year. It returns a d/m/yyyy-style
    ''' string for DateTime.Parse.
    ''' </summary>
    Private Function myDecrypt(ByVal encText As String) As String
        Dim tmpMonth, tmpDate, tmpYear As Integer
        tmpMonth = Integer.Parse(encText.Substring(4, 2)) Xor 10
        tmpDate = Integer.Parse(encText.Substring(0, 2)) Xor 20
        tmpYear = Integer.Parse(encText.Substring(2, 2) + encText.Substring(6, 2)) Xor 1000
        myDecrypt = tmpDate.ToString & "/" & tmpMonth.ToString & "/" & tmpYear.ToString
    End Function
    ''' <summary>
    ''' Keeps a trial day count in the registry. The encoded expiry is stored under the VBB value
    ''' "VBEEE" as two characters, then a four-digit day count, then the rest of the date code. A
    ''' copy also goes into a setup key as AMSConfigParam3/4.
    ''' </summary>
    Private Function setExpDt(ByVal strDP As String, ByVal strCDKey As String)
        Dim mainKey As RegistryKey
        Try
            'if it is a new installation
            mainKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft", True)
            mainKey.CreateSubKey("VBB")
            mainKey.Close()
        Catch
        End Try

        'Logic for checking how many days left for product(using registry(not a good way to check))
        Dim regVersion, intExpDtReg, inRegVersion, strDefaultVal As String
        Try
            mainKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\VBB", True)
            regVersion = CStr(mainKey.GetValue("VBEEE"))
            ' Keeps the value as first read, because regVersion is rewritten in the branches
            ' below.
            inRegVersion = regVersion
        Catch ex As Exception
            inRegVersion = ""
        End Try
        Dim rkOpenOrNotChk As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\ACTAttachMail\AttachMailSetup", True)
        Dim mainKey1 As RegistryKey
        Try
            mainKey1 = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\VBB", False)
            strDefaultVal = CStr(mainKey1.GetValue(""))
        Catch
        End Try
        ' An existing stored expiry, a setup flag other than "E" and a non-empty default value
        ' mean a running trial, so only the remaining days are recomputed.
        If (regVersion <> "") And (rkOpenOrNotChk.GetValue("AMSConfigParam1") <> "E") And (strDefaultVal <> "") Then
            ' Pulls out the four-digit day count at index 2, then joins the parts around it to get
            ' the bare date code.
            intExpDtReg = regVersion.Substring(2, 4)
            regVersion = regVersion.Substring(0, 2) + regVersion.Substring(6, regVersion.Length - 6)
            Dim dtCurrentDate, dtExpDate As Date
            dtExpDate = DateTime.Parse(myDecrypt(regVersion))
            ' The current date is cut to midnight so Subtract gives whole days.
            dtCurrentDate = New Date(System.DateTime.Now.Year, System.DateTime.Now.Month, System.DateTime.Now.Day)
            Dim m As TimeSpan
            m = dtExpDate.Subtract(dtCurrentDate)
            Dim l As Integer
            l = m.Days
            intExpDtReg = l.ToString
            strPreNoDays = Val(intExpDtReg)
            rkOpenOrNotChk.SetValue("AMSConfigParam3", regVersion)
            rkOpenOrNotChk.SetValue("AMSConfigParam4", Val(intExpDtReg))

        Else
            If strDP = "D" Then
                Dim intCDKey As Int32
                Dim intTempDigit As Integer
                ' The last two key characters are read as hex and multiplied by 7 to give the
                ' trial length. For example, "1E" is 30, which gives 210 days.
                intCDKey = System.Convert.ToInt16(("0x" & strCDKey.Substring(strCDKey.Length - 2, 2)), 16)
                intTempDigit = intCDKey * 7
                intExpDtReg = intTempDigit.ToString
                regVersion = myEncrypt(intTempDigit)
                rkOpenOrNotChk.SetValue("AMSConfigParam3", regVersion)
                rkOpenOrNotChk.SetValue("AMSConfigParam4", intExpDtReg)
                rkOpenOrNotChk.SetValue("AMSConfigParam1", "D")
            ElseIf strDP = "P" Then
                Dim intCDKey As Int32
                Dim intTempDigit As Integer
                intCDKey = System.Convert.ToInt16(("0x" & strCDKey.Substring(strCDKey.Length - 2, 2)), 16)
                intTempDigit = intCDKey * 7
                intExpDtReg = intTempDigit.ToString
                regVersion = myEncrypt(intTempDigit)
                rkOpenOrNotChk.SetValue("AMSConfigParam3", regVersion)
                rkOpenOrNotChk.SetValue("AMSConfigParam4", intExpDtReg)
                rkOpenOrNotChk.SetValue("AMSConfigParam1", "P")
            End If
            ' For a reinstall with an earlier stored expiry, the remaining days are taken from
            ' that old value, although the new code is what gets written below.
            If (strDefaultVal <> "") And (inRegVersion <> "") Then
                inRegVersion = inRegVersion.Substring(0, 2) + inRegVersion.Substring(6, inRegVersion.Length - 6)
                Dim dtCurrentDate, dtExpDate As Date
                dtExpDate = DateTime.Parse(myDecrypt(inRegVersion))
                dtCurrentDate = New Date(System.DateTime.Now.Year, System.DateTime.Now.Month, System.DateTime.Now.Day)
                Dim m As TimeSpan
                m = dtExpDate.Subtract(dtCurrentDate)
                Dim l As Integer
                l = m.Days
                strPreNoDays = l.ToString
            End If
        End If
        intExpDtReg = validNoOfDaysFormat(intExpDtReg)
        regVersion = regVersion.Insert(2, intExpDtReg)
        mainKey.SetValue("VBEEE", regVersion)
        mainKey.Close()
    End Function
    ''' <summary>
    ''' Left-pads with zeros to four characters. For example, "7" becomes "0007", and an empty
    ''' string becomes "0000".
    ''' </summary>
    Private Function validNoOfDaysFormat(ByVal strNoDays As String) As String
        Select Case strNoDays.Length
            Case Is = 0
                Return "0000"
            Case Is = 1
                Return "000" & strNoDays
            Case Is = 2
                Return "00" & strNoDays
            Case Is = 3
                Return "0" & strNoDays
            Case Is = 4
                Return strNoDays
        End Select
    End Function
    ''' <summary>
    ''' Adds intDays to today, then XORs the day with 10, the month with 20 and the year with 1000.
    ''' For example, day 5, month 3 and year 2024 give "15", "23" and "1024". "231024" with "15"
    ''' inserted at index 4 gives "23101524".
    ''' </summary>
    Private Function myEncrypt(ByVal intDays As Integer) As String
        Dim dtExpDate As Date = DateTime.Now
        dtExpDate = dtExpDate.AddDays(CDbl(intDays))
        Dim cD As Integer = CType((dtExpDate.Day() Xor 10), Integer)
        Dim sD As String = cD.ToString
        ' Zero-padding keeps each field two characters wide, so the fixed offsets in myDecrypt
        ' line up.
        If sD.Length < 2 Then
            sD = "0" & sD
        End If
        Dim cM As Integer = CType((dtExpDate.Month() Xor 20), Integer)
        Dim sM As String = cM.ToString
        If sM.Length < 2 Then
            sM = "0" & sM
        End If
        Dim cY As Integer = CType((dtExpDate.Year Xor 1000), Integer)
        Dim sY As String = cY.ToString
        myEncrypt = sM & sY
        myEncrypt = myEncrypt.Insert(4, sD)
    End Function

    ''' <summary>
    ''' Reads the input as pairs of hex digits, mapping A-F to 10-15, so the input must have an even
    ''' length. Each pair's byte is XOR-ed with the matching character of str3, found at index i/2.
    ''' </summary>
    Private Function revHex(ByVal str As String) As String
        Dim str1, str2 As String
        Dim str3 As String = "HELLODORLEFEN"
        Dim a As String
        str1 = str
        Dim i As Integer
        Dim temp As String
        Dim tmpAsc1, tmpAsc2 As Long
        tmpAsc2 = 1
        Do While i <= Len(str1) - 1
            str2 = str1.Substring(i, 1)
            str2 = Replace(str2, "A", "10")
            str2 = Replace(str2, "B", "11")
            str2 = Replace(str2, "C", "12")
            str2 = Replace(str2, "D", "13")
            str2 = Replace(str2, "E", "14")
            str2 = Replace(str2, "F", "15")
            tmpAsc1 = Int32.Parse(str2) * 16
            str2 = str1.Substring(i + 1, 1)
            str2 = Replace(str2, "A", "10")
            str2 = Replace(str2, "B", "11")
            str2 = Replace(str2, "C", "12")
            str2 = Replace(str2, "D", "13")
            str2 = Replace(str2, "E", "14")
            str2 = Replace(str2, "F", "15")
            tmpAsc1 = tmpAsc1 + Int32.Parse(str2)
            If (i <> 0) Then
                tmpAsc2 = tmpAsc1 Xor Asc(str3.Substring((i / 2), 1))
            Else
                tmpAsc2 = tmpAsc1 Xor Asc(str3.Substring(0, 1))
            End If
            ' a collects the XOR results that are returned. Since tmpAsc1 Xor tmpAsc2 gives back
            ' the key character, temp rebuilds str3's leading characters, one per pair.
            a += Chr(tmpAsc2)
            temp += Chr(tmpAsc1 Xor tmpAsc2)
            i = i + 2
        Loop
        ' The result is returned only when temp matches the whole literal, which needs 13 pairs;
        ' otherwise "-1" is returned.
        If (Trim(temp) = "HELLODORLEFEN") Then
            Return (Trim(a))
        Else
            Return ("-1")
        End If
    End Function
    Private Function revReplaceSix(ByVal str As String) As String
        Dim str2 As String
        str2 = Replace(str, "2", "1")
        str2 = Replace(str, "4", "2")
        str2 = Replace(str, "6", "3")
        str2 = Replace(str, "8", "4")
        str2 = Replace(str, "A", "5")
        str2 = Replace(str, "C", "6")
        str2 = Replace(str, "E", "7")
        str2 = Replace(str, "G", "8")
        str2 = Replace(str, "I", "9")
        str2 = Replace(str, "K", "A")
        str2 = Replace(str, "M", "B")
        str2 = Replace(str, "O", "C")
        str2 = Replace(str, "Q", "D")
        str2 = Replace(str, "S", "E")
        str2 = Replace(str, "U", "F")
        Return Trim(str2)
    End Function
    Private Sub bttExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttExit.Click
        Me.Close()
    End Sub

    Private Sub frmCDKeyRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The help provider opens the compiled help file in the application folder.
        RegistrationHelp.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\" & "BugTrail.chm"
        ' Set when returning from a later step; the key saved in strRegistration is cut back into
        ' five-character boxes. The flag is then cleared so it refills only once.
        If bForwardBack Then
            Dim strArr() As String = Split(strRegistration, ";;;")
            txtCDKey1.Text = Mid(strArr(0), 1, 5)
            txtCDKey2.Text = Mid(strArr(0), 6, 5)
            txtCDKey3.Text = Mid(strArr(0), 11, 5)
            txtCDKey4.Text = Mid(strArr(0), 16, 5)
            txtCDKey5.Text = Mid(strArr(0), 21, 5)
            frm2.Hide()
            bForwardBack = False
        End If

    End Sub


    Private Sub bttHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttHelp.Click
        ' Opens the Registration topic of the same help file.
        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\" & "BugTrail.chm", HelpNavigator.Topic, "Help\Registration.htm")
    End Sub

    Private Sub llbDorlefen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llbDorlefen.Click
        ' Opens the address through the shell, which hands it to the default browser.
        Process.Start("http:\\www.calnonia.com")
    End Sub

    Private Sub txtCDKey2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCDKey2.KeyUp
        ' Key codes 65-90 are letters, 48-57 are top-row digits and 96-105 are keypad digits.
        ' Other keys, such as Backspace or Tab, never move focus.
        If (e.KeyValue >= 65 And e.KeyValue <= 90) Or (e.KeyValue >= 48 And e.KeyValue <= 57) Or (e.KeyValue >= 96 And e.KeyValue <= 105) Then
            If txtCDKey2.Text.Trim.Length = 5 Then
                txtCDKey3.Focus()
            End If
        End If
    End Sub
    Private Sub txtCDKey3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCDKey3.KeyUp
        If (e.KeyValue >= 65 And e.KeyValue <= 90) Or (e.KeyValue >= 48 And e.KeyValue <= 57) Or (e.KeyValue >= 96 And e.KeyValue <= 105) Then

            If txtCDKey3.Text.Trim.Length = 5 Then
                txtCDKey4.Focus()
            End If
        End If
    End Sub
    Private Sub txtCDKey4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCDKey4.KeyUp
        If (e.KeyValue >= 65 And e.KeyValue <= 90) Or (e.KeyValue >= 48 And e.KeyValue <= 57) Or (e.KeyValue >= 96 And e.KeyValue <= 105) Then

            If txtCDKey4.Text.Trim.Length = 5 Then
                txtCDKey5.Focus()
            End If
        End If
    End Sub
    Private Sub txtCDKey5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCDKey5.KeyUp
        If (e.KeyValue >= 65 And e.KeyValue <= 90) Or (e.KeyValue >= 48 And e.KeyValue <= 57) Or (e.KeyValue >= 96 And e.KeyValue <= 105) Then
            If txtCDKey5.Text.Trim.Length = 5 Then
                ' A full last box moves focus to the Next button, ready to submit.
                bttNext.Focus()
            End If
        End If
    End Sub
    Private Sub txtCDKey1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCDKey1.KeyUp
        ' Ctrl+V in the first box takes the clipboard text. If the clipboard has no text, the
        ' box's own text is used instead.
        If e.Control And e.KeyCode = Keys.V Then
            Dim clipBoardObj As IDataObject = Clipboard.GetDataObject
            strMsg = txtCDKey1.Text.Trim.ToString
            If clipBoardObj.GetDataPresent(DataFormats.Text) Then
                strMsg = clipBoardObj.GetData(DataFormats.Text).ToString()
            End If
            If strMsg <> "" Then
                ' A 25-character paste is a bare key cut into five blocks of five.
                If strMsg.Trim.Length = 25 Then
                    txtCDKey1.Text = strMsg.Substring(0, 5)
                    txtCDKey2.Text = strMsg.Substring(5, CInt(5))
                    txtCDKey3.Text = strMsg.Substring(10, CInt(5))
                    txtCDKey4.Text = strMsg.Substring(15, CInt(5))
                    txtCDKey5.Text = strMsg.Substring(20, CInt(5))
                    bttNext.Focus()
                ElseIf strMsg.Trim.Length = 29 Then
                    txtCDKey1.Text = strMsg.Substring(0, 5)
                    txtCDKey2.Text = strMsg.Substring(6, CInt(5))
                    txtCDKey3.Text = strMsg.Substring(12, CInt(5))
                    txtCDKey4.Text = strMsg.Substring(18, CInt(5))
                    txtCDKey5.Text = strMsg.Substring(24, CInt(5))
                    bttNext.Focus()
                ElseIf strMsg.Trim.Length > 5 Then
                    txtCDKey1.Text = strMsg.Substring(0, 5)
                    txtCDKey2.Focus()
                End If
            End If

        Else
            If (e.KeyValue >= 65 And e.KeyValue <= 90) Or (e.KeyValue >= 48 And e.KeyValue <= 57) Or (e.KeyValue >= 96 And e.KeyValue <= 105) Then
                If (txtCDKey1.Text.Trim.Length = 5) Then
                    txtCDKey2.Focus()
                ElseIf txtCDKey1.Text.Trim.Length > 5 Then
                    txtCDKey1.Text = txtCDKey1.Text.Substring(0, CInt(5))
                    txtCDKey2.Focus()
                End If
            End If
        End If

    End Sub
End Class
