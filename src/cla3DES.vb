''' <summary>
''' Triple DES in ECB mode over the text's UTF-8 bytes, keyed by the MD5 hash of the key, returned
''' as Base64.
''' </summary>
Public Class cla3DES
    Public Function DES3Encrypt(ByVal strString As String, ByVal strKey As String) As String
        Dim DES As New System.Security.Cryptography.TripleDESCryptoServiceProvider
        Dim hashMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        DES.Key = hashMD5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(strKey))
        DES.Mode = System.Security.Cryptography.CipherMode.ECB
        Dim Buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(strString)
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function
End Class
