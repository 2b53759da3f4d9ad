' Reads, writes and deletes registry keys and values under either the current-user or the
' local-machine hive, chosen by a root name the instance keeps between calls. Each method checks
' the key name first. It then builds a full path from the root name, a backslash and the key name,
' or opens the hive directly to create or delete keys. Errors are caught inside every method:
' functions return False and leave a message in ErrorDescription, while the setting subs stay
' silent. The setting helpers fix the root to the current user and add a shared settings branch in
' front of the key name. Option Compare Text makes the root-name comparisons ignore case.
Option Compare Text
Imports Microsoft.Win32

Friend Class clsRegistry2

    ''' <summary>
    ''' This is only ever overwritten, never cleared, so after a successful call it still holds the
    ''' message from the last failure.
    ''' </summary>
    Private msErrorDescription As String = ""
    Public ReadOnly Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
    End Property

    ''' <summary>
    ''' Serves both as the first segment of the full paths handed to My.Computer.Registry.GetValue
    ''' and SetValue and as the selector in each Select Case. It only ever holds one of the two hive
    ''' constants below.
    ''' </summary>
    Private msKeyRoot As String = cHKEY_CURRENT_USER

    Const cHKEY_CURRENT_USER As String = "HKEY_CURRENT_USER"
    Const cHKEY_LOCAL_MACHINE As String = "HKEY_LOCAL_MACHINE"

    Const mcKeySeparator As String = "\"
    ''' <summary>
    ''' Branch under the current user that the setting helpers put in front of key names; it is the
    ''' same branch Visual Basic's built-in SaveSetting writes to.
    ''' </summary>
    Const mcSettingPrefix As String = "Software\VB and VBA Program Settings\"


    Public ReadOnly Property IsKeyRootCurrentUser() As Boolean
        Get
            Return msKeyRoot = cHKEY_CURRENT_USER
        End Get
    End Property
    Public Sub SetKeyRootToCurrentUser()
        msKeyRoot = cHKEY_CURRENT_USER
    End Sub
    Public ReadOnly Property IsKeyRootLocalMachine() As Boolean
        Get
            Return msKeyRoot = cHKEY_LOCAL_MACHINE
        End Get
    End Property
    Public Sub SetKeyRootToLocalMachine()
        msKeyRoot = cHKEY_LOCAL_MACHINE
    End Sub

    ''' <summary>
    ''' Registry.GetValue yields Nothing when the key is missing, and also returns the given default
    ''' of Nothing when the value is missing, so either case gives False. An invalid name also gives
    ''' False and sets ErrorDescription.
    ''' </summary>
    Public Function IsKeyValueSet(ByVal KeyName As String, ByVal ValueName As String) As Boolean
        On Error GoTo Err_IsKeyValueSet
        IsKeyValueSet = False

        If IsValidKeyName(KeyName) Then
            IsKeyValueSet = Not (My.Computer.Registry.GetValue(msKeyRoot & mcKeySeparator & KeyName, ValueName, Nothing) Is Nothing)
        Else
            msErrorDescription = "KeyName is not valid: " & KeyName
        End If

Exit_IsKeyValueSet:
        Exit Function
