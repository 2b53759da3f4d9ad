Imports System
Imports System.Text
Imports System.Security.Cryptography

Public Class LanviZa
    Private Shared Function CreateDES(ByVal key As String) _
        As TripleDES
        ' Create a new TripleDESCryptoServiceProvider 
        ' object and derive its key and initialization vector (IV)
        ' from the given key string.
        Dim des As New TripleDESCryptoServiceProvider()
        If (key.Length < 24) Then key = key & "dkjwioalj290znmLIU29021as1JHKFDA"
        If (key.Length > 24) Then key = key.Substring(0, 24)
        des.Key = Encoding.ASCII.GetBytes(key)
        des.IV = Encoding.ASCII.GetBytes(key.Substring(0, 8))
        Return des
    End Function

    ' Create a 3DES key and IV then encrypt 
    ' the given string. Returns the encrypted 
    ' string.
    Public Shared Function EncryptStringToBase64String(ByVal value As String, ByVal key As String) As String
        Dim des As TripleDES = CreateDES(key)
        Dim ct As ICryptoTransform = des.CreateEncryptor()
        Dim input() As Byte = Encoding.Unicode.GetBytes(value)
        Dim output() As Byte = ct.TransformFinalBlock(input, 0, input.Length)
        Return Convert.ToBase64String(output)
    End Function

    Public Shared Function IsBase64String(ByVal value As String) As Boolean
        Dim bIsBase64 As Boolean = False

        Try
            Convert.FromBase64String(value)
            bIsBase64 = True
        Catch
        End Try

        Return bIsBase64
    End Function

    ' Create a 3DES key and IV then decrypt 
    ' the given string. Returns the decrypted 
    ' string.
    Public Shared Function DecryptStringFromBase64String(ByVal value As String, ByVal key As String) As String
        Dim input() As Byte = Convert.FromBase64String(value)
        Dim des As TripleDES = CreateDES(key)
        Dim ct As ICryptoTransform = des.CreateDecryptor()
        Dim output() As Byte = ct.TransformFinalBlock(input, 0, input.Length)
        Return Encoding.Unicode.GetString(output)
    End Function
End Class
