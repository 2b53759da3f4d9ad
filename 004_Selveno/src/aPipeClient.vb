' Sends commands and messages to another local process over a named pipe and keeps the outcome in
' Result, ErrorDescription and ConnectionFailed. A subclass constructor fills in the server
' settings and sets ConnectTo, which picks the pipe name. Each public send method then sets
' RequestType and checks that both client names are known and different and that the server
' process and its window can be found, before handing a command string to myExecuteCommand. That
' method connects, checks the server's greeting, writes one framed request and, unless told not to
' wait, reads one framed reply, using StreamString for the framing in both directions.
Imports System.IO
Imports System.IO.Pipes
Imports System.Text

''' <summary>
''' Settings for ConnectTo "oapbserver", which maps to pipe "oapipepb"; only the window check is
''' active, and the window is looked up by its text within the named module.
''' </summary>
Public Class AccPipeClientToPB : Inherits AccPipeClient

    Public Sub New()
        MyBase.ServerClientName = "oapb"
        MyBase.mbCheckServerAppTitle = False
        MyBase.msServerAppTitle = "Office Accelerator Phone Book"
        MyBase.mbCheckServerWindowText = True
        MyBase.msServerWindowText = "Office Accelerator Phone Book"
        MyBase.mbServerWindowMustBeVisible = True
        MyBase.msServerWindowAppModule = "oadbook.exe"
        ' Set through the property, after the other fields, so that its setter derives the pipe
        ' name.
        MyBase.ConnectTo = "oapbserver"
    End Sub

End Class


