' Checks whether a newer build of the selected application is published and opens the page to get
' it. AppToUpdate must be set first: it picks every download URL, the registry value name and
' where the installed version is read, and each of those helpers throws while it is NotSet.
' GetLastestVersion and GetInstalledVersion each fill a version string and a four-part integer
' array, and IsNewerVersion calls both before comparing the arrays. IsTimeToCheckForUpdates and
' UpdateCheckForUpdatesDate share a per-user registry value holding the last check date as
' yyyyMMdd, which lets callers limit checks to one every 14 days.
Namespace QUAVABEX
Public Class AccAppUpdate
   Private Const DefaultUpdateUrl As String = "https://support.vendor.example"
   Private Const DownloadUrl As String = "https://download.vendor.example"


   ''' <summary>
   ''' Holds the four numeric parts of the downloaded version. They are overwritten only when the
   ''' text has exactly four dot-separated parts, so trust them only after LatestVersion comes back
   ''' non-empty.
   ''' </summary>
   Private miLastestVersion(3) As Int32
   Private _LatestVersion As String = "" 'in 1.3.3.65 notation
   ''' <summary>
   ''' Holds the installed version's four parts, under the same rule as the downloaded array: read
   ''' it only after InstalledVersion comes back non-empty.
   ''' </summary>
   Private miInstalledVersion(3) As Int32
   Private _InstalledVersion As String = "" 'in 1.3.3.65 notation
   Private _AppToUpdate As AppToUpdate_Enum = AppToUpdate_Enum.NotSet
   Public ReadOnly Property UpdateUrl() As String
      Get
         Return _UpdateUrl
      End Get
   End Property
   Private _UpdateUrl As String = ""

   Public ReadOnly Property LatestVersion() As String
      Get
         Return _LatestVersion
      End Get
   End Property
   Public ReadOnly Property InstalledVersion() As String
      Get
         Return _InstalledVersion
      End Get
   End Property
   Public Enum AppToUpdate_Enum
      NotSet = 0
      Client = 1
      OutlookSync = 2
   End Enum
   Public Property AppToUpdate As AppToUpdate_Enum
      Get
         Return _AppToUpdate
      End Get
      Set(value As AppToUpdate_Enum)
         _AppToUpdate = value
      End Set
   End Property

   Private Function myUrlForLatestVersion() As String
      Select Case _AppToUpdate
      Case AppToUpdate_Enum.Client
         Return DownloadUrl & "/client_version.txt"
      Case AppToUpdate_Enum.OutlookSync
         ' Bitness of the running process, not of Windows, chooses the file, so a 32-bit process
         ' on 64-bit Windows gets the x86 file.
         If Environment.Is64BitProcess Then
            Return DownloadUrl & "/outlook_version64.txt"
         Else
            Return DownloadUrl & "/outlook_version86.txt"
         End If
      Case Else
         Throw New Exception("AppToUpdate is not set")
      End Select
   End Function
   Private Function myUrlForUpdateUrl() As String
      Select Case _AppToUpdate
      Case AppToUpdate_Enum.Client
         Return DownloadUrl & "/client_update.txt"
      Case AppToUpdate_Enum.OutlookSync
         If Environment.Is64BitProcess Then
            Return DownloadUrl & "/outlook_update64.txt"
         Else
            Return DownloadUrl & "/outlook_update86.txt"
         End If
      Case Else
         Throw New Exception("AppToUpdate is not set")
      End Select
   End Function

   Public Function GetLastestVersion() As String
      'Get latest version string from the download server in 1.3.3.64 notation.
      'This text file may contain Chr(10) at the end of the line on some text editors.
      _LatestVersion = ""
      Dim sLatest As String
      Using oWebClient As New Net.WebClient
         sLatest = oWebClient.DownloadString(myUrlForLatestVersion()).TrimEnd
      End Using
      If Not String.IsNullOrWhiteSpace(sLatest) Then
         Dim sParts() As String = sLatest.Split(New String() {"."}, StringSplitOptions.None)
         ' An upper bound of 3 means exactly four parts, so "1.3.3" or "1.3.3.65.1" leaves the
         ' result empty.
         If sParts.GetUpperBound(0) = 3 Then
            For c As Int32 = 0 To 3
               miLastestVersion(c) = CInt(sParts(c))
            Next
            _LatestVersion = sLatest
         End If
      End If
      Return _LatestVersion
   End Function

   Public Function GetUpdateUrl() As String
      'Get the update URL from the download server or default to the web site.
      _UpdateUrl = ""
      Dim sUpdateUrl As String
      Using oWebClient As New Net.WebClient
         sUpdateUrl = oWebClient.DownloadString(myUrlForUpdateUrl()).TrimEnd
      End Using
      Dim oUpdateUri As Uri = Nothing
      ' Only absolute http or https addresses are kept. Blank text, a relative path or another
      ' scheme falls back to DefaultUpdateUrl, so the result is empty only if the download throws.
      If Not String.IsNullOrWhiteSpace(sUpdateUrl) AndAlso
         Uri.TryCreate(sUpdateUrl, UriKind.Absolute, oUpdateUri) AndAlso
         (oUpdateUri.Scheme = Uri.UriSchemeHttps OrElse oUpdateUri.Scheme = Uri.UriSchemeHttp) Then
         _UpdateUrl = sUpdateUrl
      Else
         _UpdateUrl = DefaultUpdateUrl
      End If
      Return _UpdateUrl
   End Function

   Public Function GetInstalledVersion() As String
      'Get the currently installed version in 1.3.3.64 notation.
      _InstalledVersion = ""
      Select Case _AppToUpdate
      Case AppToUpdate_Enum.Client
         ' The uninstall entries are scanned in the order GetSubKeyNames gives them. The first
         ' matching entry ends the scan, even when its DisplayVersion is not four parts, and that
         ' leaves the result empty.
         Dim sSubkeyPath As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall"
         Using lmKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(sSubkeyPath)
            Dim sSubkey_Uninstall As String

            For Each sSubkey_Uninstall In lmKey.GetSubKeyNames
               Using lmKeySub As Microsoft.Win32.RegistryKey = lmKey.OpenSubKey(sSubkey_Uninstall)
                  If lmKeySub.GetValue("DisplayName") IsNot Nothing Then
                     Dim sDisplayName As String = lmKeySub.GetValue("DisplayName").ToString
                     ' The Contains tests exclude sibling products whose display names share the
                     ' same prefix.
                     If sDisplayName.StartsWith("Office Accelerator") AndAlso
                        Not sDisplayName.Contains("Component") AndAlso
                        Not sDisplayName.Contains("Outlook") AndAlso
                        Not sDisplayName.Contains("Web") AndAlso
                        lmKeySub.GetValue("DisplayVersion") IsNot Nothing Then
                        Dim sInstalled As String = lmKeySub.GetValue("DisplayVersion").ToString
                        Dim sParts() As String = sInstalled.Split(New String() {"."}, StringSplitOptions.None)
                        If sParts.GetUpperBound(0) = 3 Then
                           For c As Int32 = 0 To 3
                              miInstalledVersion(c) = CInt(sParts(c))
                           Next
                           _InstalledVersion = sInstalled
                        End If
                        Exit For
                     End If
                  End If
               End Using
            Next
         End Using
      Case AppToUpdate_Enum.OutlookSync
         Dim sInstalled As String = My.Application.Info.Version.ToString
         Dim sParts() As String = sInstalled.Split(New String() {"."}, StringSplitOptions.None)
         If sParts.GetUpperBound(0) = 3 Then
            For c As Int32 = 0 To 3
               miInstalledVersion(c) = CInt(sParts(c))
            Next
            _InstalledVersion = sInstalled
         End If
      Case Else
         Throw New Exception("AppToUpdate is not set")
      End Select
      Return _InstalledVersion
   End Function

   Public Function IsNewerVersion() As Boolean
      Dim bIsNewer As Boolean = False
      If Not String.IsNullOrEmpty(GetLastestVersion()) AndAlso Not String.IsNullOrEmpty(GetInstalledVersion()) Then
         For c As Int32 = 0 To 3
            If miInstalledVersion(c) < miLastestVersion(c) Then
               bIsNewer = True
               Exit For
            ElseIf miInstalledVersion(c) > miLastestVersion(c) Then
               Exit For
            End If
         Next
      End If
      Return bIsNewer
   End Function

   Public Function LaunchUpdateUrl() As Boolean
      Dim bDone As Boolean = False
      ' GetUpdateUrl falls back to the default site, so this branch is normally taken.
      If Not String.IsNullOrEmpty(GetUpdateUrl()) Then
         System.Diagnostics.Process.Start(_UpdateUrl)
         bDone = True
      End If
      Return bDone
   End Function

   Private Const cKeyName As String = "Software\Contoso Labs\Office Accelerator\Update"

   ''' <summary>
   ''' True when the stored value cannot be read, is blank or not 8 characters, or is more than 14
   ''' days old. For example, 20240101 plus 14 days is January 15, so a check on January 16 returns
   ''' True.
   ''' </summary>
   Public Function IsTimeToCheckForUpdates() As Boolean
      Dim bIsTime As Boolean = False 'True when no valid last check date is stored or more than 14 days have passed since the last check date.
      Dim bRegistryIsInvalid As Boolean = False
      Try
         Dim oReg As New clsRegistry2
         Dim sLastCheckDate As String = ""
         'Read the last check date from the registry.
         oReg.SetKeyRootToCurrentUser()
         If oReg.GetKeyValue(cKeyName, myValueName, sLastCheckDate, "") Then
            If String.IsNullOrWhiteSpace(sLastCheckDate) OrElse sLastCheckDate.Length <> 8 Then
               bIsTime = True
            Else
               'Check if the last check date is invalid.
               Dim dLastCheckDate As New Date(CInt(sLastCheckDate.Substring(0, 4)), CInt(sLastCheckDate.Substring(4, 2)), CInt(sLastCheckDate.Substring(6, 2)))
               ' A date before 2023 or in the future is treated as corrupt rather than due. This
               ' branch, and any exception from parsing such as month 13, rewrites today's date in
               ' Finally and returns False, so the next check waits 14 days.
               If dLastCheckDate.Year < 2023 OrElse dLastCheckDate > Date.Now Then
                  bRegistryIsInvalid = True
               ElseIf dLastCheckDate.AddDays(14) < Date.Now Then
                  bIsTime = True
               End If
            End If
         Else
            'No last check date could be read, so it is time to check for updates.
            bIsTime = True
         End If
      Catch
         bRegistryIsInvalid = True
      Finally
         If bRegistryIsInvalid Then
            UpdateCheckForUpdatesDate()
         End If
      End Try
      Return bIsTime
   End Function

   ''' <summary>
   ''' Each application has its own value name under the shared key, so their check dates are kept
   ''' separately.
   ''' </summary>
   Private Function myValueName() As String
      Select Case _AppToUpdate
      Case AppToUpdate_Enum.Client
         Return "LastCheckDate"
      Case AppToUpdate_Enum.OutlookSync
         Return "MSOLastCheckDate"
      Case Else
         Throw New Exception("AppToUpdate is not set")
      End Select
   End Function

   Public Sub UpdateCheckForUpdatesDate()
      'Set the last check date in the registry to the current date.
      Dim oReg As New clsRegistry2
      oReg.SetKeyRootToCurrentUser()
      ' Writes eight digits, yyyyMMdd, which is the length and layout IsTimeToCheckForUpdates
      ' parses by substring.
      oReg.SetKeyValue(cKeyName, myValueName, Date.Now.ToString("yyyyMMdd"))
   End Sub


End Class
End Namespace
