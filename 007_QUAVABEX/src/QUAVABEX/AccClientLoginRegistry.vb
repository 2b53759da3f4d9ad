' Stores the account name, user name and password in the registry under AccWeb\Server. Each value
' is encrypted with LoginCrypto using one key made from two constants. LoadRegistrySettings fills
' the three properties from the registry. SaveRegistrySettings writes them back after deleting all
' three stored values. All registry access goes through three private helpers that share one
' lazily created clsRegistry2 and ignore their own errors.
Namespace QUAVABEX
Public Class AccClientLoginRegistry

    'encryption strings for user login and pw
    'never change these or encrypted passwords will not work
    Private msErrorDescription As String = ""

    Private Const crmRegistry_App As String = "AccWeb"
    Private Const crmRegistry_ServerSection As String = "Server"

    ''' <summary>
    ''' These are the registry value names used for each field inside the AccWeb\Server key.
    ''' </summary>
    Private Const crmRegistry_LoginAccount As String = "S2542"
    Private Const crmRegistry_LoginUserName As String = "S3653"
    Private Const crmRegistry_LoginPassword As String = "S4128"

    ''' <summary>
    ''' The two halves are joined into the single key used by every encrypt and decrypt call in this
    ''' class.
    ''' </summary>
    Private Const mDecrypt1 As String = "REGISTRY_KEY_PART_1"
    Private Const mDecrypt2 As String = "REGISTRY_KEY_PART_2"

    Private msLoginAccount As String = ""
    Private msLoginUserName As String = ""
    Private msLoginPassword As String = ""

    ''' <summary>
    ''' mReg is created on first use by whichever helper runs first and then reused.
    ''' </summary>
    Private mReg As clsRegistry2

    Friend ReadOnly Property ErrorDescription As String
        Get
            Return msErrorDescription
        End Get
    End Property

    Friend Property LoginAccount As String
        Get
            Return msLoginAccount
        End Get
        Set(value As String)
            msLoginAccount = value
        End Set
    End Property

    Friend Property LoginUserName As String
        Get
            Return msLoginUserName
        End Get
        Set(value As String)
            msLoginUserName = value
        End Set
    End Property

    Friend Property LoginPassword As String
        Get
            Return msLoginPassword
        End Get
        Set(value As String)
            msLoginPassword = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each flag deletes one stored value. With On Error Resume Next, a missing value or a failed
    ''' delete is ignored and the remaining flags are still processed.
    ''' </summary>
    Friend Sub ClearRegistrySettings(Optional bClearAccount As Boolean = True, Optional bClearUserName As Boolean = True, Optional bClearPassword As Boolean = True)

        On Error Resume Next

        If bClearAccount = True Then
            myDeleteSetting(crmRegistry_LoginAccount)
        End If
        If bClearUserName = True Then
            myDeleteSetting(crmRegistry_LoginUserName)
        End If
        If bClearPassword = True Then
            myDeleteSetting(crmRegistry_LoginPassword)
        End If

    End Sub

    ''' <summary>
    ''' Fields are cleared first, so a value absent from the registry comes back as an empty string.
    ''' Any error that reaches Procedure_Error returns False and clears all three.
    ''' </summary>
    Friend Function LoadRegistrySettings() As Boolean

        On Error GoTo Procedure_Error

        Dim bReturn As Boolean = True
        Dim sEncrypt As String = ""

        msLoginAccount = ""
        msLoginUserName = ""
        msLoginPassword = ""

        sEncrypt = myGetSetting(crmRegistry_LoginAccount)
        If sEncrypt.Length > 0 Then
            msLoginAccount = LoginCrypto.DecryptStringFromBase64String(sEncrypt, mDecrypt1 & mDecrypt2)
        End If

        sEncrypt = myGetSetting(crmRegistry_LoginUserName)
        If sEncrypt.Length > 0 Then
            msLoginUserName = LoginCrypto.DecryptStringFromBase64String(sEncrypt, mDecrypt1 & mDecrypt2)
        End If

        sEncrypt = myGetSetting(crmRegistry_LoginPassword)
        If sEncrypt.Length > 0 Then
            msLoginPassword = LoginCrypto.DecryptStringFromBase64String(sEncrypt, mDecrypt1 & mDecrypt2)
        End If

Procedure_Exit:
        On Error Resume Next

        If bReturn = False Then
            msLoginAccount = ""
            msLoginUserName = ""
            msLoginPassword = ""
        End If

        LoadRegistrySettings = bReturn

        Exit Function
Procedure_Error:
        bReturn = False

        Resume Procedure_Exit

    End Function

    Friend Function SaveRegistrySettings() As Boolean

        On Error GoTo Procedure_Error

        Dim bReturn As Boolean = True
        Dim sEncrypt As String = ""

        ' Clearing all three first means a field left empty here is removed from the registry
        ' instead of keeping an older saved value.
        ClearRegistrySettings(True, True, True)

        If msLoginAccount.Length > 0 Then
            sEncrypt = LoginCrypto.EncryptStringToBase64String(msLoginAccount, mDecrypt1 & mDecrypt2)
            mySaveSetting(crmRegistry_LoginAccount, sEncrypt)
        End If

        If msLoginUserName.Length > 0 Then
            sEncrypt = LoginCrypto.EncryptStringToBase64String(msLoginUserName, mDecrypt1 & mDecrypt2)
            mySaveSetting(crmRegistry_LoginUserName, sEncrypt)
        End If

        If msLoginPassword.Length > 0 Then
            sEncrypt = LoginCrypto.EncryptStringToBase64String(msLoginPassword, mDecrypt1 & mDecrypt2)
            mySaveSetting(crmRegistry_LoginPassword, sEncrypt)
        End If


Procedure_Exit:
        On Error Resume Next

        ' This returns False only when an error reaches Procedure_Error, such as one raised while
        ' encrypting. The registry helpers swallow their own errors.
        SaveRegistrySettings = bReturn

        Exit Function
Procedure_Error:
        bReturn = False

        Resume Procedure_Exit

    End Function

    Private Function myGetSetting(sKey As String) As String

        On Error Resume Next

        If mReg Is Nothing Then
            mReg = New clsRegistry2
        End If

        ' A missing value returns the empty default, which the callers treat as "not saved".
        Return mReg.GetSetting(crmRegistry_App & "\" & crmRegistry_ServerSection, sKey, "")

    End Function

    Private Sub myDeleteSetting(sKey As String)

        On Error Resume Next

        If mReg Is Nothing Then
            mReg = New clsRegistry2
        End If

        mReg.DeleteSetting(crmRegistry_App & "\" & crmRegistry_ServerSection, sKey)

    End Sub

    Private Sub mySaveSetting(sKey As String, sValue As String)

        On Error Resume Next

        If mReg Is Nothing Then
            mReg = New clsRegistry2
        End If

        mReg.SaveSetting(crmRegistry_App & "\" & crmRegistry_ServerSection, sKey, sValue)

    End Sub

End Class
End Namespace
