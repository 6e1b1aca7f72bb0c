''' <summary>
''' Checks and builds registration keys over a 36-symbol alphabet, A to Z then 0 to 9, each symbol
''' standing for a value from 0 to 35. TestKey takes a 25-character key whose middle character is a
''' key number, picks one of the module's fixed key strings with GetKeyValue, and runs the other 24
''' characters through DecryptKey. DecryptKey shifts each character back with ApplyShift, combines
''' it with the matching key-string character through GetOldChar, then restores the character order
''' with DeRandomizeString. GetCompleteKey and GetKeyNo give random padding and key numbers for
''' building keys, using VB's shared Rnd generator, which each of them reseeds. The key strings are
''' module-level state shared by every call.
''' </summary>
Module modMain
    Const VALID_CHARS As String = "ABCDEFGHIJKLMNOPQRTUVWXYZ0123456789"
    Const RANDOM_LOWER As Long = 0
    Const RANDOM_UPPER As Long = 31
    Const KEY_RANDOM_LOWER As Long = 0
    Const KEY_RANDOM_UPPER As Long = 9

    Public p_Message As String = "Bug Trail License Server Message"

    Private strKey9 As String = "ACB2C3D4E5F6G7H8I9J0KLLE"
    Private strKey8 As String = "EFC3D4E5F6G7H8I9J0KKL2AC"
    Private strKey7 As String = "KYD4E5F6G7H8I9J0KTL2A1BK"
    Private strKey6 As String = "HGE5F6G7H8I9J0KSLAA1B2CM"
    Private strKey5 As String = "RUG7H8I9J0KCL2C1B2C3D4EQ"
    Private strKey4 As String = "QOH8I9J0KBLUA1B2C3D4E5FH"
    Private strKey3 As String = "XPI9J0KWLTA1B2C3D4E5F6GR"
    Private strKey2 As String = "VTJ0KXLIA1B2C3D4E5F6G7HW"
    Private strKey1 As String = "DXKZL2L1B2C3D4E5F6G7H8ID"
    Private strKey0 As String = "FLF6G7H8I9J0KRL2Z1B2C3DL"

    Public Function isAlphaNumericOnly(ByVal strInput As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(strInput, "^[A-Z0-9]*$")
    End Function

    Public Function isNumericOnly(ByVal strInput As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(strInput, "^[0-9]*$")
    End Function

    ''' <summary>
    ''' Returns True only when the last decoded character is a digit equal to the key number taken
    ''' from position 12 of the input. Any length error, unknown character or exception ends in
    ''' False.
    ''' </summary>
    Public Function TestKey(ByVal strInput As String) As Boolean
        Dim intKeyNo As Integer
        Dim intActualKeyNo As Integer
        Dim strRandomizedKey As String
        Dim strDeRanStr As String

        ' Dashes and spaces are only grouping, so they are removed before the length check; for
        ' example "ABCDE-..." counts as "ABCDE...".
        strInput = strInput.Replace("-", "")
        strInput = strInput.Replace(" ", "")

        If strInput.Length <> 25 Then
            Return False
        End If

        If Not (IsNumeric(strInput.Substring(12, 1))) Then
            Return False
        Else
            ' Digit 0 has no table of its own: GetKeyValue sends it to the same string as 9,
            ' though the decode shift still uses 0.
            intKeyNo = Integer.Parse(strInput.Substring(12, 1))
        End If

        ' Removing the key-number character leaves exactly 24 characters, the length DecryptKey
        ' and DeRandomizeString need.
        strRandomizedKey = strInput.Substring(0, 12).Trim & strInput.Substring(13).Trim

        ' DeRandomizeString can throw when the decode loop fails on its first character and leaves
        ' the result Nothing; the catch leaves strDeRanStr Nothing, which the next check turns
        ' into False.
        Try
            strDeRanStr = DecryptKey(strRandomizedKey, GetKeyValue(intKeyNo), intKeyNo)
        Catch ex As System.Exception
            Debug.WriteLine(ex.Message)
        End Try

        If strDeRanStr Is Nothing OrElse strDeRanStr.Length < 24 Then
            Return False
        End If

        If Not (IsNumeric(strDeRanStr.Substring(23, 1))) Then
            Return False
        Else
            Try
                intActualKeyNo = Integer.Parse(strDeRanStr.Substring(23, 1))
            Catch
                Return False
            End Try
        End If

        strDeRanStr = strDeRanStr.Substring(6)

        If intActualKeyNo <> intKeyNo Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Each input character is first shifted left by intKey, then subtracted from the key character
    ''' mod 36. For example, with intKey 3, "E" (4) becomes "B" (1); against key character "A" (0),
    ''' 0 - 1 wraps to 35, giving "9".
    ''' </summary>
    Public Function DecryptKey(ByVal strInputKey As String, ByVal strKey As String, _
        ByVal intKey As Integer) As String

        Dim intCnt As Integer
        Dim strShift As String
        Dim strNewChar As String

        Try

            ' Reads exactly 24 positions. A shorter input makes Mid return "", GetCharValue
            ' returns Nothing, and Integer.Parse throws; the catch then keeps only the characters
            ' decoded so far.
            For intCnt = 0 To 23
                strShift = modMain.ApplyShift(intKey, "L", Mid(strInputKey.ToUpper, _
                    intCnt + 1, 1))

                strNewChar = modMain.GetOldChar(strShift, Mid(strKey.ToUpper, _
                intCnt + 1, 1))

                DecryptKey += strNewChar

                strShift = ""
                strNewChar = ""
            Next
        Catch ex As System.Exception
            Debug.WriteLine(ex.Message, p_Message)
        End Try

        ' A partial result is not 24 long, so DeRandomizeString gives "" and TestKey rejects it.
        DecryptKey = DeRandomizeString(DecryptKey)
    End Function

    ''' <summary>
    ''' Puts the 24 characters back in order: positions 0-1, 8-9, 14-15, 2-7, 10-13, then 16-23. For
    ''' example, the output's third and fourth characters come from input positions 8 and 9. Lengths
    ''' total 2+2+2+6+4+8 = 24; any other length gives "".
    ''' </summary>
    Private Function DeRandomizeString(ByVal strI As String) As String
        Dim strR As String

        If strI.Length = 24 Then
            strR = strI.Substring(0, 2)
            strR += strI.Substring(8, 2)
            strR += strI.Substring(14, 2)
            strR += strI.Substring(2, 6)
            strR += strI.Substring(10, 4)
            strR += strI.Substring(16)
        Else
            Debug.WriteLine("Invalid key", p_Message)
            Return ""
        End If

        Return strR
    End Function

    ''' <summary>
    ''' Pads sAppChars on the left to 24 characters with random symbols. When sAppChars already has
    ''' 24 or more characters, intPad is zero or negative, the loop does not run, and the input
    ''' comes back unchanged.
    ''' </summary>
    Public Function GetCompleteKey(ByVal sAppChars As String) As String
        Dim vRndNumber As Long
        Dim iCount As Long
        Dim sRtn As String = ""
        Dim intPad As Integer

        Randomize()
        intPad = 24 - (Len(sAppChars))

        For iCount = 1 To intPad
            ' Rnd is in [0, 1), so this yields 0 to 31, which picks one of the first 32 characters
            ' of VALID_CHARS.
            vRndNumber = Int((RANDOM_UPPER - RANDOM_LOWER + 1) * Rnd() + RANDOM_LOWER)
            sRtn = sRtn + Mid(VALID_CHARS.ToUpper(), CInt(vRndNumber) + 1, 1)
        Next
        sRtn = sRtn + sAppChars
        Return sRtn
    End Function

    ''' <summary>
    ''' Int(10 * Rnd()) is 0 to 9, and adding 1 gives a key number from 1 to 10, matching the cases
    ''' in GetKeyValue.
    ''' </summary>
    Public Function GetKeyNo() As Integer
        Dim vRndNumber As Integer

        Randomize()

        vRndNumber = Int((KEY_RANDOM_UPPER - KEY_RANDOM_LOWER + 1) * Rnd() + KEY_RANDOM_LOWER)
        vRndNumber += 1

        Return vRndNumber
    End Function

    Public Function GetKeyValue(ByVal sKeyNo As Integer) As String

        ' Any number outside 1 to 10, including 0, falls to the same string as 9.
        Select Case sKeyNo
            Case 1
                Return strKey1
            Case 2
                Return strKey2
            Case 3
                Return strKey3
            Case 4
                Return strKey4
            Case 5
                Return strKey5
            Case 6
                Return strKey6
            Case 7
                Return strKey7
            Case 8
                Return strKey8
            Case 9
                Return strKey9
            Case 10
                Return strKey0
            Case Else
                Return strKey9
        End Select

    End Function

    ''' <summary>
    ''' Left-pads to eight characters, so "123" becomes "00000123". Longer input makes the loop
    ''' count negative, so it is returned unchanged.
    ''' </summary>
    Public Function PadWithZeros(ByVal strInput As String) As String
        Dim intCnt As Integer
        Dim intPad As Integer

        intPad = 8 - Len(strInput)

        If intPad = 0 Then
            Return strInput
        End If

        For intCnt = 1 To intPad
            strInput = "0" + strInput
        Next

        Return strInput
    End Function

    ''' <summary>
    ''' Takes the decimal string of a value 0 to 35 and returns its symbol. Any other input matches
    ''' no case and returns Nothing.
    ''' </summary>
    Public Function GetNewChar(ByVal sChar As String) As String
        Select Case sChar
            Case "0" : Return "A"
            Case "1" : Return "B"
            Case "2" : Return "C"
            Case "3" : Return "D"
            Case "4" : Return "E"
            Case "5" : Return "F"
            Case "6" : Return "G"
            Case "7" : Return "H"
            Case "8" : Return "I"
            Case "9" : Return "J"
            Case "10" : Return "K"
            Case "11" : Return "L"
            Case "12" : Return "M"
            Case "13" : Return "N"
            Case "14" : Return "O"
            Case "15" : Return "P"
            Case "16" : Return "Q"
            Case "17" : Return "R"
            Case "18" : Return "S"
            Case "19" : Return "T"
            Case "20" : Return "U"
            Case "21" : Return "V"
            Case "22" : Return "W"
            Case "23" : Return "X"
            Case "24" : Return "Y"
            Case "25" : Return "Z"
            Case "26" : Return "0"
            Case "27" : Return "1"
            Case "28" : Return "2"
            Case "29" : Return "3"
            Case "30" : Return "4"
            Case "31" : Return "5"
            Case "32" : Return "6"
            Case "33" : Return "7"
            Case "34" : Return "8"
            Case "35" : Return "9"
        End Select
    End Function

    ''' <summary>
    ''' Inverse of GetNewChar. Lowercase letters and other characters return Nothing, which makes
    ''' the callers' Integer.Parse throw.
    ''' </summary>
    Public Function GetCharValue(ByVal sChar As String) As String
        Select Case sChar
            Case "A" : Return "0"
            Case "B" : Return "1"
            Case "C" : Return "2"
            Case "D" : Return "3"
            Case "E" : Return "4"
            Case "F" : Return "5"
            Case "G" : Return "6"
            Case "H" : Return "7"
            Case "I" : Return "8"
            Case "J" : Return "9"
            Case "K" : Return "10"
            Case "L" : Return "11"
            Case "M" : Return "12"
            Case "N" : Return "13"
            Case "O" : Return "14"
            Case "P" : Return "15"
            Case "Q" : Return "16"
            Case "R" : Return "17"
            Case "S" : Return "18"
            Case "T" : Return "19"
            Case "U" : Return "20"
            Case "V" : Return "21"
            Case "W" : Return "22"
            Case "X" : Return "23"
            Case "Y" : Return "24"
            Case "Z" : Return "25"
            Case "0" : Return "26"
            Case "1" : Return "27"
            Case "2" : Return "28"
            Case "3" : Return "29"
            Case "4" : Return "30"
            Case "5" : Return "31"
            Case "6" : Return "32"
            Case "7" : Return "33"
            Case "8" : Return "34"
            Case "9" : Return "35"
        End Select
    End Function

    Public Function GetDiffChar(ByVal sInputChar As String, ByVal sKeyChar As String) As String
        Dim intInput As Integer
        Dim intKey As Integer
        Dim intNewChar As Integer
        Dim intCnt As Integer
        Dim sCnvChar As String
        Dim sRtn As String = ""

        intInput = Integer.Parse(GetCharValue(sInputChar.ToUpper))
        intKey = Integer.Parse(GetCharValue(sKeyChar.ToUpper))
        ' Both values are 0 to 35, so the difference is -35 to 35 and only the negative branch can
        ' fire. Since key - (key - x) = x, applying this twice with the same key character gives
        ' back the original.
        intNewChar = intKey - intInput

        If intNewChar > 35 Then
            intNewChar = intNewChar - 36
        ElseIf intNewChar < 0 Then
            intNewChar = intNewChar + 36
        End If

        sRtn += GetNewChar(intNewChar.ToString)
        Return sRtn
    End Function

    ''' <summary>
    ''' Same arithmetic as GetDiffChar, so it undoes that step: GetOldChar(GetDiffChar(c, k), k)
    ''' returns c.
    ''' </summary>
    Public Function GetOldChar(ByVal sInputChar As String, ByVal sKeyChar As String) As String
        Dim intInput As Integer
        Dim intKey As Integer
        Dim intNewChar As Integer
        Dim intCnt As Integer
        Dim sCnvChar As String
        Dim sRtn As String

        intInput = Integer.Parse(GetCharValue(sInputChar.ToUpper))
        intKey = Integer.Parse(GetCharValue(sKeyChar.ToUpper))
        intNewChar = intKey - intInput

        If intNewChar > 35 Then
            intNewChar = intNewChar - 36
        ElseIf intNewChar < 0 Then
            intNewChar = intNewChar + 36
        End If

        sRtn += GetNewChar(intNewChar.ToString)
        Return sRtn
    End Function

    ''' <summary>
    ''' "L" subtracts the shift and "R" adds it; any other direction leaves the value as it is. The
    ''' single wrap below stays in range only when the shift is no larger than 36.
    ''' </summary>
    Public Function ApplyShift(ByVal iShift As Integer, ByVal SDir As String, _
        ByVal sInputChar As String) As String

        Dim iAsciValue As Integer
        Dim iCount As Integer
        Dim strRtn As String

        ' No ToUpper here: DecryptKey passes an already uppercased character.
        iAsciValue = Integer.Parse(GetCharValue(sInputChar))

        If SDir = "L" Then
            iAsciValue = iAsciValue - iShift
        ElseIf SDir = "R" Then
            iAsciValue = iAsciValue + iShift
        End If

        If iAsciValue > 35 Then
            iAsciValue = iAsciValue - 36
        ElseIf iAsciValue < 0 Then
            iAsciValue = iAsciValue + 36
        End If

        Return (GetNewChar(iAsciValue.ToString))
    End Function
End Module
