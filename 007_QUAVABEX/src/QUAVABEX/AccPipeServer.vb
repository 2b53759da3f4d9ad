Imports System.IO.Pipes

Namespace QUAVABEX
Public Class AccPipeServer
    ''' <summary>
    ''' Shared, so handlers attach to the class rather than to an instance. It is raised on the
    ''' server thread with the request text, after any option header has been removed.
    ''' </summary>
    Public Shared Event RequestData(ByVal sRequest As String)
    Private msErrorDescription As String = ""
    Public ReadOnly Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
    End Property

    Public Sub New(ByVal sPipeName As String)
        msPipeName = sPipeName
    End Sub

    Friend ReadOnly Property PipeName() As String
        Get
            Return msPipeName
        End Get
    End Property

    ''' <summary>
    ''' The event handler reports back through this property and RequestResult. Both are backed by
    ''' Shared fields, so the server thread sees them whichever instance the handler uses. Set
    ''' RequestResult before RequestComplete, because the thread sends the result as soon as it sees
    ''' completion.
    ''' </summary>
    Public Property RequestComplete() As Boolean
        Get
            Return mbRequestComplete
        End Get
        Set(ByVal Value As Boolean)
            mbRequestComplete = Value
        End Set
    End Property
    Private Shared mbRequestComplete As Boolean

    Public Property RequestResult() As String
        Get
            Return msRequestResult
        End Get
        Set(ByVal Value As String)
            msRequestResult = Value
        End Set
    End Property
    Private Shared msRequestResult As String = ""

    ''' <summary>
    ''' Stops any running server thread, then starts a new one. Returns 0 on success, or -121 with
    ''' ErrorDescription set if the start fails.
    ''' </summary>
    Public Function StartServer() As Integer
        Try
            StopServer()
            mServer = Nothing
            mServer = New System.Threading.Thread(AddressOf ServerThread)
            mServer.Start()
        Catch ex As Exception
            msErrorDescription = "Unable to Start Server: " & ex.ToString
            Return -121
        End Try
    End Function
    Public Sub StopServer()
        On Error Resume Next
        If Not mServer Is Nothing Then
            mServer.Abort()
            mServer = Nothing
        End If
    End Sub
    Private mServer As System.Threading.Thread
    ''' <summary>
    ''' Shared so that the Shared ServerThread can read it; each New call replaces it for every
    ''' instance.
    ''' </summary>
    Private Shared msPipeName As String

    ''' <summary>
    ''' Serves one client at a time in a loop: create the pipe, wait for a client, send the
    ''' greeting, read one request, raise RequestData, optionally wait for and send back the result,
    ''' then close and start over.
    ''' </summary>
    Private Shared Sub ServerThread(ByVal data As Object)
        Dim pipeServer As NamedPipeServerStream
        Dim ss As StreamString
        Dim sRequest As String = ""
        Dim dEndtime As DateTime
        Dim nWait As Integer
        Dim bNoWait As Boolean = False
        Dim dtimeStart As DateTime = Date.Now
        Dim bServer As Boolean

        Do
            Try
                ' The loop ends only if no pipe instance could be created within 10 seconds of the
                ' thread starting. Once one has been created, bServer stays True and the loop runs
                ' until the thread is aborted.
                If bServer = False AndAlso dtimeStart.AddMilliseconds(10000) < Date.Now Then
                    Exit Do
                End If
                If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                ' Only the user who runs the program may open the pipe.
                Dim psAccess As New PipeSecurity()
                Dim siUser As System.Security.Principal.SecurityIdentifier = System.Security.Principal.WindowsIdentity.GetCurrent().User
                Dim psAR As New PipeAccessRule(siUser, PipeAccessRights.ReadWrite, System.Security.AccessControl.AccessControlType.Allow)
                siUser = Nothing
                psAccess.AddAccessRule(psAR)
                psAR = Nothing
                    ' With one allowed instance, creating another pipe of this name fails while
                    ' one exists; the exception sends the loop round again until the 10-second
                    ' limit applies.
                    pipeServer = New NamedPipeServerStream(msPipeName, PipeDirection.InOut, 1, PipeTransmissionMode.Byte, PipeOptions.None, 1, 1, psAccess)
                psAccess = Nothing
                Else
                    ' Mono throws PlatformNotSupportedException for a PipeSecurity; the pipe is then
                    ' a socket that the same user opens.
                    pipeServer = New NamedPipeServerStream(msPipeName, PipeDirection.InOut, 1, PipeTransmissionMode.Byte, PipeOptions.None, 1, 1)
                End If
                bServer = True
                pipeServer.WaitForConnection()
                Debug.Print("Connected")

                ss = New StreamString(pipeServer)
                ' The client reads this greeting before it sends its request.
                ss.WriteString("I am " & msPipeName)

                sRequest = ss.ReadString
                mbRequestComplete = False
                msRequestResult = ""
                Dim sFirst As String = ""
                bNoWait = False
                nWait = 60000
                ' Text before the first Chr(0) is an option header of Chr(1)-separated,
                ' case-insensitive fields: NOWAIT, or WAIT=n in milliseconds. For example,
                ' "WAIT=5000" & Chr(0) & "job" gives nWait 5000 and request "job". Without a
                ' Chr(0), the whole text is the request and the 60-second default stays.
                Dim nPlace As Integer = sRequest.IndexOf(Chr(0))
                If nPlace >= 0 Then
                    sFirst = sRequest.Substring(0, nPlace)
                    sRequest = sRequest.Substring(nPlace + 1)
                    If sFirst.Length > 0 Then
                        Dim as0 As String() = Split(sFirst, Convert.ToChar(1))
                        Dim ub0 As Integer = UBound(as0)
                        Dim s1 As String
                        Dim n0 As Integer = 0
                        While n0 <= ub0
                            s1 = as0(n0).ToUpper
                            If s1 = "NOWAIT" Then
                                bNoWait = True
                            ElseIf s1.IndexOf("WAIT=") = 0 Then
                                s1 = s1.Substring(5)
                                If s1.Length > 0 Then
                                    ' Val takes the leading number, so "WAIT=abc" gives 0, and a
                                    ' negative value is kept as is.
                                    nWait = Val(s1)
                                End If
                            End If
                            n0 += 1
                        End While
                    End If
                End If
                ' NOWAIT closes the pipe before the event, so the client gets no reply and nothing
                ' the handler sets is sent.
                If bNoWait = True Then
                    pipeServer.Close()
                    ss = Nothing
                    RaiseEvent RequestData(sRequest)
                Else
                    RaiseEvent RequestData(sRequest)
                    ' A positive wait polls until RequestComplete or the time runs out. A negative
                    ' one waits only for RequestComplete. Zero sends RequestResult at once, which
                    ' is "" unless the handler set it during the event.
                    If nWait > 0 Then
                        dEndtime = Now.AddMilliseconds(nWait)
                        Do Until mbRequestComplete = True Or dEndtime <= Now
                        Loop
                    ElseIf nWait < 0 Then
                        Do Until mbRequestComplete = True
                        Loop
                    End If
                    ' On timeout this sends RequestResult as it stands: the "" reset above, unless
                    ' the handler has set it.
                    ss.WriteString(msRequestResult)
                    pipeServer.Close()
                    ss = Nothing
                End If

            Catch ex As System.IO.IOException
            Catch ex As Exception
            Finally
                ' A request that fails (its client gone, say) still frees the one pipe instance for the next.
                If pipeServer IsNot Nothing Then pipeServer.Close()
            End Try
        Loop
    End Sub


    Private Class StreamString
        Private ioStream As System.IO.Stream
        Private streamEncoding As System.Text.UnicodeEncoding

        Public Sub New(ByVal ioStream As System.IO.Stream)
            Me.ioStream = ioStream
            ' Little-endian UTF-16 with no byte-order mark; the client must frame its text the
            ' same way.
            streamEncoding = New System.Text.UnicodeEncoding(False, False)
        End Sub

        Public Function ReadString() As String
            ' The length is a two-byte big-endian byte count: bytes 0x01 0x02 mean 258 bytes,
            ' which decode to 129 UTF-16 characters.
            Dim len As Integer = ioStream.ReadByte() * 256
            len += ioStream.ReadByte()
            Dim inBuffer(len - 1) As Byte
            ' A pipe read may return fewer bytes than asked: read until the stated length has come.
            Dim iBytes As Integer = 0, iRead As Integer
            Do While iBytes < len
                iRead = ioStream.Read(inBuffer, iBytes, len - iBytes)
                If iRead <= 0 Then Exit Do
                iBytes += iRead
            Loop
            Return streamEncoding.GetString(inBuffer)
        End Function

        Public Function WriteString(ByVal outString As String) As Integer
            Dim outBuffer As Byte() = streamEncoding.GetBytes(outString)
            Dim len As Integer = outBuffer.Length
            ' The length prefix holds at most 65535: a longer text is cut to the UTF-16 code units
            ' that fit, and only the bytes the prefix counts are sent.
            If len > UInt16.MaxValue Then
                ' 65534 is even, so the cut still falls between whole UTF-16 code units.
                len = CInt(UInt16.MaxValue) - 1
            End If
            ioStream.WriteByte(CByte(len \ 256))
            ioStream.WriteByte(CByte(len And 255))
            ioStream.Write(outBuffer, 0, len)
            ioStream.Flush()

            ' Returns the bytes written, prefix included. For example, "Hello" is 10 bytes: 00 0A
            ' is sent, then the data, and 12 is returned.
            Return len + 2
        End Function
    End Class

End Class
End Namespace
