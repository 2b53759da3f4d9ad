' Sends text requests to a local server process over a named pipe and returns the server's reply.
' Callers set ConnectTo, which picks the pipe name, and ServerClientName, then call
' ExecuteAPICommand or SendMessage, or their NoWait forms. Those routes clear Result and set
' RequestType. They then require a known client name that differs from the server's, and confirm
' through IsAppRunning and IsWindowLoaded that the server is up, before handing off to
' myExecuteCommand. That method connects, checks the server's greeting, writes one length-prefixed
' request and, unless told not to wait, reads one reply into Result. Outcomes come back as an
' integer code, with text in ErrorDescription.
Imports System
Imports System.Text
Imports System.Drawing
Imports System.Diagnostics
Imports System.IO
Imports System.IO.Pipes
Imports System.Runtime.InteropServices

Namespace QUAVABEX
Public MustInherit Class AccPipeClient

#Region "Class variables"

    'project prop
    Protected msErrorDescription As String = ""
    ''' <summary>
    ''' Set to True only when opening the pipe connection throws; every other failure leaves it
    ''' False, so it separates an unreachable server from errors after connecting. It is reset at
    ''' the start of each myExecuteCommand.
    ''' </summary>
    Protected mbConnectionFailed As Boolean = False

    ''' <summary>
    ''' Reply text of the last waiting request. It is cleared at the start of each call, so a NoWait
    ''' call, a skipped call or a failure leaves it empty.
    ''' </summary>
    Protected msResult As String = ""

    'project prop
    Protected mbCheckServerAppTitle As Boolean = True
    ''' <summary>
    ''' Title searched for by IsAppRunning. Nothing in this class assigns it; while it stays empty
    ''' and the title check is on, IsAppRunning returns False and no request is sent.
    ''' </summary>
    Protected msServerAppTitle As String = ""

    'project prop
    Protected mbCheckServerWindowText As Boolean = True
    Protected msServerWindowText As String = ""
    ''' <summary>
    ''' When non-empty, IsWindowLoaded matches the window text together with this module instead of
    ''' by exact text alone.
    ''' </summary>
    Protected msServerWindowAppModule As String = ""
    Protected mbServerWindowMustBeVisible As Boolean = False

    ''' <summary>
    ''' Server name as given; read back by ConnectTo and quoted in error texts.
    ''' </summary>
    Private msConnectTo As String = ""
    ''' <summary>
    ''' Pipe name derived from msConnectTo by the ConnectTo setter; an empty value makes
    ''' myExecuteCommand return -204.
    ''' </summary>
    Private msPipeName As String = ""
    Private msServerClientName As String = ""
    ''' <summary>
    ''' Request kind sent as the third colon-separated field; each call route overwrites it with
    ''' "api" or "message".
    ''' </summary>
    Private msRequestType As String = "api"

#End Region

#Region "PRIVATE CLASS FOR IO STREAMS"

    ''' <summary>
    ''' Frames strings on the pipe as a two-byte big-endian byte count followed by UTF-16
    ''' little-endian text with no byte-order mark. For "ab" the bytes are 00 04 61 00 62 00.
    ''' </summary>
    Private Class StreamString
        Private ioStream As Stream
        Private streamEncoding As UnicodeEncoding

        Public Sub New(ioStream As Stream)
            Me.ioStream = ioStream
            streamEncoding = New UnicodeEncoding(False, False)
        End Sub

        Public Function ReadString() As String
            Dim len As Integer
            ' The high byte is read first. ReadByte returns -1 at end of stream, giving -256, so a
            ' closed pipe yields an empty string.
            len = Me.ioStream.ReadByte() * 256
            If len >= 0 Then
                len += Me.ioStream.ReadByte()
                If len > 0 Then
                    Dim inBuffer As Array = Array.CreateInstance(GetType(Byte), len)
                    ' A pipe read may return fewer bytes than asked: read until the stated length has come.
                    Dim iGot As Integer = 0, iRead As Integer
                    Do While iGot < len
                        iRead = Me.ioStream.Read(inBuffer, iGot, len - iGot)
                        If iRead <= 0 Then Exit Do
                        iGot += iRead
                    Loop
                    ' If the stream ends early, the unread tail of the buffer stays zero bytes and
                    ' decodes as NUL characters.
                    Return Me.streamEncoding.GetString(inBuffer)
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Function

        ''' <summary>
        ''' Writes the two-byte length header, then the text bytes, then flushes so the whole frame
        ''' is pushed out. Returns the bytes written, header included, e.g. 6 for "ab".
        ''' </summary>
        Public Function WriteString(outString As String) As Integer
            Dim outBuffer As Byte() = Me.streamEncoding.GetBytes(outString)
            Dim len As Integer = outBuffer.Length
            If len > UInt16.MaxValue Then
                len = UInt16.MaxValue
            End If
            ' The backslash is integer division: 300 bytes gives header bytes 1 and 44.
            Me.ioStream.WriteByte(CByte(len \ 256))
            Me.ioStream.WriteByte(CByte(len And 255))
            Me.ioStream.Write(outBuffer, 0, outBuffer.Length)
            Me.ioStream.Flush()
            Return outBuffer.Length + 2
        End Function

    End Class 'End Private Class

