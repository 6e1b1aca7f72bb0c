' Stand-in for the vendor's licence service client (DorlefenRegistration), which can't be had here.
' No licence server is reachable, so it always refuses: every key is invalid and no stored key is
' accepted.
Namespace DorlefenRegistration

    Public Enum keycode
        IS_INVALID = 0
        ALREADY_USED_LIC_TIMEPEIOD_OVER = 1
        COMMUNICATION_ERR = 2
        UserDisAllowedToRegister = 3
    End Enum

    Public Class ModCDKey
        Public Function verifyKey(ByVal key As String, ByVal product As String, ByVal productCode As String, ByVal version As Integer) As keycode
            Return keycode.IS_INVALID
        End Function
    End Class

    Public Class FileOperations
        Public Shared Function ReadFromSoltazoReg(ByVal path As String, ByVal key As String) As Boolean
            Return False
        End Function

        Public Shared Sub WritetoSoltazoReg(ByVal key As String, ByVal path As String)
            System.IO.File.WriteAllText(path, key)
        End Sub
    End Class

End Namespace