Err_IsKeyValueSet:
        msErrorDescription = "Error in IsKeyValueSet: " & Err.Description
        Resume Exit_IsKeyValueSet
    End Function

    ''' <summary>
    ''' True means the name was valid and the read did not fail, not that the value exists: a
    ''' missing value gives True with ValueData set to sDefault. Non-string data is converted with
    ''' ToString, so a DWORD of 5 comes back as "5".
    ''' </summary>
    Public Function GetKeyValue(ByVal KeyName As String, ByVal ValueName As String, ByRef ValueData As String, Optional ByVal sDefault As String = "") As Boolean
        On Error GoTo Err_GetKeyValue
        GetKeyValue = False
        ValueData = ""

        If IsValidKeyName(KeyName) Then
            If IsKeyValueSet(KeyName, ValueName) Then
                ValueData = My.Computer.Registry.GetValue(msKeyRoot & mcKeySeparator & KeyName, ValueName, sDefault).ToString()
            Else
                ValueData = sDefault
            End If

            GetKeyValue = True
        Else
            msErrorDescription = "KeyName is not valid: " & KeyName
        End If

Exit_GetKeyValue:
        Exit Function
Err_GetKeyValue:
        msErrorDescription = "Error in GetKeyValue: " & Err.Description
        Resume Exit_GetKeyValue
    End Function

    ''' <summary>
    ''' Skips the existence check and lets GetValue return iDefault for a missing value. Val takes
    ''' the leading number of the data, so "12abc" gives 12 and "abc" gives 0. CInt then rounds, and
    ''' data too large for Integer, such as "9999999999", raises an overflow that the handler turns
    ''' into False with ValueData left at 0.
    ''' </summary>
    Public Function GetKeyValueInt(ByVal KeyName As String, ByVal ValueName As String, ByRef ValueData As Integer, Optional ByVal iDefault As Integer = 0) As Boolean
        On Error GoTo Err_GetKeyValueInt
        GetKeyValueInt = False
        ValueData = 0

        If IsValidKeyName(KeyName) Then
            ValueData = CInt(Val(My.Computer.Registry.GetValue(msKeyRoot & mcKeySeparator & KeyName, ValueName, iDefault)))
            GetKeyValueInt = True
        Else
            msErrorDescription = "KeyName is not valid: " & KeyName
        End If

Exit_GetKeyValueInt:
        Exit Function
Err_GetKeyValueInt:
        msErrorDescription = "Error in GetKeyValueInt: " & Err.Description
        Resume Exit_GetKeyValueInt
    End Function

    Public Function SetKeyValue(ByVal KeyName As String, ByVal ValueName As String, ByVal ValueData As String) As Boolean
        On Error GoTo Err_SetKeyValue
        SetKeyValue = False

        If IsValidKeyName(KeyName) Then
            Select Case msKeyRoot
                Case cHKEY_CURRENT_USER
                    ' Creates the key path, including any missing parents, and closes the handle
                    ' at once, so SetValue below writes into an existing key; the data is stored
                    ' as a string value.
                    My.Computer.Registry.CurrentUser.CreateSubKey(KeyName).Close()
                Case cHKEY_LOCAL_MACHINE
                    My.Computer.Registry.LocalMachine.CreateSubKey(KeyName).Close()
            End Select
            My.Computer.Registry.SetValue(msKeyRoot & mcKeySeparator & KeyName, ValueName, ValueData)
            SetKeyValue = True
        Else
            msErrorDescription = "KeyName is not valid: " & KeyName
        End If

Exit_SetKeyValue:
        Exit Function
Err_SetKeyValue:
        msErrorDescription = "Error in SetKeyValue: " & Err.Description
        Resume Exit_SetKeyValue
    End Function

    ''' <summary>
    ''' Same steps as SetKeyValue, but passing an Integer lets Registry.SetValue store it as a
    ''' DWORD.
    ''' </summary>
    Public Function SetKeyValueInt(ByVal KeyName As String, ByVal ValueName As String, ByVal ValueData As Integer) As Boolean
        On Error GoTo Err_SetKeyValueInt
        SetKeyValueInt = False

        If IsValidKeyName(KeyName) Then
            Select Case msKeyRoot
                Case cHKEY_CURRENT_USER
                    My.Computer.Registry.CurrentUser.CreateSubKey(KeyName).Close()
                Case cHKEY_LOCAL_MACHINE
                    My.Computer.Registry.LocalMachine.CreateSubKey(KeyName).Close()
            End Select
            My.Computer.Registry.SetValue(msKeyRoot & mcKeySeparator & KeyName, ValueName, ValueData)
            SetKeyValueInt = True
        Else
            msErrorDescription = "KeyName is not valid: " & KeyName
        End If

Exit_SetKeyValueInt:
        Exit Function
Err_SetKeyValueInt:
        msErrorDescription = "Error in SetKeyValueInt: " & Err.Description
        Resume Exit_SetKeyValueInt
    End Function

    ''' <summary>
    ''' DeleteSubKey throws when the key is missing or still has subkeys, so both cases return False
    ''' with ErrorDescription set. DeleteKeyTree removes a key together with its children.
    ''' </summary>
    Public Function DeleteKey(ByVal KeyName As String) As Boolean
        On Error GoTo Err_DeleteKey
        DeleteKey = False

        If IsValidKeyName(KeyName) Then
            Select Case msKeyRoot
                Case cHKEY_CURRENT_USER
                    My.Computer.Registry.CurrentUser.DeleteSubKey(KeyName)
                Case cHKEY_LOCAL_MACHINE
                    My.Computer.Registry.LocalMachine.DeleteSubKey(KeyName)
            End Select
            DeleteKey = True
        Else
            msErrorDescription = "KeyName is not valid: " & KeyName
        End If

Exit_DeleteKey:
        Exit Function
Err_DeleteKey:
        msErrorDescription = "Error in DeleteKey: " & Err.Description
        Resume Exit_DeleteKey
    End Function

    Public Function DeleteKeyTree(ByVal KeyName As String) As Boolean
        On Error GoTo Err_DeleteKeyTree
        DeleteKeyTree = False

        If IsValidKeyName(KeyName) Then
            Select Case msKeyRoot
                Case cHKEY_CURRENT_USER
                    My.Computer.Registry.CurrentUser.DeleteSubKeyTree(KeyName)
                Case cHKEY_LOCAL_MACHINE
                    My.Computer.Registry.LocalMachine.DeleteSubKeyTree(KeyName)
            End Select
            DeleteKeyTree = True
        Else
            msErrorDescription = "KeyName is not valid: " & KeyName
        End If

Exit_DeleteKeyTree:
        Exit Function
Err_DeleteKeyTree:
        msErrorDescription = "Error in DeleteKeyTree: " & Err.Description
        Resume Exit_DeleteKeyTree
    End Function

    ''' <summary>
    ''' A missing key makes OpenSubKey return Nothing, so calling DeleteValue on it raises an error.
    ''' A missing value also raises one, and both cases end in False.
    ''' </summary>
    Public Function DeleteValue(ByVal KeyName As String, ByVal ValueName As String) As Boolean
        On Error GoTo Err_DeleteValue
        DeleteValue = False
        Dim loReg As RegistryKey = Nothing

        If IsValidKeyName(KeyName) Then
            Select Case msKeyRoot
                Case cHKEY_CURRENT_USER
                    loReg = My.Computer.Registry.CurrentUser.OpenSubKey(KeyName, True)
                    loReg.DeleteValue(ValueName)
                Case cHKEY_LOCAL_MACHINE
                    loReg = My.Computer.Registry.LocalMachine.OpenSubKey(KeyName, True)
                    loReg.DeleteValue(ValueName)
            End Select
            DeleteValue = True
        Else
            msErrorDescription = "KeyName is not valid: " & KeyName
        End If

Exit_DeleteValue:
        ' Resume in the handler jumps here too, so the writable handle opened above is closed on
        ' both success and failure.
        If loReg IsNot Nothing Then loReg.Close()
        Exit Function
Err_DeleteValue:
        msErrorDescription = "Error in DeleteValue: " & Err.Description
        Resume Exit_DeleteValue
    End Function

    ''' <summary>
    ''' Rejects names that begin or end with a backslash or that contain an empty segment:
    ''' "Software\App" passes, while "\Software", "Software\" and "A\\B" fail. A Nothing name makes
    ''' StartsWith throw, which the handler turns into False.
    ''' </summary>
    Private Shared Function IsValidKeyName(ByVal sKeyName As String) As Boolean
        Dim bIsValid As Boolean
        On Error GoTo Err_IsValidKeyName
        bIsValid = False
        If Not (sKeyName.StartsWith("\")) Then
            If Not (sKeyName.EndsWith("\")) Then
                If Not (sKeyName.Contains("\\")) Then
                    bIsValid = True
                End If
            End If
        End If
Exit_IsValidKeyName:
        Return bIsValid

Err_IsValidKeyName:
        bIsValid = False
        Resume Exit_IsValidKeyName
    End Function

    Public Function GetSetting(ByVal KeyName As String, ByVal ValueName As String, Optional ByVal sDefault As String = "") As String
        On Error GoTo Err_GetSetting
        Dim sValue As String = ""
        ' Changes the instance's root for all later calls, not just this one, so a caller that
        ' chose the local machine must set it again afterwards.
        msKeyRoot = cHKEY_CURRENT_USER
        ' A KeyName of "App\Main" reads from HKEY_CURRENT_USER\Software\VB and VBA Program
        ' Settings\App\Main. An invalid name returns an empty string rather than sDefault, while a
        ' missing value returns sDefault.
        If Not GetKeyValue(mcSettingPrefix & KeyName, ValueName, sValue, sDefault) Then
            sValue = ""
        End If

Exit_GetSetting:
        GetSetting = sValue
        Exit Function
Err_GetSetting:
        msErrorDescription = "Error in GetSetting: " & Err.Description
        Resume Exit_GetSetting
    End Function

    Public Sub SaveSetting(ByVal KeyName As String, ByVal ValueName As String, ByVal ValueData As String)
        On Error Resume Next
        ' Like GetSetting, this switches the root to the current user for later calls. The result
        ' of SetKeyValue is discarded, so a failure only shows in ErrorDescription.
        msKeyRoot = cHKEY_CURRENT_USER
        SetKeyValue(mcSettingPrefix & KeyName, ValueName, ValueData)
    End Sub

    Public Sub DeleteSetting(ByVal KeyName As String, ByVal ValueName As String)
        Dim loReg As Microsoft.Win32.RegistryKey
        On Error Resume Next
        ' Works under the current user without using msKeyRoot, and skips a missing key or value
        ' without error.
        loReg = My.Computer.Registry.CurrentUser.OpenSubKey(mcSettingPrefix & KeyName, True)
        If loReg IsNot Nothing Then
            If loReg.GetValue(ValueName, Nothing) IsNot Nothing Then
                loReg.DeleteValue(ValueName)
            End If
            loReg.Close()
        End If
    End Sub

    ''' <summary>
    ''' Removes the settings key only if it has no subkeys; any error, including a missing key, is
    ''' ignored.
    ''' </summary>
    Public Sub DeleteSettingKey(ByVal KeyName As String)
        On Error Resume Next
        My.Computer.Registry.CurrentUser.DeleteSubKey(mcSettingPrefix & KeyName)
    End Sub

    ''' <summary>
    ''' Removes the settings key with all its subkeys and values, ignoring any error.
    ''' </summary>
    Public Sub DeleteSettingKeyTree(ByVal KeyName As String)
        On Error Resume Next
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree(mcSettingPrefix & KeyName)
    End Sub


End Class