#End Region

#Region "Properties"

    Public Property CheckServerAppTitle() As Boolean
        Get
            Return mbCheckServerAppTitle
        End Get
        Set(value As Boolean)
            mbCheckServerAppTitle = value
        End Set
    End Property

    Public Property CheckServerWindowText() As Boolean
        Get
            Return mbCheckServerWindowText
        End Get
        Set(value As Boolean)
            mbCheckServerWindowText = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the server name also chooses the pipe. Three known server names map to fixed pipe
    ''' names, compared in lower case, and any other value is used as the pipe name itself. A
    ''' Nothing value throws in ToLower; the exception is swallowed and the pipe name stays empty.
    ''' </summary>
    Public Property ConnectTo() As String
        Get
            Return msConnectTo
        End Get
        Set(value As String)
            Try
                msConnectTo = value
                msPipeName = ""

                Select Case msConnectTo.ToLower()
                    Case "oapbserver"
                        msPipeName = "oapipepb"
                    Case "oacalserver"
                        msPipeName = "oapipecal"
                    Case "oasyncmsoserver"
                        msPipeName = "oapipesyncmso"
                    Case Else
                        msPipeName = msConnectTo
                End Select
            Catch ex As Exception
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Name this process presents as a client, chosen from its assembly name compared in lower
    ''' case. Any unlisted assembly gives an empty string, which makes both call routes do nothing
    ''' and return 0.
    ''' </summary>
    Public ReadOnly Property MyClientName() As String
        Get
            Dim m = ""
            Select Case My.Application.Info.AssemblyName.ToLower()
                Case "oadbook"
                    m = "oapb"
                Case "oacal"
                    m = "oacal"
                Case "acctomso"
                    m = "oasyncmso"
                Case "selveno"
                    m = "oacit"
                Case "bdsclient2"
                    m = "bdsclient2"
            End Select
            Return m
        End Get
    End Property
    Public Property ServerClientName() As String
        Get
            Return msServerClientName
        End Get
        Set(value As String)
            msServerClientName = value
        End Set
    End Property
    Public Property RequestType() As String
        Get
            Return msRequestType
        End Get
        Set(value As String)
            msRequestType = value
        End Set
    End Property
    Public ReadOnly Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
    End Property

    Public ReadOnly Property ConnectionFailed() As Boolean
        Get
            Return mbConnectionFailed
        End Get
    End Property

    Public ReadOnly Property Result() As String
        Get
            Return msResult
        End Get
    End Property

#End Region

#Region "Calls"

    'message
    Public Function SendMessage(
        sMessage As String,
        Optional sToUserID As String = "",
        Optional sParam1 As String = "",
        Optional sParam2 As String = "",
        Optional sParam3 As String = "") As Integer

        ' Waits for the server's reply, which lands in Result.
        Return mySendMessageNoWait(False, sMessage, sToUserID, sParam1, sParam2, sParam3)
    End Function
    Public Function SendMessageNoWait(
        sMessage As String,
        Optional sToUserID As String = "",
        Optional sParam1 As String = "",
        Optional sParam2 As String = "",
        Optional sParam3 As String = "") As Integer

        ' Sends without reading a reply, so Result stays empty.
        Return mySendMessageNoWait(True, sMessage, sToUserID, sParam1, sParam2, sParam3)
    End Function

    'executeAPICommand
    Public Function ExecuteAPICommand(
        sCommand As String) As Integer

        Return myExecuteAPICommand(False, sCommand)
    End Function
    Public Function ExecuteAPICommandNoWait(
        sCommand As String) As Integer

        Return myExecuteAPICommand(True, sCommand)
    End Function

    'other
    Public Function IsApplicationRunning() As Boolean
        ' Goes through the overridable check, so an override of IsAppRunning changes this answer
        ' too.
        Return IsAppRunning()
    End Function

