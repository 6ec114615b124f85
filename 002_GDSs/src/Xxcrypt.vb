Public Class Xxcrypt
    'Decrypt one line of a grouped file: Base64 text, TripleDES (ECB, PKCS7) keyed with the MD5 of the password
    Public Shared Function Decrypting(ByVal Text As String, ByVal Password As String)
        Dim des As New System.Security.Cryptography.TripleDESCryptoServiceProvider
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        des.Key = md5.ComputeHash(System.Text.Encoding.Unicode.GetBytes(Password))
        des.Mode = System.Security.Cryptography.CipherMode.ECB
        des.Padding = System.Security.Cryptography.PaddingMode.PKCS7
        ' A wrong password or damaged text throws here, and the caller logs it.
        Dim b() As Byte = Convert.FromBase64String(Text)
        Return System.Text.Encoding.Unicode.GetString(des.CreateDecryptor().TransformFinalBlock(b, 0, b.Length))
    End Function
End Class
