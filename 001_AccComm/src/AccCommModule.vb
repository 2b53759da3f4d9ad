''' <summary>
''' Exposes window activation, sleeping, process launching, window lookup and command execution as
''' simple calls that return plain integer codes or strings. Each wrapper creates a fresh helper
''' object, copies its arguments into the helper's properties, calls one method, and translates the
''' outcome. The window lookups return 0 when the application is found and 1 when it is not, while
''' helper errors become negative values. Unexpected exceptions become fixed negative codes.
''' ExecuteCommand returns either the command's result text or a message prefixed with "ERROR:". No
''' state is kept between calls.
''' </summary>
Public Module AccCommModule

#Region " Declaration and Definition of Accpac Remote Automation Callable Tools "
    Public Sub ActivateMe()
        ' Errors are ignored, so if activating by process Id fails, activating by the main window
        ' title is still tried.
        On Error Resume Next
        Dim oCurrentProcess As Process = Process.GetCurrentProcess
        AppActivate(oCurrentProcess.Id)
        AppActivate(oCurrentProcess.MainWindowTitle)
    End Sub

    Public Sub SleepMe(ByVal iTimeInMilli As Integer) ' This makes app to be in SLEEP MODE
        On Error Resume Next
        ' Non-positive durations skip the call, because Thread.Sleep treats -1 as an infinite wait
        ' and throws on other negative values.
        If iTimeInMilli > 0 Then
            System.Threading.Thread.Sleep(iTimeInMilli)
        End If
    End Sub

    Public Function ShellExecuteOpen(ByVal FileName As String, ByVal Params As String, ByVal WorkingDirectory As String, ByVal Minimized As Boolean, ByVal WaitForInputIdle As Integer) As Integer
        Dim RetCode As Integer = 0
        Try
            Dim SA As New ShellApp
            SA.FileName = FileName
            SA.Params = Params
            SA.WorkingDirectory = WorkingDirectory
            SA.Minimized = Minimized
            SA.WaitForInputIdle = WaitForInputIdle
            RetCode = SA.ShellExecuteOpen
        Catch
            ' Any exception thrown while creating or running ShellApp becomes -101; otherwise the
            ' helper's own code is passed through unchanged.
            RetCode = -101 ' unexpected error execute open
        End Try
        Return RetCode
    End Function

    Public Function FindAppByExe(ByVal AppExeFile As String, ByVal AppActivation As Boolean) As Integer
        Dim RetCode As Integer = 0
        Try
            Dim FA As New FindApp
            FA.AppExeFile = AppExeFile
            FA.AppActivation = AppActivation

            RetCode = FA.FindAppByExe
            ' Mapping examples: 0 with no app found gives 1, and 0 with the app found stays 0. A
            ' helper code of 5 gives -5, and a negative code is returned as is.
            If RetCode = 0 Then
                If FA.AppIsFound = False Then RetCode = 1
            ElseIf RetCode > 0 Then
                RetCode = -RetCode
            End If

            FA = Nothing
        Catch ex As Exception
            RetCode = -441 ' unexpected error find app by exe
        End Try
        Return RetCode
    End Function

    Public Function FindAppByTitle(ByVal AppTitle As String, ByVal AppActivation As Boolean) As Integer
        Dim RetCode As Integer = 0
        Try
            Dim FA As New FindApp
            FA.AppTitle = AppTitle
            FA.AppActivation = AppActivation

            RetCode = FA.FindAppByTitle
            If RetCode = 0 Then
                If FA.AppIsFound = False Then RetCode = 1
            ElseIf RetCode > 0 Then
                RetCode = -RetCode
            End If

            FA = Nothing
        Catch ex As Exception
            RetCode = -442 ' unexpected error find app title
        End Try
        Return RetCode
    End Function

    Public Function ExecuteCommand(ByVal ConnectTo As String, ByVal Sender As String, ByVal Command As String, ByVal RequestType As String) As String
        ' A result of a command and this must be started with "ERROR:" then the description of error from the Result property
        Dim Result As String = ""
        Dim sErrDesc As String = ""
        Dim RetCode As Integer = 0
        Try
            Dim OA As New OAConnector
            OA.ConnectTo = ConnectTo
            OA.Sender = Sender
            OA.RequestType = RequestType
            RetCode = OA.ExecuteCommand(Command)
            If RetCode = 0 Then
                ' A zero code can still mean failure; setting RetCode to 1 makes the Finally block
                ' return "ERROR:Connection Failed".
                If OA.ConnectionFailed = True Then
                    RetCode = 1
                    sErrDesc = "Connection Failed"
                Else
                    Result = OA.Result
                End If
            Else
                sErrDesc = OA.ErrorDescription
            End If
            OA = Nothing
        Catch ex As Exception
            RetCode = -442 ' unexpected error execute command
        Finally
            If RetCode <> 0 Then
                ' Finally runs on every path. "timeout" becomes "ERROR:timeout", while
                ' "ERROR:timeout" is kept as is, so the prefix never doubles.
                Result = If(sErrDesc.StartsWith("ERROR:"), sErrDesc, "ERROR:" & sErrDesc)
            End If
        End Try
        Return Result
    End Function


    Public Function ExecuteCommandAPI(ByVal ConnectTo As String, ByVal Sender As String, ByVal Command As String) As String
        ' Same as ExecuteCommand with RequestType fixed to "api".
        Return ExecuteCommand(ConnectTo, Sender, Command, "api")
    End Function

#End Region

End Module