#End Region


#Region "Privates"

    ''' <summary>
    ''' Joins the message and its four extra fields with character code 1 between them: "hi" to user
    ''' "u1" with no params becomes "hi" + chr1 + "u1" + chr1 + chr1 + chr1. Returns 0 without
    ''' sending when the client names are missing or equal, the message is empty or the server
    ''' checks fail. Any exception gives -88, with its text in ErrorDescription.
    ''' </summary>
    Private Function mySendMessageNoWait(bNoWait As Boolean,
                                     sMessage As String,
                                     Optional sToUserID As String = "",
                                     Optional sParam1 As String = "",
                                     Optional sParam2 As String = "",
                                     Optional sParam3 As String = "") As Integer
        Try
            msResult = ""
            ' Set before the checks so that myExecuteCommand sends "message" as the request kind.
            RequestType = "message"

            If ServerClientName.Length > 0 And MyClientName.Length > 0 And ServerClientName <> MyClientName And sMessage.Length > 0 Then
                If IsAppRunning() AndAlso IsWindowLoaded() Then
                    Dim sCommand As String = ""
                    sCommand = sMessage & Convert.ToChar(1) & sToUserID & Convert.ToChar(1) & sParam1 & Convert.ToChar(1) & sParam2 & Convert.ToChar(1) & sParam3
                    Return myExecuteCommand(sCommand, bNoWait)
                End If
            End If
        Catch ex As Exception
            msErrorDescription = ex.ToString()
            Return -88
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same gatekeeping as the message route, but sends the command text unchanged with request
    ''' kind "api". It has no exception handler of its own, so an exception raised directly in it
    ''' reaches the caller.
    ''' </summary>
    Private Function myExecuteAPICommand(bNoWait As Boolean,
                                         sCommand As String) As Integer

        msResult = ""
        RequestType = "api"

        If ServerClientName.Length > 0 And MyClientName.Length > 0 And ServerClientName <> MyClientName And sCommand.Length > 0 Then
            If IsAppRunning() AndAlso IsWindowLoaded() Then
                Return myExecuteCommand(sCommand, bNoWait)
            End If
        End If

        Return 0
    End Function

#End Region


#Region "Checks if can execute"

    'check if app is running before sending a command
    Protected Overridable Function IsAppRunning() As Boolean
        ' Returns True without looking when the check is off and False when no title is set;
        ' otherwise it returns the finder's result. A nonzero finder return or any exception
        ' counts as not running.
        Dim b As Boolean = False
        Try
            'if not stated, return true to make a call
            If mbCheckServerAppTitle = False Then
                b = True
                Exit Try
            End If

            If msServerAppTitle.Length > 0 Then
                Dim myAppFinder As New AccAppFinder()
                If myAppFinder.FindAppByTitle(msServerAppTitle, False) = 0 Then
                    b = myAppFinder.AppIsFound
                End If
            End If
        Catch ex As Exception
        End Try
        Return b
    End Function

    'check if the server window is loaded
    Protected Overridable Function IsWindowLoaded() As Boolean
        ' Returns True when the check is off and False when no window text is set. Otherwise it
        ' matches by module when one is set, or else by exact text, each honouring
        ' mbServerWindowMustBeVisible. Nonzero finder returns and exceptions give False.
        Dim b As Boolean = False
        Try
            'if not stated, return true to make a call
            If mbCheckServerWindowText = False Then
                b = True
                Exit Try
            End If

            If msServerWindowText.Length > 0 Then
                Dim myAppWindowFinder As New AccAppWindowFinder()
                If msServerWindowAppModule.Length > 0 Then
                    If myAppWindowFinder.FindWindowByAppModule(msServerWindowText, msServerWindowAppModule, False, mbServerWindowMustBeVisible) = 0 Then
                        b = myAppWindowFinder.WindowIsFound
                    End If
                Else
                    If myAppWindowFinder.FindWindowOnlyExact(msServerWindowText, mbServerWindowMustBeVisible, True) = 0 Then
                        b = myAppWindowFinder.WindowIsFound
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
        Return b
    End Function

#End Region

    'execute command on the server
    Protected Function myExecuteCommand(sCommand As String, bNoWait As Boolean) As Integer

        ' The result is the implicit function variable, starting at 0, and each stage runs only
        ' while it is still 0. Codes: -201 to -204 for missing settings, -101 for a failed
        ' connect, -103 for a wrong greeting, -102 for an exception while talking, -501 for any
        ' other exception and 0 for success.
        Try
            Dim pipeClient As NamedPipeClientStream = Nothing
            Dim bPipeClientInited As Boolean = False
            Dim pipeClientSS As StreamString = Nothing

            msErrorDescription = ""
            mbConnectionFailed = False

            If msConnectTo.Length = 0 Then
                myExecuteCommand = -201
                msErrorDescription = "ConnectTo value is missing."
            ElseIf msServerClientName.Length = 0 Then
                myExecuteCommand = -202
                msErrorDescription = "Client value is missing."
            ElseIf msRequestType.Length = 0 Then
                myExecuteCommand = -203
                msErrorDescription = "RequestType value is missing."
            ElseIf msPipeName.Length = 0 Then
                myExecuteCommand = -204
                msErrorDescription = "ConnectTo value is invalid: " & msConnectTo
            End If

            If myExecuteCommand = 0 Then
                'connect
                Try
                    pipeClient = New NamedPipeClientStream(".", msPipeName, PipeDirection.InOut, PipeOptions.None)
                    bPipeClientInited = True
                    ' Waits at most 500 ms for the server to accept.
                    pipeClient.Connect(500)
                Catch e As Exception
                    mbConnectionFailed = True
                    myExecuteCommand = -101
                    msErrorDescription = "Unable to connect to the server " & msConnectTo & ". " & e.ToString()
                End Try
            End If

            If myExecuteCommand = 0 Then
                Try
                    pipeClientSS = New StreamString(pipeClient)
                    'Validate the server
                    Dim s As String = pipeClientSS.ReadString()

                    ' The server speaks first, naming its pipe; any other greeting stops the
                    ' request before anything is written.
                    If s = "I am " & msPipeName Then
                        Dim sOption As String
                        If bNoWait Then
                            ' Both forms of the option prefix end in character code 0, which
                            ' separates it from the body; "NOWAIT" marks that this side will not
                            ' read a reply.
                            sOption = "NOWAIT" & Convert.ToChar(0)
                        Else
                            sOption = Convert.ToChar(0)
                        End If

                        'execute command
                        Dim fvMainModule = Process.GetCurrentProcess().MainModule
                        ' The payload is the option, this executable's module name, the client
                        ' name, the request kind and the command, the last four joined by colons,
                        ' e.g. chr0 + "app.exe:oacal:api:cmd".
                        pipeClientSS.WriteString(sOption & fvMainModule.ModuleName & ":" & msServerClientName & ":" & msRequestType & ":" & sCommand)

                        If Not bNoWait Then
                            'Read response
                            msResult = pipeClientSS.ReadString()
                        End If
                    Else
                        myExecuteCommand = -103
                        msErrorDescription = "AccPipeClient: Unable to verify the server " & msConnectTo & "."
                    End If
                Catch e As Exception
                    myExecuteCommand = -102
                    msErrorDescription = "AccPipeClient: Unable to read from the server " & msConnectTo & ". " & e.ToString()
                End Try
            End If

            ' Closes the pipe on every path that created it, including failed connects and failed
            ' exchanges.
            Try
                'Close pipe
                If bPipeClientInited Then pipeClient.Close()
            Catch ex As Exception
            End Try
            pipeClientSS = Nothing
            pipeClient = Nothing
        Catch e As Exception
            msErrorDescription = "AccPipeClient: Unable to execute command. " & e.ToString()
            Return -501
        End Try
    End Function

End Class
End Namespace
