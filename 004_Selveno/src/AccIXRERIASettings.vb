' Holds the toolbar's user settings in memory and keeps them in step with their stores. Auto-hide,
' pin-to-edge and window location go to My.Settings, while the start-with-Windows flag is a value
' under the current user's Run registry key. The constructor loads everything once and moves an
' entry stored under the old Run value name to the new name. Each setter updates the field and
' then writes to the store, ignoring any error, so the in-memory value can differ from what was
' saved. Each registry helper opens the Run key, creating it if it is absent, and ignores
' failures.
Imports Microsoft.Win32

Public Class AccIXRERIASettings

  Private mbWindowsStartUp As Boolean = False
  Private mbAutoHide As Boolean = False
  Private mbPinToEdge As Boolean = True
  ''' <summary>
  ''' (-1, -1) marks a location that was never set, and LocationIsInitValue tests for exactly this
  ''' pair. Loading replaces it with whatever My.Settings.Location holds.
  ''' </summary>
  Private mLocation As New Point(-1, -1)
  ''' <summary>
  ''' Earlier Run value name. Any entry under it is moved to mcWindowsStartUpName at load and
  ''' deleted whenever WindowsStartUp changes.
  ''' </summary>
  Private Const mcWindowsStartUpName_old As String = "OA Tool Bar"
  Private Const mcWindowsStartUpName As String = "OAToolBar"

  Public Sub New()
    myLoadSettings()
  End Sub

  Public Property WindowsStartUp() As Boolean
    Get
      Return mbWindowsStartUp
    End Get
    Set(ByVal value As Boolean)
      On Error Resume Next
      ' The registry is written only on an actual change. The executable path is wrapped in quotes
      ' so a space in it does not split the command.
      If mbWindowsStartUp <> value Then
        mbWindowsStartUp = value
        If mbWindowsStartUp Then
          myRunAtStartupOn(mcWindowsStartUpName, """" & Application.ExecutablePath & """")
        Else
          myRunAtStartupOff(mcWindowsStartUpName)
        End If
        myRunAtStartupOff(mcWindowsStartUpName_old)
      End If
    End Set
  End Property

  Public Property PinToEdge() As Boolean
    Get
      Return mbPinToEdge
    End Get
    Set(ByVal value As Boolean)
      On Error Resume Next
      mbPinToEdge = value
      My.Settings.PinToEdge = mbPinToEdge
    End Set
  End Property

  Public Property AutoHide() As Boolean
    Get
      Return mbAutoHide
    End Get
    Set(ByVal value As Boolean)
      On Error Resume Next
      mbAutoHide = value
      My.Settings.AutoHide = mbAutoHide
    End Set
  End Property

  Public Property Location() As System.Drawing.Point
    Get
      Return mLocation
    End Get
    Set(ByVal value As System.Drawing.Point)
      On Error Resume Next
      mLocation = value
      My.Settings.Location = mLocation
    End Set
  End Property

  Public ReadOnly Property LocationIsInitValue As Boolean
    Get
      On Error Resume Next
      Return (mLocation.X = -1 AndAlso mLocation.Y = -1)
    End Get
  End Property

  ' === Method area ===

  Private Sub myLoadSettings()
    Try
      With My.Settings
        mbAutoHide = .AutoHide
        mbPinToEdge = .PinToEdge
        mLocation = .Location
      End With
      ' If the old name is present, startup is treated as on: the entry is re-registered under the
      ' new name and then the old value is deleted. Otherwise the new name alone decides.
      If myRunAtStartupStatus(mcWindowsStartUpName_old) Then
        mbWindowsStartUp = True
        myRunAtStartupOn(mcWindowsStartUpName, """" & Application.ExecutablePath & """")
        myRunAtStartupOff(mcWindowsStartUpName_old)
      Else
        mbWindowsStartUp = myRunAtStartupStatus(mcWindowsStartUpName)
      End If
    Catch

    End Try
  End Sub

  Private Sub myRunAtStartupOn(ByVal ApplicationName As String, ByVal ApplicationPath As String)
    Try
      ' CreateSubKey opens the Run key for writing, creating it if missing, and SetValue writes
      ' through that handle.
      Using RegKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
      RegKey.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
      RegKey.SetValue(ApplicationName, ApplicationPath)
      End Using
    Catch
    End Try
  End Sub
  Private Sub myRunAtStartupOff(ByVal ApplicationName As String)
    Try
      Using RegKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
      RegKey.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
      ' Passing False means a missing value is not an error, so turning off an entry that is
      ' already off does nothing.
      RegKey.DeleteValue(ApplicationName, False)
      End Using
    Catch
    End Try
  End Sub

  Private Function myRunAtStartupStatus(ByVal ApplicationName As String) As Boolean
    Dim bAnswer As Boolean = False
    Try
      Using RegKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
      RegKey.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)
      Dim oAnswer As Object = RegKey.GetValue(ApplicationName)
      If oAnswer IsNot nothing Then
        ' Counts as on only when the value exists and its text is not empty.
        bAnswer = (oAnswer.ToString.Length > 0)
      End If
      End Using
    Catch
    End Try
    return bAnswer
  End Function


End Class
