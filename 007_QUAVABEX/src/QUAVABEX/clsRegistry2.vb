' Reads, writes and deletes registry keys and values under the current-user or local-machine hive,
' plus helpers for settings kept under the classic VB settings subtree. The chosen hive is held in
' msKeyRoot and joined to each key name to form a full path such as
' "HKEY_CURRENT_USER\Software\App". Every key-based method checks the name with IsValidKeyName
' first. Failures are not thrown to the caller: each method returns False or an empty result and
' leaves text in ErrorDescription, which no method clears on success. Option Compare Text makes
' the = tests on msKeyRoot ignore case.
Option Compare Text

Namespace QUAVABEX

Public Class clsRegistry2

  Private msErrorDescription As String = ""
  ''' <summary>
  ''' Hive used by every key-based method; it persists between calls and starts as the current user.
  ''' </summary>
  Private msKeyRoot As String = cHKEY_CURRENT_USER

  Private Const cHKEY_CURRENT_USER As String = "HKEY_CURRENT_USER"
  Private Const cHKEY_LOCAL_MACHINE As String = "HKEY_LOCAL_MACHINE"

  Private Const mcKeySeparator As String = "\"
  ''' <summary>
  ''' Same subtree that VB's built-in GetSetting and SaveSetting use, so with KeyName given as
  ''' "appname\section" both sides see the same values.
  ''' </summary>
  Private Const mcSettingPrefix As String = "Software\VB and VBA Program Settings\"

  Public ReadOnly Property ErrorDescription As String
    Get
      Return msErrorDescription
    End Get
  End Property

  Public ReadOnly Property IsKeyRootCurrentUser As Boolean
    Get
      Return (msKeyRoot = cHKEY_CURRENT_USER)
    End Get
  End Property

  Public Sub SetKeyRootToCurrentUser()
    msKeyRoot = cHKEY_CURRENT_USER
  End Sub

  Public ReadOnly Property IsKeyRootLocalMachine As Boolean
    Get
      Return (msKeyRoot = cHKEY_LOCAL_MACHINE)
    End Get
  End Property

  Public Sub SetKeyRootToLocalMachine()
    msKeyRoot = cHKEY_LOCAL_MACHINE
  End Sub

  Public Function IsKeyValueSet(KeyName As String, ValueName As String) As Boolean

    On Error GoTo PROC_ERR

    Dim bResult As Boolean = False

    If IsValidKeyName(KeyName) Then
      ' Registry.GetValue returns Nothing when the key is missing and, with Nothing as the
      ' default, when the value is missing, so either case gives False.
      bResult = (My.Computer.Registry.GetValue(
        (msKeyRoot & mcKeySeparator & KeyName), ValueName, Nothing) IsNot Nothing)
    Else
      msErrorDescription = "KeyName is not valid: " & KeyName
    End If

PROC_EXIT:
    On Error Resume Next
    Return bResult

PROC_ERR:
    msErrorDescription = "Error in IsKeyValueSet: " & Err.Description
    Resume PROC_EXIT
  End Function

  ''' <summary>
  ''' Returns True whenever the name is valid and no error occurs, even when the value is absent and
  ''' sDefault is handed back instead; False means an invalid name or a registry error, with
  ''' ValueData left as "".
  ''' </summary>
  Public Function GetKeyValue(KeyName As String, ValueName As String, ByRef ValueData As String, Optional sDefault As String = "") As Boolean

    'Complete keyname must be supplied.

    On Error GoTo PROC_ERR

    Dim bResult As Boolean = False
    Dim sValueData As String = ""

    ValueData = ""

    If IsValidKeyName(KeyName) Then
      If IsKeyValueSet(KeyName, ValueName) Then
        ' ToString turns non-string data into text, so a DWORD holding 42 comes back as "42".
        sValueData = My.Computer.Registry.GetValue(
          (msKeyRoot & mcKeySeparator &
            KeyName), ValueName, sDefault).ToString
        ValueData = sValueData
      Else
        ValueData = sDefault
      End If
      bResult = True
    Else
      msErrorDescription = "KeyName is not valid: " & KeyName
    End If

PROC_EXIT:
    On Error Resume Next
    Return bResult

