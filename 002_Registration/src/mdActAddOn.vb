''' <summary>
''' Holds shared registration state and the helpers for activation: turning a CD key and a product
''' code into an activation key, tying a key to this machine by hashing it with the computer name,
''' reading a serial from the registry, and saving a DataSet as XML. activeKeyGeneration runs its
''' input through revReplaceSix, sets one marker character aside, decodes the rest with revHex, XORs
''' part of the decoded text with a fixed string and rebuilds the result with replaceSix. The last
''' two routines move or delete a fixed set of values under HKLM\SOFTWARE\Microsoft\VBB, each step
''' in its own Try so one missing value does not stop the others. The Public and Friend fields are
''' module-level, so every caller in the project sees a single copy.
''' </summary>
Module mdActAddOn

    Public strOnlineOrNot As String
    Public frm2 As Form
    Public frm3 As Form
    Public frm4 As Form
    Public frm1 As frmCDKeyRegistration
    Public strRegistration As String = ""
    Public strACTCode As String
    Public strProductVersion As String = "123"
    Friend activationKeyFilePath As String
    Friend strPreNoDays As String
    ''' <summary>
    ''' Upper bound is 7, so the array holds eight entries, indices 0 through 7.
    ''' </summary>
    Friend arrRegValues(7) As String

    Public Sub myMessage(ByVal str As String)
        MsgBox(str, MsgBoxStyle.Information, "Bug Trail Registration")

    End Sub

    Friend bForwardBack As Boolean

    Public Sub WriteXmlToFile(ByVal thisDataSet As DataSet)
        ' A Nothing DataSet returns before the file is opened, so any existing file is left as it
        ' was.
        If thisDataSet Is Nothing Then
            Exit Sub
        End If
        Dim appPath As String
        ' The path is joined with no separator, so activationKeyFilePath must already end with a
        ' backslash and the ReadMails folder must exist, or the FileStream constructor throws.
        appPath = activationKeyFilePath & "ReadMails\AttachMailKey.xml"
        ' FileMode.Create truncates an existing file, so each call replaces the previous XML
        ' completely.
        Dim fs As New System.IO.FileStream(appPath, IO.FileMode.Create)
        ' Create an XmlTextWriter using a FileStream.
        Dim w As New Xml.XmlTextWriter(fs, System.Text.Encoding.Unicode)
        ' Write the Xml contained in the dataset to file.
        thisDataSet.WriteXml(w)
        ' Close the Xmltextwriter. 
        w.Close()
    End Sub

    Public Function activeKeyGeneration(ByVal CDKeyCode As String, ByVal ActCode As String) As String
        Dim sz, TwoActivationKey, activationKey As String
        Dim punchLineKey, s1 As String
        Dim i As Byte
        Dim s As String = "VD ACT @OBNODOR"

        ' The character at index 12 is set aside here and put back at index 12 of the result, so
        ' it passes through unchanged while the rest is decoded and re-encoded.
        activationKey = Trim(revReplaceSix(CDKeyCode))
        punchLineKey = Trim(activationKey.Substring(12, 1))
        activationKey = Trim(activationKey.Remove(12, 1))
        ' revHex reads the string as hex pairs and returns "-1" unless there are exactly thirteen
        ' of them.
        activationKey = Trim(revHex(activationKey))
        TwoActivationKey = Trim(Mid(activationKey, 1, 4))
        s1 = Trim(Mid(TwoActivationKey, 1, 2))
        Dim s1_2 As String = Trim(Mid(TwoActivationKey, 3, 2))
        ' Mid is 1-based, so this appends the characters at 0-based indices 9 and 10 to the first
        ' four.
        TwoActivationKey = Trim(TwoActivationKey & Trim(Mid(activationKey, 10, 2)))
        TwoActivationKey = TwoActivationKey
        TwoActivationKey = TwoActivationKey & Trim(ActCode)
        For i = 0 To Len(TwoActivationKey) - 1
            ' Each character is XORed with the character at the same position of s and written as
            ' two hex digits; a XOR result of 10 gives Hex "A", padded to "0A".
            sz = Hex(Int(Int(Asc(Mid(s, i + 1, 1)) Xor Asc(Mid(TwoActivationKey, i + 1, 1)))))
            activeKeyGeneration = activeKeyGeneration + IIf(Len(sz) = 1, "0" & sz, sz)
        Next
        activeKeyGeneration = Trim(activeKeyGeneration.Insert(12, punchLineKey))
        activeKeyGeneration = Trim(replaceSix(activeKeyGeneration))
    End Function

    Public Function revReplaceSix(ByVal str As String) As String
        Dim activationKey As String
        activationKey = Replace(str, "2", "1")
        activationKey = Replace(str, "4", "2")
        activationKey = Replace(str, "6", "3")
        activationKey = Replace(str, "8", "4")
        activationKey = Replace(str, "A", "5")
        activationKey = Replace(str, "C", "6")
        activationKey = Replace(str, "E", "7")
        activationKey = Replace(str, "G", "8")
        activationKey = Replace(str, "I", "9")
        activationKey = Replace(str, "K", "A")
        activationKey = Replace(str, "M", "B")
        activationKey = Replace(str, "O", "C")
        activationKey = Replace(str, "Q", "D")
        activationKey = Replace(str, "S", "E")
        activationKey = Replace(str, "U", "F")
        revReplaceSix = Trim(activationKey)
    End Function

    ''' <summary>
    ''' Converts each pair of hex digits to a number, XORs it with the matching character of s, and
    ''' collects the resulting characters in s1.
    ''' </summary>
    Private Function revHex(ByVal str As String) As String
        Dim i As Integer
        Dim chValue As String
        Dim output, s1, t1 As String
        Dim actKeyFirst, encryKey, temp As Long
        Dim s As String = "HELLODORLEFEN"
        s1 = "" : t1 = ""
        chValue = Trim(str)
        encryKey = 1
        While i <= Len(chValue) - 1
            output = chValue.Substring(i, 1)
            ' Only uppercase A to F are mapped to numbers; lowercase or other letters make CInt
            ' throw.
            output = Replace(output, "A", "10")
            output = Replace(output, "B", "11")
            output = Replace(output, "C", "12")
            output = Replace(output, "D", "13")
            output = Replace(output, "E", "14")
            output = Replace(output, "F", "15")
            ' A pair such as "4F" gives 4 * 16 = 64 here and 64 + 15 = 79 after the second digit
            ' is added.
            actKeyFirst = Int(CInt(output) * 16)
            ' An odd-length input makes this Substring run past the end and throw.
            output = chValue.Substring(i + 1, 1)
            output = Replace(output, "A", "10")
            output = Replace(output, "B", "11")
            output = Replace(output, "C", "12")
            output = Replace(output, "D", "13")
            output = Replace(output, "E", "14")
            output = Replace(output, "F", "15")
            actKeyFirst = actKeyFirst + CInt(output)
            If i <> 0 Then
                ' i advances by two, so i / 2 is the pair index; pair 0 takes the else branch,
                ' which reads the same first character.
                temp = Int(actKeyFirst Xor Asc(s.Substring((i / 2), 1)))
            Else
                temp = Int(actKeyFirst Xor Asc(s.Substring(0, 1)))
            End If
            s1 = s1 & Chr(temp)
            ' actKeyFirst Xor temp cancels back to the character of s, so t1 is always a prefix of
            ' s as long as the number of pairs read.
            t1 = t1 & Chr(actKeyFirst Xor temp)
            i = i + 2
        End While
        ' The comparison therefore succeeds only when the input had exactly thirteen pairs, i.e.
        ' 26 hex digits.
        If t1 = "HELLODORLEFEN" Then
            revHex = Trim(s1)
        Else
            revHex = "-1"
        End If
    End Function

    Private Function replaceSix(ByVal str As String) As String
        Dim activationKey As String
        activationKey = Replace(str, "1", "2")
        activationKey = Replace(str, "2", "4")
        activationKey = Replace(str, "3", "6")
        activationKey = Replace(str, "4", "8")
        activationKey = Replace(str, "5", "A")
        activationKey = Replace(str, "6", "C")
        activationKey = Replace(str, "7", "E")
        activationKey = Replace(str, "8", "G")
        activationKey = Replace(str, "9", "I")
        activationKey = Replace(str, "A", "K")
        activationKey = Replace(str, "B", "M")
        activationKey = Replace(str, "C", "O")
        activationKey = Replace(str, "D", "Q")
        activationKey = Replace(str, "E", "S")
        activationKey = Replace(str, "F", "U")
        Return (activationKey)
    End Function

    Friend Function Bit32ActivationKey(ByVal strActivationKey As String) As String
        ' Appending the computer name means the same key hashes to a different value on another
        ' machine.
        strActivationKey = Trim(strActivationKey) & Trim(SystemInformation.ComputerName)
        Dim bytSource As Byte() = ConvertStringToByteArray(strActivationKey)
        Dim bytHash As Byte()
        Dim md5 As System.Security.Cryptography.HashAlgorithm
        md5 = System.Security.Cryptography.CryptoConfig.CreateFromName("MD5")
        bytHash = md5.ComputeHash(bytSource)
        ' BitConverter.ToString writes each byte as two uppercase hex digits joined by hyphens, so
        ' the 16-byte MD5 hash becomes 47 characters.
        Dim var As String = BitConverter.ToString(bytHash)
        Return (Trim(var))
    End Function

    Public Function ConvertStringToByteArray(ByVal s As String) As Byte()
        ' Convert string to byteArray
        Return (New System.Text.UnicodeEncoding).GetBytes(s)
    End Function

    Public Function getActCode() As String
        ' OpenSubKey returns Nothing for a missing key, and the GetValue call then raises an
        ' exception that reaches the caller, since nothing here catches it.
        Dim subkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE").OpenSubKey("ACT")
        Dim s As String
        s = Trim(CStr(subkey.GetValue("SerialNumberWORKGROUP")))
        s = Trim(s.Replace("-", ""))
        ' Mid returns whatever is left when the serial has fewer than ten characters after the
        ' hyphens are removed.
        getActCode = Trim(Mid(s, 1, 10))
    End Function

    Public Sub clearRegBackup()
        Try
            Dim objRegkey As Microsoft.Win32.RegistryKey
            objRegkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\VBB", True)
            ' Each deletion has its own Try, so a value that is already gone does not prevent the
            ' others from being deleted.
            Try
                objRegkey.DeleteValue("AMSConfigParam1")
            Catch
            End Try
            Try
                objRegkey.DeleteValue("AMSConfigParam2")
            Catch
            End Try
            Try
                objRegkey.DeleteValue("AMSConfigParam3")
            Catch
            End Try
            Try
                objRegkey.DeleteValue("AMSConfigParam4")
            Catch
            End Try
            Try
                objRegkey.DeleteValue("newVBEEE")
            Catch
            End Try
            Try
                objRegkey.DeleteValue("new")
            Catch
            End Try
            Try
                objRegkey.DeleteValue("newVBBBB")
            Catch
            End Try
        Catch ex As Exception
        End Try

    End Sub

    Public Sub setRegSettingsBackAndClr()
        Dim subkey As Microsoft.Win32.RegistryKey
        Dim objRegkey As Microsoft.Win32.RegistryKey
        Dim AMSConfigParam1, AMSConfigParam2, AMSConfigParam3, AMSConfigParam4 As String
        Dim VBEEE, version, VBBBB As String
        Try
            subkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\VBB", True)
            ' A missing value makes GetValue return Nothing and ToString throw; the local then
            ' stays Nothing and the later move is skipped.
            Try
                AMSConfigParam1 = subkey.GetValue("AMSConfigParam1").ToString
            Catch
            End Try
            Try
                AMSConfigParam2 = subkey.GetValue("AMSConfigParam2").ToString
            Catch
            End Try
            Try
                AMSConfigParam3 = subkey.GetValue("AMSConfigParam3").ToString
            Catch
            End Try
            Try
                AMSConfigParam4 = subkey.GetValue("AMSConfigParam4").ToString
            Catch
            End Try

            Try
                VBEEE = subkey.GetValue("newVBEEE").ToString
            Catch
            End Try
            Try
                version = subkey.GetValue("new").ToString
            Catch
            End Try
            Try
                VBBBB = subkey.GetValue("newVBBBB").ToString
            Catch
            End Try
        Catch
        End Try

        Try
            objRegkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\ACTAttachMail\AttachMailSetup", True)
            If objRegkey Is "" Then
            Else
                Try
                    ' SetValue comes before DeleteValue, so when the write fails, including
                    ' SetValue rejecting a Nothing value, the source is kept rather than lost.
                    objRegkey.SetValue("AMSConfigParam1", AMSConfigParam1)
                    subkey.DeleteValue("AMSConfigParam1")
                Catch
                End Try

                Try
                    objRegkey.SetValue("AMSConfigParam2", AMSConfigParam2)
                    subkey.DeleteValue("AMSConfigParam2")
                Catch
                End Try

                Try
                    objRegkey.SetValue("AMSConfigParam3", AMSConfigParam3)
                    subkey.DeleteValue("AMSConfigParam3")
                Catch
                End Try

                Try
                    objRegkey.SetValue("AMSConfigParam4", AMSConfigParam4)
                    subkey.DeleteValue("AMSConfigParam4")
                Catch
                End Try

                Try
                    ' These three values are renamed inside the same key instead of being moved to
                    ' AttachMailSetup.
                    subkey.SetValue("VBEEE", VBEEE)
                    subkey.DeleteValue("newVBEEE")
                Catch
                End Try

                Try
                    ' An empty name writes the key's default value.
                    subkey.SetValue("", version)
                    subkey.DeleteValue("new")
                Catch
                End Try

                Try
                    subkey.SetValue("VBBBB", VBBBB)
                    subkey.DeleteValue("newVBBBB")
                Catch
                End Try
            End If
            objRegkey.Close()
        Catch
        End Try
        ' Guarded because the open above may have failed, leaving the key Nothing.
        If Not subkey Is Nothing Then subkey.Close()
        If Not objRegkey Is Nothing Then objRegkey.Close()
    End Sub

End Module
