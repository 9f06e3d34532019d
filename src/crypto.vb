''' <summary>
''' Encrypts and decrypts strings with TripleDES in ECB mode, keyed by the 16-byte MD5 hash of a key
''' string, which TripleDES accepts as a two-key key. Encrypt turns UTF-8 text into Base64
''' ciphertext, and Decrypt reverses it given the same key string.
''' </summary>
Public Class Crypto

    Public Shared Function MD5Hash(ByVal value As String) As Byte()
        ' ASCII encoding turns each non-ASCII key character into "?", so keys differing only in
        ' such characters hash alike.
        Return New System.Security.Cryptography.MD5CryptoServiceProvider().ComputeHash(System.Text.Encoding.ASCII.GetBytes(value))
    End Function

    Public Shared Function Encrypt(ByVal stringToEncrypt As String, ByVal key As String) As String
        ' Encrypt a string using a given key
        Dim DES As New System.Security.Cryptography.TripleDESCryptoServiceProvider
        DES.Key = MD5Hash(key)
        DES.Mode = Security.Cryptography.CipherMode.ECB
        Dim Buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(stringToEncrypt)
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function


    Public Shared Function Decrypt(ByVal encryptedString As String, ByVal key As String) As String
        ' Decrypt a string using a given key
        Try
            Dim DES As New System.Security.Cryptography.TripleDESCryptoServiceProvider
            DES.Key = MD5Hash(key)
            DES.Mode = Security.Cryptography.CipherMode.ECB
            Dim Buffer As Byte() = Convert.FromBase64String(encryptedString)
            Return System.Text.Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
        Catch ex As Exception
            ' Bad Base64, a wrong key or bad padding all end here as an empty string, whereas
            ' Encrypt lets its exceptions propagate.
            Return ""
        End Try
    End Function

End Class
