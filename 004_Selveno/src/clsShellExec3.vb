Public Class clsShellExec3

    'Converted from VB6 to VB.Net
    'Has been updated to include process checking and recording
    'of Shell errors.

    Private msErrorDescription As String = ""
    Private miShelledProcessID As Integer

#Region "   -----   Properties  -----"
    Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
        Set(ByVal Value As String)
            msErrorDescription = Value
        End Set
    End Property

    ReadOnly Property ShelledProcessID() As Integer
        Get
            Return miShelledProcessID
        End Get
    End Property

#End Region

    'Executes a file using the default window size of the system.
    'Either provide the full path to the file or change directory on the host to the directory containing the file.
    'Most Windows executables will run, in addition to any files associated with the system
    'Returns 0 on success or a negative error code; the process id is available in ShelledProcessID
    Function ShellNoFocus(ByVal sFile As String, Optional ByVal sParams As String = "") As Integer

        Dim liRetVal As Integer

        On Error GoTo ShellError
        miShelledProcessID = 0
        ' A Nothing file name fails here and is reported through ShellError as -365, not -101.
        If sFile.Length = 0 Then
            liRetVal = -101
            msErrorDescription = "Unable to launch the file. FileName is blank."
            GoTo ExitRoutine
        End If

        'Add quotes to the start and end of the filepath
        Dim sCommand = """" + sFile + """"
        If sParams.Length > 0 Then
            sCommand += " " + sParams
        End If
        'Execute the command and open it without focus in a normal window
        miShelledProcessID = Shell(sCommand, AppWinStyle.NormalNoFocus)

ExitRoutine:
        On Error Resume Next
        ' liRetVal starts at 0, so reaching here without an error returns success.
        ShellNoFocus = liRetVal
        Exit Function

ShellError:
        msErrorDescription = "Unable to launch file: " & sFile & Environment.NewLine & Err.Description
        liRetVal = -365
        Resume ExitRoutine
    End Function

    'Same as StartProcessAndWait but calls a method that does not wait for the shell to complete
    'Returns 0 on success or a negative error code; the process id is available in ShelledProcessID
    Function ShellExecuteOpen2(ByVal sFile As String, Optional ByVal sParams As String = "", Optional ByVal sDirectory As String = "") As Integer
        Return myShellExecuteOpen(sFile, sParams, sDirectory, 0)
    End Function

    'This function opens the command line to execute the command line specified and will wait in the current process
    'for the number of seconds requested
    'Executes a file using the default window size of the system.
    'Either provide the full path to the file or change directory on the host to the directory containing the file.
    'Most Windows executables will run, in addition to any files associated with the system
    'Returns 0 on success or a negative error code; the process id is available in ShelledProcessID
    Function StartProcessAndWait(ByVal iWaitTimeInSeconds As Integer, ByVal sFile As String, Optional ByVal sParams As String = "", Optional ByVal sDirectory As String = "") As Integer
        Return myShellExecuteOpen(sFile, sParams, sDirectory, iWaitTimeInSeconds)
    End Function

    Private Function myShellExecuteOpen(ByVal sFile As String, ByVal sParams As String, ByVal sDirectory As String, ByVal iWaitTimeInSeconds As Integer) As Integer

        Dim liRetVal As Integer

        On Error GoTo ShellError
        miShelledProcessID = 0
        ' This also treats Nothing and whitespace-only names as -101.
        If String.IsNullOrWhiteSpace(sFile) Then
            liRetVal = -101
            msErrorDescription = "Unable to launch the file. FileName is blank."
            GoTo ExitRoutine
        End If

        Dim oProcess = New System.Diagnostics.Process

        With oProcess.StartInfo
            .FileName = sFile
            ' Shell execution lets a document open in its associated program. It requires output
            ' redirection to stay off.
            .UseShellExecute = True
            .RedirectStandardOutput = False

            'Set the arguments as a string
            .Arguments = sParams

            'Set the start directory
            .WorkingDirectory = sDirectory
        End With
        ' Start can return False without an error when no new process is created. The result is
        ' then 0, with ShelledProcessID 0.
        Dim bSuccess = oProcess.Start()

        If bSuccess Then
            miShelledProcessID = oProcess.Id
            If iWaitTimeInSeconds > 0 Then
                Dim Wait = Now.AddSeconds(iWaitTimeInSeconds)
                ' Polls every 100 ms, so 5 seconds is about 50 checks. A timeout neither stops the
                ' process nor changes the return value. DoEvents lets UI events run meanwhile,
                ' including ones that call this object again.
                While Wait > Now And Not oProcess.HasExited
                    System.Windows.Forms.Application.DoEvents()
                    System.Threading.Thread.Sleep(100)
                End While
            End If
        End If

ExitRoutine:
        On Error Resume Next
        If oProcess IsNot Nothing Then oProcess.Dispose()
        oProcess = Nothing
        myShellExecuteOpen = liRetVal
        Exit Function

ShellError:
        msErrorDescription = "Unable to launch file: " & sFile & Environment.NewLine & Err.Description
        ' Differs from ShellNoFocus's -365, so callers can tell which path failed.
        liRetVal = -364
        Resume ExitRoutine

    End Function

End Class
'------------------------------------------------------------------------------