Public MustInherit Class AccPipeClient

    ''' <summary>
    ''' Result is cleared by each send method, while the error text and the failure flag are cleared
    ''' when myExecuteCommand starts.
    ''' </summary>
    Protected msErrorDescription As String = ""
    Protected mbConnectionFailed As Boolean = False
    Protected msResult As String = ""

    ''' <summary>
    ''' When a check flag is False, the matching test in IsAppRunning or IsWindowLoaded passes
    ''' without looking for the server.
    ''' </summary>
    Protected mbCheckServerAppTitle As Boolean = True
    Protected msServerAppTitle As String = ""

    Protected mbCheckServerWindowText As Boolean = True
    Protected msServerWindowText As String = ""
    Protected msServerWindowAppModule As String = ""
    Protected mbServerWindowMustBeVisible As Boolean = False

    Private msConnectTo As String = ""
    ''' <summary>
    ''' Set only by the ConnectTo setter; left empty, it makes myExecuteCommand return -204.
    ''' </summary>
    Private msPipeName As String
    Private msServerClientName As String = ""
    ''' <summary>
    ''' Sent as the third header field; each send method overwrites it with "api" or "message"
    ''' before sending.
    ''' </summary>
    Private msRequestType As String = "api"

    Public Sub New()
        msPipeName = ""
    End Sub

    Public Property CheckServerAppTitle As Boolean
        Get
            Return mbCheckServerAppTitle
        End Get
        Set(ByVal value As Boolean)
            mbCheckServerAppTitle = value
        End Set
    End Property

    Public Property CheckServerWindowText As Boolean
        Get
            Return mbCheckServerWindowText
        End Get
        Set(ByVal value As Boolean)
            mbCheckServerWindowText = value
        End Set
    End Property

    Public Property ConnectTo As String
        Get
            Return msConnectTo

        End Get
        Set(ByVal value As String)
            Try
                msConnectTo = value
                msPipeName = ""
                ' Three known server names map to fixed pipe names, matched without regard to
                ' case, and any other value is used unchanged as the pipe name: "OACALServer"
                ' gives "oapipecal", while "mypipe" gives "mypipe".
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
    ''' Identifies this process from its assembly name; an unlisted name gives "", and then every
    ''' send method skips sending.
    ''' </summary>
    Public ReadOnly Property MyClientName As String
        Get
            Dim sResult As String = ""
            Select Case My.Application.Info.AssemblyName.ToLower()
                Case Is = "oadbook"
                    sResult = "oapb"
                Case Is = "oacal"
                    sResult = "oacal"
                Case Is = "acctomso"
                    sResult = "oasyncmso"
                Case Is = "selveno"
                    sResult = "oacit"
                Case Is = "bdsclient2"
                    sResult = "bdsclient2"
            End Select
            Return sResult
        End Get
    End Property

    Public Property ServerClientName As String
        Get
            Return msServerClientName
        End Get
        Set(ByVal value As String)
            msServerClientName = value
        End Set
    End Property

    Public Property RequestType As String
        Get
            Return msRequestType
        End Get
        Set(ByVal value As String)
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

    ''' <summary>
    ''' The waiting variants read a reply into Result; the NoWait variants return as soon as the
    ''' request is written.
    ''' </summary>
    Public Function SendMessage(ByVal sMessage As String, Optional ByVal sToUserID As String = "", Optional ByVal sParam1 As String = "", Optional ByVal sParam2 As String = "", Optional ByVal sParam3 As String = "") As Int32
        Return mySendMessageNoWait(False, sMessage, sToUserID, sParam1, sParam2, sParam3)
    End Function

    Public Function SendMessageNoWait(ByVal sMessage As String, Optional ByVal sToUserID As String = "", Optional ByVal sParam1 As String = "", Optional ByVal sParam2 As String = "", Optional ByVal sParam3 As String = "") As Int32
        Return mySendMessageNoWait(True, sMessage, sToUserID, sParam1, sParam2, sParam3)
    End Function
    Public Function ExecuteAPICommand(ByVal sCommand As String) As Int32
        Return myExecuteAPICommand(False, sCommand)
    End Function

    Public Function ExecuteAPICommandNoWait(ByVal sCommand As String) As Int32
        Return myExecuteAPICommand(True, sCommand)
    End Function

    ' Is the application running?
    Public Function IsApplicationRunning() As Boolean
        Return IsAppRunning()
    End Function


    ''' <summary>
    ''' Returns -88 if building the request throws, and otherwise the code from myExecuteCommand;
    ''' when any precondition fails, nothing is sent and the function ends without a Return,
    ''' yielding 0.
    ''' </summary>
    Private Function mySendMessageNoWait(ByVal bNoWait As Boolean, ByVal sMessage As String, Optional ByVal sToUserID As String = "", Optional ByVal sParam1 As String = "", Optional ByVal sParam2 As String = "", Optional ByVal sParam3 As String = "") As Int32

        Try
            Me.msResult = ""

            Me.RequestType = "message"

            ' The two client names must differ, so a process never sends to a server that carries
            ' its own client name.
            If Me.ServerClientName.Length > 0 And Me.MyClientName.Length > 0 _
                And Me.ServerClientName <> Me.MyClientName And sMessage.Length > 0 _
                Then

                ' Is the application running?
                If Me.IsAppRunning() Then

                    ' Is the main window visible ?
                    If Me.IsWindowLoaded() Then

                        ' Execute the Command
                        Dim sCommand As String = ""
                        ' The fields are joined with the character whose code is 1, in the order
                        ' message, recipient and three parameters; empty optional values still
                        ' keep their separators, so "hello" with no options becomes hello followed
                        ' by four separators.
                        sCommand = sMessage & System.Convert.ToChar(1) & sToUserID & System.Convert.ToChar(1) & sParam1 & System.Convert.ToChar(1) & sParam2 & System.Convert.ToChar(1) & sParam3

                        Return Me.myExecuteCommand(sCommand, bNoWait)

                    End If        ' If Me.IsWindowLoaded()
                End If        'If Me.IsAppRunning()
            End If
        Catch ex As Exception
            Me.msErrorDescription = ex.ToString()
            Return -88
        End Try

    End Function

    ''' <summary>
    ''' Runs the same checks as the message path but forwards the command text unchanged with
    ''' request type "api"; if a check fails, nothing is sent and the function yields 0.
    ''' </summary>
    Private Function myExecuteAPICommand(ByVal bNoWait As Boolean, ByVal sCommand As String) As Int32

        Me.msResult = ""

        Me.RequestType = "api"

        If Me.ServerClientName.Length > 0 And Me.MyClientName.Length > 0 _
        And Me.ServerClientName <> Me.MyClientName And sCommand.Length > 0 _
        Then

            ' Is the application running?
            If Me.IsAppRunning() Then

                ' Is the main window visible ?
                If Me.IsWindowLoaded() Then

                    ' Execute the Command
                    Return Me.myExecuteCommand(sCommand, bNoWait)

                End If

            End If

        End If


    End Function

    ' Is the application running?
    Protected Overridable Function IsAppRunning() As Boolean

        ' False unless the check is disabled, or the finder returns 0 and reports the application
        ' found; an empty title or any exception also gives False.
        Dim bReturn As Boolean = False

        Try
            If Me.mbCheckServerAppTitle = False Then
                bReturn = True
            Else
                If Me.msServerAppTitle.Length > 0 Then
                    Dim aFinder As New AccAppFinder
                    If aFinder.FindAppByTitle(Me.msServerAppTitle, False) = 0 Then
                        bReturn = aFinder.AppIsFound
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

        Return bReturn

    End Function

    ' Is the main window of the server visible ?
    Protected Overridable Function IsWindowLoaded() As Boolean

        ' With a module name set, the window is searched by its text within that module, otherwise
        ' by exact text alone; the must-be-visible flag applies in both cases, and any exception
        ' leaves the result False.
        Dim bReturn As Boolean = False

        Try

            If Me.mbCheckServerWindowText = False Then

                bReturn = True

            Else

                If Me.msServerWindowText.Length > 0 Then
                    Dim aFinder As New AccAppWindowFinder
                    If msServerWindowAppModule.Length > 0 Then
                        If aFinder.FindWindowByAppModule(Me.msServerWindowText, msServerWindowAppModule, False, mbServerWindowMustBeVisible) = 0 Then
                            bReturn = aFinder.WindowIsFound
                        End If
                    Else
                        If aFinder.FindWindowOnlyExact(Me.msServerWindowText, mbServerWindowMustBeVisible, True) = 0 Then
                            bReturn = aFinder.WindowIsFound
                        End If
                    End If
                End If

            End If

        Catch ex As Exception

        End Try

        Return bReturn

    End Function

    ''' <summary>
    ''' Return codes: 0 for success, -201 to -204 for missing or invalid settings, -101 when the
    ''' pipe cannot connect (ConnectionFailed is then True), -103 when the greeting does not match,
    ''' -102 when reading or writing fails, and -501 for anything else.
    ''' </summary>
    Protected Function myExecuteCommand(ByVal sCommand As String, ByVal bNoWait As Boolean) As Int32

        Try
            Dim pipeClient As NamedPipeClientStream = Nothing
            Dim bCreated As Boolean = False
            Dim ss As StreamString = Nothing

            Me.msErrorDescription = ""
            Me.mbConnectionFailed = False

            Dim iReturn As Int32 = 0

            ' The settings are checked in order, and only the first missing one is reported.
            If Me.msConnectTo.Length = 0 Then
                iReturn = -201
                Me.msErrorDescription = "ConnectTo value is missing."
            ElseIf Me.msServerClientName.Length = 0 Then
                iReturn = -202
                Me.msErrorDescription = "Client value is missing."
            ElseIf Me.msRequestType.Length = 0 Then
                iReturn = -203
                Me.msErrorDescription = "RequestType value is missing."
            ElseIf Me.msPipeName.Length = 0 Then
                iReturn = -204
                Me.msErrorDescription = "ConnectTo value is invalid: " & Me.msConnectTo
            End If

            If iReturn = 0 Then

                ' Setup our connection
                Try
                    ' "." names the local machine; the pipe is opened in both directions because
                    ' the client reads the greeting and the reply and writes the request.
                    pipeClient = New NamedPipeClientStream(".", Me.msPipeName, PipeDirection.InOut, PipeOptions.None)
                    bCreated = True
                    ' Try to connect. Timout after 0.5 seconds (Give up if taking longer)
                    pipeClient.Connect(500)
                Catch ex As Exception
                    Me.mbConnectionFailed = True
                    iReturn = -101
                    Me.msErrorDescription = "Unable to connect to the server " & Me.msConnectTo & ". " & ex.ToString()
                End Try

            End If


            ' Setup our incoming/outgoing buffer
            If iReturn = 0 Then
                Try
                    ss = New StreamString(pipeClient)

                    ' Validate the server's signature string
                    Dim serverName As String = ss.ReadString()
                    If serverName = "I am " & Me.msPipeName Then

                        ' Send the command to the server
                        Dim sAutomation As String = ""
                        If bNoWait Then
                            ' The header begins with a marker ending in Chr(0); "NOWAIT" before it
                            ' marks a request whose reply this client will not read.
                            sAutomation = "NOWAIT" & Chr(0)
                        Else
                            sAutomation = Chr(0)
                        End If
                        Dim aModule As ProcessModule = Process.GetCurrentProcess.MainModule
                        ' The request joins the marker, this process's main module file name, the
                        ' server client name, the request type and the command with colons, so a
                        ' waiting api call reads as Chr(0), then module:client:api:command.
                        ss.WriteString(sAutomation & aModule.ModuleName & ":" & Me.msServerClientName & ":" & Me.msRequestType & ":" & sCommand)

                        If bNoWait = False Then

                            ' Read the result from the server.
                            Me.msResult = ss.ReadString()

                        End If

                    Else
                        iReturn = -103
                        Me.msErrorDescription = "AccPipeClient: Unable to verify the server " & Me.msConnectTo & "."
                    End If

                Catch ex As Exception
                    iReturn = -102
                    Me.msErrorDescription = "AccPipeClient: Unable to read from the server " & Me.msConnectTo & ". " & ex.ToString()
                End Try
            End If


            Try
                If bCreated Then
                    ' The pipe is closed whenever it was created, including after a failed connect
                    ' or a failed handshake.
                    pipeClient.Close()
                End If
            Catch
            End Try

            ss = Nothing
            pipeClient = Nothing

            Return iReturn

        Catch ex As Exception
            Me.msErrorDescription = "AccPipeClient: Unable to execute command. " & ex.ToString()
            Return -501
        End Try

    End Function

    ' Defines the data protocol for reading and writing strings on our stream
    Private Class StreamString
        Private ioStream As Stream
        Private streamEncoding As UnicodeEncoding

        Public Sub New(ByVal ioStream As Stream)
            Me.ioStream = ioStream
            ' Little-endian UTF-16 without a byte order mark, so each character takes two bytes
            ' and the length prefix counts bytes, not characters.
            streamEncoding = New UnicodeEncoding(False, False)
        End Sub

        ''' <summary>
        ''' Reads a two-byte length, high byte first, then that many bytes of text; ReadByte returns
        ''' -1 at the end of the stream, so an already closed stream gives -256 here and returns "".
        ''' </summary>
        Public Function ReadString() As String
            Dim len As Integer
            len = ioStream.ReadByte() * 256
            If len >= 0 Then
                len += ioStream.ReadByte()
                If len > 0 Then
                    ' A prefix of bytes 0 and 10 gives a length of 10, which holds five
                    ' characters.
                    Dim inBuffer(len - 1) As Byte
                    ' A pipe read may return fewer bytes than asked: read until the stated length has come.
                    Dim iGot As Integer = 0, iRead As Integer
                    Do While iGot < len
                        iRead = ioStream.Read(inBuffer, iGot, len - iGot)
                        ' If the stream ends early, the loop stops and the unfilled tail of the
                        ' buffer stays as zero bytes, which decode as null characters.
                        If iRead <= 0 Then Exit Do
                        iGot += iRead
                    Loop
                    Return streamEncoding.GetString(inBuffer)
                Else
                    Return ""
                End If
            Else
                Return ""
            End If

        End Function

        ''' <summary>
        ''' Writes the byte count as two bytes, high byte first, then the encoded text, and returns
        ''' the total bytes written including the prefix: "hi" encodes to 4 bytes, so it writes 0
        ''' and 4, then the text, and returns 6.
        ''' </summary>
        Public Function WriteString(ByVal outString As String) As Integer
            Dim outBuffer() As Byte = streamEncoding.GetBytes(outString)
            Dim len As Integer = outBuffer.Length
            If len > UInt16.MaxValue Then
                len = UInt16.MaxValue
            End If
            ioStream.WriteByte(CType(len \ 256, Byte))
            ioStream.WriteByte(CType(len And 255, Byte))
            ioStream.Write(outBuffer, 0, outBuffer.Length)
            ' Flush pushes the request out before the caller blocks in ReadString waiting for the
            ' reply.
            ioStream.Flush()

            Return outBuffer.Length + 2
        End Function
    End Class

End Class
''' <summary>
''' Settings for ConnectTo "oacalserver", which maps to pipe "oapipecal"; as in the other subclass,
''' only the window check is active, here looked up within module "oacal.exe".
''' </summary>
Public Class AccPipeClientToCal : Inherits AccPipeClient

    Public Sub New()
        MyBase.ServerClientName = "oacal"
        MyBase.mbCheckServerAppTitle = False
        MyBase.msServerAppTitle = "Office Accelerator Calendar"
        MyBase.mbCheckServerWindowText = True
        MyBase.msServerWindowText = "Office Accelerator Calendar"
        MyBase.mbServerWindowMustBeVisible = True
        MyBase.msServerWindowAppModule = "oacal.exe"
        MyBase.ConnectTo = "oacalserver"
    End Sub

End Class