PROC_ERR:
    msErrorDescription = "Error in GetKeyValue: " & Err.Description
    Resume PROC_EXIT
  End Function

  ''' <summary>
  ''' Like GetKeyValue, this returns True for a missing value and gives iDefault; False comes only
  ''' from an invalid name or an error, with ValueData left at 0.
  ''' </summary>
  Public Function GetKeyValueInt(KeyName As String, ValueName As String, ByRef ValueData As Integer, Optional iDefault As Integer = 0) As Boolean

    'Complete keyname must be supplied.

    On Error GoTo PROC_ERR

    Dim lData As Integer = 0
    Dim bResult As Boolean = False

    ValueData = 0

    If IsValidKeyName(KeyName) Then
      ' A missing key makes GetValue return Nothing, which If() replaces with iDefault. Val then
      ' reads leading digits, so "42abc" gives 42 and "abc" gives 0. A number beyond Integer range
      ' makes CInt fail into PROC_ERR.
      lData = CInt(Val(If(My.Computer.Registry.GetValue(
        (msKeyRoot & mcKeySeparator & KeyName), ValueName, iDefault), iDefault)))
      ValueData = lData
      bResult = True
    Else
      msErrorDescription = "KeyName is not valid: " & KeyName
    End If

PROC_EXIT:
    On Error Resume Next
    Return bResult

PROC_ERR:
    msErrorDescription = "Error in GetKeyValueInt: " & Err.Description
    Resume PROC_EXIT
  End Function

  Public Function SetKeyValue(KeyName As String, ValueName As String, ValueData As String) As Boolean

    On Error GoTo PROC_ERR

    Dim bResult As Boolean = False

    If IsValidKeyName(KeyName) Then
      Select Case msKeyRoot
        Case cHKEY_CURRENT_USER
          ' Creates the key path in the chosen hive first and closes the returned handle at once;
          ' SetValue below then writes through the full path.
          My.Computer.Registry.CurrentUser.CreateSubKey(KeyName).Close()

        Case cHKEY_LOCAL_MACHINE
          My.Computer.Registry.LocalMachine.CreateSubKey(KeyName).Close()
      End Select

      My.Computer.Registry.SetValue(
        (msKeyRoot & mcKeySeparator & KeyName), ValueName, ValueData)
      bResult = True
    Else
      msErrorDescription = "KeyName is not valid: " & KeyName
    End If

PROC_EXIT:
    On Error Resume Next
    Return bResult

PROC_ERR:
    msErrorDescription = "Error in SetKeyValue: " & Err.Description
    Resume PROC_EXIT
  End Function

  Public Function SetKeyValueInt(KeyName As String, ValueName As String, ValueData As Integer) As Boolean

    On Error GoTo PROC_ERR

    Dim bResult As Boolean = False

    If IsValidKeyName(KeyName) Then
      Select Case msKeyRoot
        Case cHKEY_CURRENT_USER
          My.Computer.Registry.CurrentUser.CreateSubKey(KeyName).Close()

        Case cHKEY_LOCAL_MACHINE
          My.Computer.Registry.LocalMachine.CreateSubKey(KeyName).Close()
      End Select

      ' Passing an Integer makes Registry.SetValue store a DWORD, unlike the string value
      ' SetKeyValue writes.
      My.Computer.Registry.SetValue(
        (msKeyRoot & mcKeySeparator & KeyName), ValueName, ValueData)
      bResult = True
    Else
      msErrorDescription = "KeyName is not valid: " & KeyName
    End If

PROC_EXIT:
    On Error Resume Next
    Return bResult

PROC_ERR:
    msErrorDescription = "Error in SetKeyValueInt: " & Err.Description
    Resume PROC_EXIT
  End Function

  Public Function DeleteKey(KeyName As String) As Boolean

    On Error GoTo PROC_ERR

    Dim bResult As Boolean = False

    If IsValidKeyName(KeyName) Then
      Select Case msKeyRoot
        Case cHKEY_CURRENT_USER
          ' DeleteSubKey fails if the key is missing or still has subkeys; either case lands in
          ' PROC_ERR and the method returns False.
          My.Computer.Registry.CurrentUser.DeleteSubKey(KeyName)

        Case cHKEY_LOCAL_MACHINE
          My.Computer.Registry.LocalMachine.DeleteSubKey(KeyName)
      End Select
      bResult = True
    Else
      msErrorDescription = "KeyName is not valid: " & KeyName
    End If

PROC_EXIT:
    On Error Resume Next
    Return bResult

PROC_ERR:
    msErrorDescription = "Error in DeleteKey: " & Err.Description
    Resume PROC_EXIT
  End Function

  Public Function DeleteKeyTree(KeyName As String) As Boolean

    On Error GoTo PROC_ERR

    Dim bResult As Boolean = False

    'Complete keyname must be supplied.

    If IsValidKeyName(KeyName) Then
      Select Case msKeyRoot
        Case cHKEY_CURRENT_USER
          ' Removes the key and everything below it; a missing key raises an error and gives
          ' False.
          My.Computer.Registry.CurrentUser.DeleteSubKeyTree(KeyName)

        Case cHKEY_LOCAL_MACHINE
          My.Computer.Registry.LocalMachine.DeleteSubKeyTree(KeyName)
      End Select
      bResult = True
    Else
      msErrorDescription = "KeyName is not valid: " & KeyName
    End If

