Imports System.Threading.Thread
Namespace QUAVABEX

''' <summary>
''' Starts files or programs and records the process ID in ShelledProcessID, which stays 0 when
''' nothing was started.
''' </summary>
Public Class clsShellExec3

  Private msErrorDescription As String = ""
  Private miShelledProcessID As Integer

  Public Property ErrorDescription As String
    Get
      Return msErrorDescription
    End Get
    Set(value As String)
      msErrorDescription = value
    End Set
  End Property

  Public ReadOnly Property ShelledProcessID As Integer
    Get
      Return miShelledProcessID
    End Get
  End Property

  ''' <summary>
  ''' Returns 0 after launching, -101 for a blank name and -365 on a launch error.
  ''' </summary>
  Public Function ShellNoFocus(sFile As String, Optional sParams As String = "") As Integer
    Dim lResult As Integer

    On Error GoTo PROC_ERR

    miShelledProcessID = 0

    If sFile.Length = 0 Then
      lResult = -101
      msErrorDescription = "Unable to launch the file. FileName is blank."
    Else
      ' The path is quoted so that spaces in it are not read as the start of arguments. sParams is
      ' appended unquoted.
      Dim sShell As String = """" & sFile & """"
      Dim sHost As String = myMonoHost(sFile)
      If sHost.Length > 0 Then sShell = """" & sHost & """ " & sShell
      If sParams.Length > 0 Then
        sShell &= " " & sParams
      End If
      ' With Wait set to False, Shell returns at once with the new process ID.
      miShelledProcessID = Shell(sShell, AppWinStyle.NormalNoFocus, False, -1)
    End If

PROC_EXIT:
    On Error Resume Next
    Return lResult

PROC_ERR:
    msErrorDescription = "Unable to launch file: " & sFile & System.Environment.NewLine & Err.Description
    lResult = -365
    Resume PROC_EXIT
  End Function

  Public Function ShellExecuteOpen2(sFile As String, Optional sParams As String = "", Optional sDirectory As String = "") As Integer
    Return myShellExecuteOpen(sFile, sParams, sDirectory, 0)
  End Function

  Public Function StartProcessAndWait(iWaitTimeInSeconds As Integer, sFile As String,
                                      Optional sParams As String = "",
                                      Optional sDirectory As String = "") As Integer
    Return myShellExecuteOpen(sFile, sParams, sDirectory, iWaitTimeInSeconds)
  End Function

  ''' <summary>
  ''' Returns 0 whether or not the wait ran out, -101 for a blank name and -364 on error. If Start
  ''' reports that no new process was started, the ID stays 0.
  ''' </summary>
  Private Function myShellExecuteOpen(sFile As String, sParams As String, sDirectory As String, iWaitTimeInSeconds As Integer) As Integer
    Dim lResult As Integer

    On Error GoTo PROC_ERR

    miShelledProcessID = 0

    Dim oProcess As System.Diagnostics.Process

    If String.IsNullOrWhiteSpace(sFile) Then
      lResult = -101
      msErrorDescription = "Unable to launch the file. FileName is blank."
    Else
      oProcess = New System.Diagnostics.Process()
      Dim sHost As String = myMonoHost(sFile)
      With oProcess.StartInfo
        .FileName = sFile
        .UseShellExecute = True
        .RedirectStandardOutput = False
        .Arguments = sParams
        .WorkingDirectory = sDirectory
        ' Under Mono a document, folder or URL (https:, tel:, mailto:) is not opened through the
        ' shell, so it goes to the desktop's opener; a program (.exe) starts under the copy of mono
        ' named after it where there is one (myMonoHost), else as it is.
        If Environment.OSVersion.Platform <> PlatformID.Win32NT AndAlso Not sFile.Trim(""""c).EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then
          .FileName = "xdg-open"
          .Arguments = """" & sFile.Trim(""""c) & """"
          .UseShellExecute = False
        ElseIf sHost.Length > 0 Then
          .Arguments = """" & sFile.Trim(""""c) & """ " & sParams
          .FileName = sHost
          .UseShellExecute = False
        End If
      End With

      If oProcess.Start Then
        miShelledProcessID = oProcess.Id
        If iWaitTimeInSeconds > 0 Then
          Dim dtEnd As Date = Now.AddSeconds(iWaitTimeInSeconds)
          ' Polls every 100 ms and calls DoEvents so the window keeps responding. The loop ends at
          ' the deadline even if the process is still running.
          Do While dtEnd > Now And Not oProcess.HasExited
            System.Windows.Forms.Application.DoEvents()
            Sleep(100)
          Loop
        End If
      End If

    End If

PROC_EXIT:
    On Error Resume Next
    If oProcess IsNot Nothing Then oProcess.Dispose()
    oProcess = Nothing
    Return lResult

PROC_ERR:
    msErrorDescription = "Unable to launch file: " & sFile & System.Environment.NewLine & Err.Description
    lResult = -364
    Resume PROC_EXIT
  End Function

  ''' <summary>
  ''' Under Mono a program (.exe) runs under the copy of mono that starts it, and so under that copy's
  ''' process name. Returns the copy named after the program beside the one running this process
  ''' (run.sh makes them in run/host/), which gives it its own name, or "" where there is none.
  ''' </summary>
  Private Function myMonoHost(sFile As String) As String
    Dim sHost As String = ""
    If Environment.OSVersion.Platform <> PlatformID.Win32NT Then
      sHost = IO.Path.Combine(IO.Path.GetDirectoryName(System.Diagnostics.Process.GetCurrentProcess.MainModule.FileName), IO.Path.GetFileName(sFile.Trim(""""c)))
      If Not IO.File.Exists(sHost) Then sHost = ""
    End If
    Return sHost
  End Function

End Class  ' clsShellExec3

End Namespace
