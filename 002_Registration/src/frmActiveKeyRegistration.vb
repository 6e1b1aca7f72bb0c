''' <summary>
''' Completes product registration for the registration string held in strRegistration, in one of
''' two ways: online, by sending that string to a web service, or offline, by checking an activation
''' key file the user picks. Load splits the string on ";;;", lists the fields, keeps field 0 as the
''' CD key and uses strOnlineOrNot to choose which group box to show. A successful registration
''' stores the CD key under the product subkey of HKLM. The online path also works out a day count
''' from the key and spreads it over several registry values through getExpDtFrmBck, myEncrypt and
''' CDKEYEncryptBckp. The Back and Close buttons hand control back to the other wizard forms.
''' </summary>
Public Class frmActiveKeyRegistration

    ''' <summary>
    ''' Set only in Load, from field 0 of the registration string; checkForApplicationSide and both
    ''' register buttons read it, so Load must run before them.
    ''' </summary>
    Dim strCDKey As String

    Private Sub btPopUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fileBrowser As OpenFileDialog
        fileBrowser = New OpenFileDialog
        fileBrowser.ShowDialog()
        txtActivationKeyFilePath.Text = Trim(fileBrowser.FileName)
    End Sub

    ''' <summary>
    ''' The length is read on KeyDown, before the pressed key's character is added, so in a
    ''' four-character key box Tab is sent on the key pressed after the fourth character; other text
    ''' boxes move on only with Enter.
    ''' </summary>
    Private Sub frmActiveKeyRegistration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            If Mid(Me.ActiveControl.Name, 1, 9) = "txtCDKAey" Then
                If Len(Me.ActiveControl.Text) = 4 Then
                    SendKeys.Send("{Tab}")
                End If
            Else
                If e.KeyCode = Keys.Enter Then
                    SendKeys.Send("{tab}")
                End If
            End If
        End If
    End Sub
    Private Sub frmActiveKeyRegistration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strItems() As String
        Dim rkRegSub As Microsoft.Win32.RegistryKey
        Dim strProxyServer As String
        ' The split string needs at least 14 fields, or the indexing below throws out of Load;
        ' fields 6, 8 and 9 are not shown in the list.
        strItems = Split(strRegistration, ";;;")
        lstRegistiationDet.Items.Add("Attachmail 1.0")
        lstRegistiationDet.Items.Add("CD KEY : " & strItems(0))
        strCDKey = strItems(0)
        lstRegistiationDet.Items.Add("First Name : " & strItems(1))
        lstRegistiationDet.Items.Add("Last Name : " & strItems(10))
        lstRegistiationDet.Items.Add("Company : " & strItems(2))
        lstRegistiationDet.Items.Add("Address-1 : " & strItems(3))
        lstRegistiationDet.Items.Add("Address-2 : " & strItems(4))
        lstRegistiationDet.Items.Add("City : " & strItems(11))
        lstRegistiationDet.Items.Add("State : " & strItems(12))
        lstRegistiationDet.Items.Add("Zip : " & strItems(13))
        lstRegistiationDet.Items.Add("Phone : " & strItems(5))
        lstRegistiationDet.Items.Add("E-Mail : " & strItems(7))
        ' Only "O" selects the online group; any other value, Nothing included, selects the file
        ' group.
        If strOnlineOrNot = "O" Then
            Try
                ' If the key or the ProxyServer value is missing, the exception is swallowed and
                ' strProxyServer stays Nothing, which VB's string comparison treats as "", so the
                ' split below is skipped.
                rkRegSub = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Internet Settings", False)
                strProxyServer = rkRegSub.GetValue("ProxyServer").ToString
            Catch ex As Exception
            End Try
            Dim inPos As Integer
            If strProxyServer <> "" Then
                inPos = strProxyServer.IndexOf(":")
                txtIp.Text = strProxyServer.Substring(0, inPos)
                txtPort.Text = strProxyServer.Substring(inPos + 1, strProxyServer.Length - (inPos + 1))
            End If
            gbORegistration.Visible = True
            Me.gbFRegistration.SendToBack()
            Me.gbFRegistration.Visible = False
            bttORegister.Focus()
        Else
            Me.gbORegistration.Visible = False
            Me.gbORegistration.SendToBack()
            Me.gbFRegistration.Visible = True
            txtActivationKeyFilePath.Focus()
        End If

        ' The install folder read here becomes activationKeyFilePath, the prefix for
        ' Parameters.xml, the help file and the saved key file path; if the subkey is absent, the
        ' earlier value is kept.
        rkRegSub = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\ACTAttachMail\AttachMailSetup", False)
        If rkRegSub Is Nothing Then
            Exit Sub
        End If
        activationKeyFilePath = rkRegSub.GetValue("MailAttachPath").ToString

    End Sub
    ''' <summary>
    ''' bttExit is enabled by a successful online registration, which leads here to the thanks
    ''' dialog.
    ''' </summary>
    Private Sub bttExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bttExit.Click
        frm4 = New frmThanks
        frm4.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds the expected key from the CD key and getActCode through activeKeyGeneration and
    ''' Bit32ActivationKey, then loads the file as a DataSet and compares that key with the entry
    ''' for this CD key; any exception, such as an unreadable file or no matching row, returns
    ''' False.
    ''' </summary>
    Private Function checkForApplicationSide(ByVal strPath) As Boolean
        Dim ds As System.Data.DataSet
        Dim nd1 As System.Xml.XmlNodeList
        Dim actKey As String
        Dim key As String
        Dim name As String
        Dim generatedKey As String
        Dim readLines() As String
        Dim xmDT As System.Xml.XmlDataDocument
        Dim ex As Exception
        Try
            Dim strActCodeTR As String = getActCode()
            name = strCDKey
            generatedKey = activeKeyGeneration(name, getActCode())
            generatedKey = Bit32ActivationKey(generatedKey)
            ds = New System.Data.DataSet
            ds.ReadXml(strPath)
            xmDT = New System.Xml.XmlDataDocument(ds)
            nd1 = xmDT.DocumentElement.SelectNodes("descendant::Table[CD-KeyCode='" & Trim(name) & "']")
            ' Takes the second child of the first matching Table element by position, so the
            ' column order in the file decides which value is compared.
            actKey = Trim(nd1.Item(0).ChildNodes(1).InnerXml.ToString)
            If Trim(actKey) = Trim(generatedKey) Then
                checkForApplicationSide = True
            Else
                checkForApplicationSide = False
            End If
            ds.Dispose()
            xmDT = Nothing
            nd1 = Nothing
        Catch ex
            checkForApplicationSide = False
        End Try
    End Function
    Private Sub frmActiveKeyRegistration_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        frm2.Hide()
    End Sub
    ''' <summary>
    ''' Sends the registration string to the web service, optionally through a proxy, and judges the
    ''' reply by how many columns its first row has.
    ''' </summary>
    Private Sub bttORegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttORegister.Click

        Cursor = Cursors.WaitCursor
        Dim actCode1 As String
        Dim xmlSRCArray()

        Try
            actCode1 = activeKeyGeneration(strCDKey, strACTCode)
            Dim ds As DataSet
            Dim rkRegSub As Microsoft.Win32.RegistryKey
            Dim chkStr As String
            ' getURL throws if Parameters.xml cannot be loaded; the outer Catch then shows the
            ' connection failure text.
            Dim webUrl As String = getURL()
            Dim webSvc As New localhost.clsActiveKey            'Web Service

            webSvc.Url = webUrl
            Dim myProxy As System.Net.WebProxy = Nothing
            ' The proxy fields are checked in order IP, port, numeric port, and the first problem
            ' found cancels the attempt after the cursor is restored.
            If chkProxy.Checked Then
                Dim msg As String = ""
                If txtIp.Text = "" Then
                    msg = "Please enter the Prxoy Server's IP address."
                    txtIp.Focus()
                ElseIf txtPort.Text = "" Then
                    msg = "Please enter the Prxoy Server's Port number."
                    txtPort.Focus()
                ElseIf Not IsNumeric(txtPort.Text) Then
                    msg = "Please enter a Numeric value for the Proxy Server's Port Number."
                    txtPort.SelectAll()
                End If
                If msg <> "" Then
                    MessageBox.Show(msg, "Attachmail")
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                myProxy = New System.Net.WebProxy(txtIp.Text, Int32.Parse(txtPort.Text))
                ' Credentials are attached only when a user name is given; the password may be
                ' empty.
                If txtUserName.Text <> "" Then
                    myProxy.Credentials = New System.Net.NetworkCredential(txtUserName.Text, txtPwd.Text)
                End If
                webSvc.Proxy = myProxy
            End If
            ds = New System.Data.DataSet
            ds = webSvc.ActiveKeyFile(strRegistration)               'Calling Web Service
            ' The reply goes to WriteXmlToFile before it is judged, so that call also runs for
            ' rejections and failures.
            WriteXmlToFile(ds)
            chkStr = CurDir()
            rkRegSub = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\ACTAttachMail\AttachMailSetup\Product")
            If rkRegSub Is Nothing Then rkRegSub = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\ACTAttachMail\AttachMailSetup").CreateSubKey("Product")
            ' If the reply has no table or row, the exception is swallowed and xmlSRCArray stays
            ' Nothing; UBound then throws and the outer Catch shows the failure text.
            Try
                xmlSRCArray = ds.Tables(0).Rows(0).ItemArray
            Catch ex1 As Exception

            End Try
            lblOResult.Text = ""
            ' Two columns (UBound 1) mean success, one column (UBound 0) means the key was
            ' refused, and any other count is a general failure.
            If UBound(xmlSRCArray) = 1 Then
                rkRegSub.SetValue(strProductVersion, strCDKey)
                lblOResult.Text = "Successfully registered. The registration file is saved as " & activationKeyFilePath & "ReadMails\AttachMailKey.xml"
                lblOResult.Text &= vbCrLf & "Save this file for future use."
                bttOBack.Enabled = False : bttORegister.Enabled = False
                bttExit.Enabled = True
                ' getExpDtFrmBck compares against the hex backup of the previous key, so it must
                ' run before CDKEYEncryptBckp overwrites that backup with this key.
                getExpDtFrmBck(strCDKey)
                CDKEYEncryptBckp(strCDKey)
                clearRegBackup()
            ElseIf UBound(xmlSRCArray) = 0 Then
                lblOResult.Text = "The key you have supplied is either invalid or is already in use by another party. Please contact OBNODOR."
            Else
                If chkProxy.Checked Then
                    lblOResult.Text = "Failed to Register. Please ensure that the Proxy Server details are correct or you are connected to the Internet."
                Else
                    lblOResult.Text = "Failed to Register. Please check you are connected to Internet and try again."
                End If
            End If
            ds.Dispose()
            Cursor = Cursors.Default
        Catch ex As Exception
            If chkProxy.Checked Then
                lblOResult.Text = "Failed to Register. Please ensure that the Proxy Server details are correct or you are connected to the Internet."
            Else
                lblOResult.Text = "Failed to Register. Please check you are connected to Internet and try again."
            End If
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Decodes the hex backup of the last registered key, e.g. "4142" to "AB". For the same key it
    ''' only copies newVBEEE into VBEEE; for a new key it derives a day count and writes the
    ''' encrypted date, the plain count, VBEEE and VBBBB. Every failure is swallowed by the outer
    ''' Catch, so the caller gets no signal.
    ''' </summary>
    Private Sub getExpDtFrmBck(ByVal strNCDKey As String)
        Dim i As Integer
        Dim strVal As String
        Dim tCDKey As String
        Dim rkReg As Microsoft.Win32.RegistryKey
        Dim strExpChk As String
        Dim strTmpExp As String
        Dim returnExpDate As Integer
        Dim rkRegSub As Microsoft.Win32.RegistryKey
        Dim rkRegPath As Microsoft.Win32.RegistryKey
        Dim temp As Object
        Dim rcRegPathOld As Microsoft.Win32.RegistryKey
        Dim ex As Exception
        Dim ex1 As Exception
        Try
            rkReg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\VBB", False)
            tCDKey = rkReg.GetValue("")
            For i = 0 To tCDKey.Length - 1 Step 2
                strVal = Chr(Convert.ToInt16(tCDKey.Substring(i, 2), 16))
                strTmpExp = strTmpExp & strVal
            Next
            If strNCDKey <> strTmpExp Then
                temp = Trim(revReplaceSix(strNCDKey))
                temp = Trim(CStr(temp.Remove(12, 1)))
                temp = Trim(revHex(CStr(temp)))
                ' The last two hex digits times seven give the day count: "0A" gives 10 * 7 = 70,
                ' and the largest, "FF", gives 1785, which still fits the four digits of
                ' validNoOfDaysFormat.
                returnExpDate = Convert.ToInt16(CStr("0x" + temp.Substring(temp.Length - 2, 2)), 16) * 7
                rkRegPath = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\ACTAttachMail\AttachMailSetup", True)
                strExpChk = returnExpDate.ToString
                strTmpExp = myEncrypt(returnExpDate)
                rkRegPath.SetValue("AMSConfigParam3", strTmpExp)
                rkRegPath.SetValue("AMSConfigParam4", strExpChk)
                rcRegPathOld = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\VBB", True)
                ' The day count, zero-padded to four digits, goes in after the first two
                ' characters of the encrypted date, e.g. 70 becomes "0070".
                strTmpExp = strTmpExp.Insert(2, validNoOfDaysFormat(strExpChk))
                rcRegPathOld.SetValue("VBEEE", strTmpExp)
                ' A negative carried total is replaced by the VBEEE number, and otherwise VBEEE is
                ' added to it; if either parse fails, strPreNoDays is written unchanged, and it is
                ' cleared afterwards.
                Try
                    If Int32.Parse(strPreNoDays) < 0 Then
                        strPreNoDays = Integer.Parse(rcRegPathOld.GetValue("VBEEE").ToString)
                    Else
                        strPreNoDays = Integer.Parse(strPreNoDays) + Integer.Parse(rcRegPathOld.GetValue("VBEEE").ToString)
                    End If
                Catch
                End Try
                rcRegPathOld.SetValue("VBBBB", strPreNoDays)
                strPreNoDays = ""
                rcRegPathOld.Close()
                rkRegPath.Close()
            Else
                rcRegPathOld = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\VBB", True)
                Try
                    rcRegPathOld.SetValue("VBEEE", rcRegPathOld.GetValue("newVBEEE").ToString)
                Catch ex
                End Try
            End If
        Catch ex1
        End Try
    End Sub
    ''' <summary>
    ''' Left-pads to four digits, e.g. "70" to "0070"; strings longer than four match no case and
    ''' return Nothing.
    ''' </summary>
    Private Function validNoOfDaysFormat(ByVal strNoDays As String) As String
        Select Case strNoDays.Length
            Case 0 : Return "0000"
            Case 1 : Return "000" & strNoDays
            Case 2 : Return "00" & strNoDays
            Case 3 : Return "0" & strNoDays
            Case 4 : Return strNoDays
        End Select
    End Function
    ''' <summary>
    ''' Reads the input as hex digit pairs and XORs each byte with the key-string character at that
    ''' pair's position, e.g. pair "4F" gives 4 * 16 + 15 = 79. Because currSym Xor currLongsym
    ''' gives back the key character, strCheck is always the key's prefix, so only an input of
    ''' exactly 13 pairs passes the check. Fewer pairs return "-1", more run past the key and throw,
    ''' and lowercase hex digits make Int32.Parse throw.
    ''' </summary>
    Private Function revHex(ByVal str As String) As String
        Dim accum As Long
        Dim currSym As Long
        Dim currLongsym As Long
        Dim key As String
        Dim strResult As String
        Dim strCheck As String
        Dim i As Integer
        Dim sym As String
        Dim strChar As String
        key = "HELLODORLEFEN"
        strResult = str
        accum = 1
        For i = 0 To Len(strResult) - 1 Step 2
            sym = (strResult.Substring(i, 1))
            sym = Replace(sym, "A", "10") : sym = Replace(sym, "B", "11")
            sym = Replace(sym, "C", "12") : sym = Replace(sym, "D", "13")
            sym = Replace(sym, "E", "14") : sym = Replace(sym, "F", "15")
            currSym = Int32.Parse(sym) * 16
            sym = (strResult.Substring(i + 1, 1))
            sym = Replace(sym, "A", "10") : sym = Replace(sym, "B", "11")
            sym = Replace(sym, "C", "12") : sym = Replace(sym, "D", "13")
            sym = Replace(sym, "E", "14") : sym = Replace(sym, "F", "15")
            currSym += Int32.Parse(sym)
            If i <> 0 Then
                currLongsym = (currSym Xor Asc(key.Substring(i / 2, 1)))
            Else
                currLongsym = (currSym Xor Asc(key.Substring(0, 1)))
            End If
            strChar &= Chr(currLongsym)
            strCheck &= Chr((currSym Xor currLongsym))
        Next
        If Trim(strCheck) = "HELLODORLEFEN" Then
            revHex = Trim(strChar)
        Else
            revHex = "-1"
        End If
    End Function
    ''' <summary>
    ''' Writes each character as two uppercase hex digits, e.g. "A1" becomes "4131", to the default
    ''' value that getExpDtFrmBck decodes; errors are swallowed.
    ''' </summary>
    Private Sub CDKEYEncryptBckp(ByVal strCDKey As String)
        Dim i As Integer
        Dim rkRegPath As Object
        Dim strVal As String
        Dim tmpCDKey As String
        Dim ch As Char
        Dim ex As Exception
        Try
            For i = 0 To strCDKey.Length - 1
                ch = strCDKey.Substring(i, 1)
                strVal = Hex(Integer.Parse(Asc(ch))).ToString
                tmpCDKey &= IIf(strVal.Length = 1, "0" & strVal, strVal)
            Next
            rkRegPath = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\VBB", True)
            rkRegPath.SetValue("", tmpCDKey)
        Catch ex
        End Try
    End Sub
    ''' <summary>
    ''' Encodes today plus intDays as the month XOR 20, then the year XOR 1000, with the day XOR 10
    ''' inserted at index 4. For example, day 5 gives 15 and month 3 gives 23, padded to two digits
    ''' each. For current years the year part has four digits, so the day lands between its second
    ''' and third digits.
    ''' </summary>
    Private Function myEncrypt(ByVal intDays As Integer) As String
        Dim strExpSetizStr As String
        Dim tempStr As String
        Dim strCD As Date
        Dim tempCodeType As Integer
        strCD = Date.Now.AddDays(intDays)
        tempCodeType = strCD.Day Xor 10
        tempStr = tempCodeType.ToString
        If tempStr.Length < 2 Then
            tempStr = "0" & tempStr
        End If
        tempCodeType = strCD.Month Xor 20
        strExpSetizStr = tempCodeType.ToString
        If strExpSetizStr.Length < 2 Then
            strExpSetizStr = "0" & strExpSetizStr
        End If
        tempCodeType = strCD.Year Xor 1000
        strExpSetizStr = strExpSetizStr & tempCodeType.ToString
        strExpSetizStr = strExpSetizStr.Insert(4, tempStr)
        Return strExpSetizStr
    End Function
    ''' <summary>
    ''' Uses all of the document's text as the URL, so Parameters.xml must hold nothing but the
    ''' address text; load errors go to the caller.
    ''' </summary>
    Private Function getURL() As String
        Dim strXmlDoc As New System.Xml.XmlDocument
        strXmlDoc.Load(activationKeyFilePath & "ReadMails\Parameters.xml")
        getURL = strXmlDoc.InnerText.ToString
    End Function

    ''' <summary>
    ''' Only an empty path is rejected here; a missing or wrong file reaches checkForApplicationSide
    ''' and gives the invalid-file message. Unlike the online path, this path does not store a day
    ''' count or a key backup.
    ''' </summary>
    Private Sub bttFRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttFRegister.Click
        If txtActivationKeyFilePath.Text = "" Then
            myMessage("Please enter valid Activationkey file and path")
            txtActivationKeyFilePath.Focus()
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim actCode1 As String
        Dim rkRegSub As Microsoft.Win32.RegistryKey
        Dim filePath As String
        actCode1 = activeKeyGeneration(strCDKey, strACTCode)
        filePath = Trim(Me.txtActivationKeyFilePath.Text)
        lblFResult.Text = ""
        If checkForApplicationSide(filePath) Then
            rkRegSub = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\ACTAttachMail\AttachMailSetup\Product")
            If rkRegSub Is Nothing Then rkRegSub = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\ACTAttachMail\AttachMailSetup").CreateSubKey("Product")
            rkRegSub.SetValue(strProductVersion, strCDKey)
            lblFResult.Text = "Successfully registered."
            bttFBack.Enabled = False : bttFRegister.Enabled = False
            clearRegBackup()
        Else
            lblFResult.Text = "The activation key file you have supplied is an invalid file. Give the proper file and try again."
        End If
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Sets bForwardBack and reopens the user information form modally; the code below runs only
    ''' after that dialog returns.
    ''' </summary>
    Private Sub bttOBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttOBack.Click
        bForwardBack = True
        frm2 = New frmUsersInformation
        frm2.ShowDialog()
        ' The flow has ended in the form opened here; this form, hidden by it, is not left for Mono's finalizer.
        Me.Dispose()
    End Sub
    Private Sub bttFBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttFBack.Click
        bForwardBack = True
        frm2 = New frmUsersInformation
        frm2.ShowDialog()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' A cancelled dialog leaves FileName empty, which clears the path box, so bttFRegister then
    ''' asks for a file.
    ''' </summary>
    Private Sub btPopUp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPopUp.Click
        Dim fileBrowser As OpenFileDialog
        fileBrowser = New OpenFileDialog
        fileBrowser.ShowDialog()
        txtActivationKeyFilePath.Text = Trim(fileBrowser.FileName)
    End Sub
    ''' <summary>
    ''' The proxy fields are enabled only while the box is checked, matching bttORegister, which
    ''' reads them only in that case.
    ''' </summary>
    Private Sub chkProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProxy.CheckedChanged
        If chkProxy.Checked Then
            lblIp.Enabled = True : lblPort.Enabled = True : lblUserName.Enabled = True : lblPwd.Enabled = True
            txtIp.Enabled = True : txtPort.Enabled = True : txtUserName.Enabled = True : txtPwd.Enabled = True
        Else
            lblIp.Enabled = False : lblPort.Enabled = False : lblUserName.Enabled = False : lblPwd.Enabled = False
            txtIp.Enabled = False : txtPort.Enabled = False : txtUserName.Enabled = False : txtPwd.Enabled = False
        End If
    End Sub
    Private Sub bttClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttClose.Click
        ' Each successful registration disables its own Back button, so setRegSettingsBackAndClr
        ' runs only when neither path has registered.
        If (bttOBack.Enabled.ToString = "True" And bttFBack.Enabled.ToString = "True") Then
            setRegSettingsBackAndClr()
        End If
        If Not frm1 Is Nothing Then frm1.Dispose()
        ' Hidden, not disposed: on Mono the ShowDialog of frm2, still running under this form, never returns
        ' once its form is disposed (and Close is ignored while this form disables it).
        frm2.Hide()
        frm3.Close() : frm3.Dispose()
    End Sub
    ''' <summary>
    ''' Opens the help file in the install folder at the keyword index entry named below.
    ''' </summary>
    Private Sub bttHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttHelp.Click
        Dim strHlp As String
        strHlp = activationKeyFilePath & "AttachmailHelp.chm"
        Help.ShowHelp(Me, strHlp, HelpNavigator.KeywordIndex, "Installation Procedure")
    End Sub
End Class
