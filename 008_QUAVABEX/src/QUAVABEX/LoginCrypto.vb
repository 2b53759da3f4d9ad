Imports System.Text
Imports System.Security.Cryptography

Namespace QUAVABEX
Public Class LoginCrypto
    ''' <summary>
    ''' Builds a TripleDES instance from the key string. The key is the first 24 characters as ASCII
    ''' bytes, which is 24 bytes or 192 bits. The IV is the first 8 of those characters. A key
    ''' shorter than 24 characters throws ArgumentException before any bytes are set.
    ''' </summary>
    Private Shared Function CreateDES(ByVal key As String) As TripleDES
        Dim des As TripleDES = New TripleDESCryptoServiceProvider

        'This is just a simple example. Normally the key should be stored securely

        If key.Length < 24 Then
            Throw New ArgumentException("The key must have at least 24 characters.", NameOf(key))
        End If

        ' Characters after the 24th are dropped, so two keys that share their first 24 characters
        ' produce the same cipher.
        If key.Length > 24 Then
            key = key.Substring(0, 24)
        End If

        des.Key = Encoding.ASCII.GetBytes(key)
        des.IV = Encoding.ASCII.GetBytes(key.Substring(0, 8))
        Return des
    End Function

    ''' <summary>
    ''' The text is encoded as UTF-16, two bytes per character, before encryption.
    ''' DecryptStringFromBase64String decodes with the same encoding, so the two must stay in step.
    ''' </summary>
    Public Shared Function EncryptStringToBase64String(ByVal value As String, ByVal key As String) As String
        Dim des As ICryptoTransform = CreateDES(key).CreateEncryptor
        Dim buffer As Byte() = Encoding.Unicode.GetBytes(value)
        Return Convert.ToBase64String(des.TransformFinalBlock(buffer, 0, buffer.Length))
    End Function


    ''' <summary>
    ''' Reports only whether Convert.FromBase64String accepts the text. Any exception gives False,
    ''' and the decoded bytes are discarded.
    ''' </summary>
    Public Shared Function IsBase64String(ByVal value As String) As Boolean
        Dim sIsBase64String As Boolean = False
        Try
            Dim buffer As Byte() = Convert.FromBase64String(value)
            sIsBase64String = True
        Catch
        End Try

        Return sIsBase64String
    End Function

    ''' <summary>
    ''' Reverses EncryptStringToBase64String by decoding the Base64, decrypting with the same key,
    ''' then reading the bytes as UTF-16. Malformed Base64 throws here, and a wrong key may throw
    ''' from the decryptor.
    ''' </summary>
    Public Shared Function DecryptStringFromBase64String(ByVal value As String, ByVal key As String) As String
        Dim buffer As Byte() = Convert.FromBase64String(value)
        Dim des As ICryptoTransform = CreateDES(key).CreateDecryptor
        buffer = des.TransformFinalBlock(buffer, 0, buffer.Length)
        Return Encoding.Unicode.GetString(buffer)
    End Function
End Class
End Namespace