PROC_EXIT:
    On Error Resume Next
    Return bResult

PROC_ERR:
    msErrorDescription = "Error in DeleteKeyTree: " & Err.Description
    Resume PROC_EXIT
  End Function

  Public Function DeleteValue(KeyName As String, ValueName As String) As Boolean

    On Error GoTo PROC_ERR

    Dim bResult As Boolean = False
    Dim oKey As Microsoft.Win32.RegistryKey = Nothing

    If IsValidKeyName(KeyName) Then
      Select Case msKeyRoot
        Case cHKEY_CURRENT_USER
          ' OpenSubKey returns Nothing for a missing key, so the next line fails into PROC_ERR,
          ' and a missing value also raises an error there; PROC_EXIT closes the key on both
          ' paths.
          oKey = My.Computer.Registry.CurrentUser.OpenSubKey(KeyName, True)
          oKey.DeleteValue(ValueName)

        Case cHKEY_LOCAL_MACHINE
          oKey = My.Computer.Registry.LocalMachine.OpenSubKey(KeyName, True)
          oKey.DeleteValue(ValueName)
      End Select
      bResult = True
    Else
      msErrorDescription = "KeyName is not valid: " & KeyName
    End If

PROC_EXIT:
    On Error Resume Next
    If oKey IsNot Nothing Then oKey.Close()
    Return bResult

PROC_ERR:
    msErrorDescription = "Error in DeleteValue: " & Err.Description
    Resume PROC_EXIT
  End Function

  ''' <summary>
  ''' Rejects names that start or end with a backslash or contain a doubled one: "Software\App"
  ''' passes, while "\Software" and "Software\\App" fail. A Nothing name errors into PROC_ERR and
  ''' gives False, while an empty name passes.
  ''' </summary>
  Private Shared Function IsValidKeyName(sKeyName As String) As Boolean

    On Error GoTo PROC_ERR

    Dim bResult As Boolean = False

    If Not (sKeyName.StartsWith(mcKeySeparator)) Then
      If Not (sKeyName.EndsWith(mcKeySeparator)) Then
        If Not (sKeyName.Contains(mcKeySeparator & mcKeySeparator)) Then
          bResult = True
        End If
      End If
    End If

PROC_EXIT:
    On Error Resume Next
    Return bResult

PROC_ERR:
    bResult = False
    Resume PROC_EXIT
  End Function

  Public Function GetSetting(KeyName As String, ValueName As String, Optional sDefault As String = "") As String
    On Error GoTo PROC_ERR

    Dim sResult As String = ""

    ' Forces the current-user hive and leaves it set, so later key-based calls use it until
    ' SetKeyRootToLocalMachine is called.
    msKeyRoot = cHKEY_CURRENT_USER

    ' A missing value yields sDefault through GetKeyValue, but a failed read returns "" rather
    ' than the default.
    If Not GetKeyValue((mcSettingPrefix & KeyName), ValueName, sResult, sDefault) Then
      sResult = ""
    End If

PROC_EXIT:
    On Error Resume Next
    Return sResult

PROC_ERR:
    msErrorDescription = "Error in GetSetting: " & Err.Description
    Resume PROC_EXIT
  End Function

  Public Sub SaveSetting(KeyName As String, ValueName As String, ValueData As String)
    ' Errors are ignored here and SetKeyValue's result is dropped, so a failed write shows only in
    ' ErrorDescription.
    On Error Resume Next

    msKeyRoot = cHKEY_CURRENT_USER

    SetKeyValue((mcSettingPrefix & KeyName), ValueName, ValueData)
  End Sub

  Public Sub DeleteSetting(KeyName As String, ValueName As String)
    On Error Resume Next

    ' Always uses the current-user hive and leaves msKeyRoot unchanged; the value is checked
    ' first, so a missing key or value is simply skipped.
    Dim oReg As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(mcSettingPrefix & KeyName, True)
    If oReg IsNot Nothing Then
      If oReg.GetValue(ValueName, Nothing) IsNot Nothing Then
        oReg.DeleteValue(ValueName)
      End If

      oReg.Close()
    End If
  End Sub

  Public Sub DeleteSettingKey(KeyName As String)
    On Error Resume Next

    ' Does nothing visible if the key is missing or has subkeys, because errors are ignored.
    My.Computer.Registry.CurrentUser.DeleteSubKey(mcSettingPrefix & KeyName)
  End Sub

  Public Sub DeleteSettingKeyTree(KeyName As String)
    On Error Resume Next

    ' Deletes the setting key with all its subkeys; any failure is ignored.
    My.Computer.Registry.CurrentUser.DeleteSubKeyTree(mcSettingPrefix & KeyName)
  End Sub

End Class  ' clsRegistry2

End Namespace
