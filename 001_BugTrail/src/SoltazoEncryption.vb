Imports System.Security.Cryptography
Imports System.Text

Public Class SoltazoEncryption

    ''' <summary>
    ''' Encrypts with Triple DES in ECB mode, keyed by the 16-byte MD5 hash of a fixed ASCII string,
    ''' and returns the ciphertext as Base64; decryptPassword can reverse it only because it derives
    ''' the same key in the same way.
    ''' </summary>
    Public Shared Function encryptPassword(ByVal originalPassword As String) As String
        Dim strEncrypted As String
        Dim strKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Dim objTripleDes As TripleDESCryptoServiceProvider
        Dim objMd5 As New MD5CryptoServiceProvider
        ' MD5 gives 16 bytes, which is a valid two-key Triple DES key length.
        Dim keyHash As Byte() = objMd5.ComputeHash(Encoding.ASCII.GetBytes(strKey))
        objMd5 = Nothing
        objTripleDes = New TripleDESCryptoServiceProvider
        objTripleDes.Key = keyHash
        objTripleDes.Mode = CipherMode.ECB
        Dim buffer As Byte() = Encoding.UTF8.GetBytes(originalPassword)
        ' TransformFinalBlock applies the provider's default PKCS7 padding, so an empty password
        ' still produces one 8-byte block, which is 12 Base64 characters.
        strEncrypted = Convert.ToBase64String(objTripleDes.CreateEncryptor().TransformFinalBlock(buffer, 0, buffer.Length))
        objTripleDes = Nothing
        Return strEncrypted
    End Function

    ''' <summary>
    ''' Returns an empty string when decryption raises CryptographicException, such as on a wrong
    ''' key or bad padding. Malformed Base64 raises FormatException from Convert, which is not
    ''' caught here.
    ''' </summary>
    Public Shared Function decryptPassword(ByVal encryptedString As String) As String
        Dim strDecrypted As String = ""
        Dim strKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Dim objTripleDes As New TripleDESCryptoServiceProvider
        Dim objMd5 As New MD5CryptoServiceProvider
        Try
            Dim buffer As Byte()
            Dim keyHash As Byte() = objMd5.ComputeHash(Encoding.ASCII.GetBytes(strKey))
            objTripleDes.Key = keyHash
            objTripleDes.Mode = CipherMode.ECB
            buffer = Convert.FromBase64String(encryptedString)
            strDecrypted = Encoding.UTF8.GetString(objTripleDes.CreateDecryptor().TransformFinalBlock(buffer, 0, buffer.Length))
            objTripleDes = Nothing
        Catch ex As CryptographicException
        End Try
        Return strDecrypted
    End Function

End Class
