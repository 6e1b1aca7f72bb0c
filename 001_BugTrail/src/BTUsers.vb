Imports System
Imports System.IO
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Text
Imports System.Security.Cryptography

Public Class BTUsers

    'Function to hash a string using the MD5 hash algorithm
    Public Shared Function encryptPwd(ByVal pwd As String) As String
        Dim ByteSourceText() As Byte = ConvertStringToByteArray(pwd)
        Dim Md5 As System.Security.Cryptography.HashAlgorithm = _
        System.Security.Cryptography.HashAlgorithm.Create("MD5")
        Dim ByteHash() As Byte = Md5.ComputeHash(ByteSourceText)
        Dim encryptedString As String = System.BitConverter.ToString(ByteHash)
        Return encryptedString
    End Function

    Private Shared Function ConvertStringToByteArray(ByVal s As String) As Byte()
        'convert a string to a unicode sequence of bytes
        Return New System.Text.UnicodeEncoding().GetBytes(s)
    End Function
End Class
