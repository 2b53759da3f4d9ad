Imports System.Security.Cryptography

''' <summary>
''' Encrypts and decrypts strings with Triple DES, carrying text as UTF-16 bytes and ciphertext as
''' Base64. Both directions build their cipher through CreateDES from the same key string, so a
''' value only decrypts with the key that encrypted it; IsBase64String lets callers check input
''' before decrypting.
''' </summary>
Public Class LanviZa

    Private Shared Function CreateDES(ByVal key As String) As TripleDES
        Dim ret As New TripleDESCryptoServiceProvider
        ' Short keys get a fixed suffix and long ones are cut, so the ASCII key is always 24
        ' bytes, the three-key Triple DES size.
        If key.Length < 24 Then key &= "KEY_PADDING_PLACEHOLDER_0000000000"
        If key.Length > 24 Then key = key.Substring(0, 24)
        ret.Key = System.Text.ASCIIEncoding.ASCII.GetBytes(key)
        ' The IV is the key's first 8 characters, so each key string always yields the same IV.
        ret.IV = System.Text.ASCIIEncoding.ASCII.GetBytes(key.Substring(0, 8))
        Return ret
    End Function

    Public Shared Function EncryptStringToBase64String(ByVal value As String, ByVal key As String) As String
        Dim Des As ICryptoTransform = CreateDES(key).CreateEncryptor()
        Dim inputbuffer As Byte() = System.Text.UnicodeEncoding.Unicode.GetBytes(value)
        Dim outputBuffer As Byte()
        outputBuffer = Des.TransformFinalBlock(inputbuffer, 0, inputbuffer.Length)
        Return Convert.ToBase64String(outputBuffer)
    End Function

    Public Shared Function IsBase64String(ByVal value As String) As Boolean
        Dim ret As Boolean = False
        Try
            ' This only checks that the text decodes as Base64, not that it decrypts; an empty
            ' string passes.
            Convert.FromBase64String(value)
            ret = True
        Catch
        End Try
        Return ret
    End Function


    Public Shared Function DecryptStringFromBase64String(ByVal value As String, ByVal key As String) As String
        Dim Des As ICryptoTransform = CreateDES(key).CreateDecryptor()
        Dim inputbuffer As Byte() = Convert.FromBase64String(value)
        Dim OutBuffer As Byte()
        ' A wrong key or altered ciphertext usually fails the padding check here and throws a
        ' CryptographicException.
        OutBuffer = Des.TransformFinalBlock(inputbuffer, 0, inputbuffer.Length)
        Return System.Text.UnicodeEncoding.Unicode.GetString(OutBuffer)
    End Function
End Class
