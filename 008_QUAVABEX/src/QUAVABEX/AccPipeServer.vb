Imports System
Imports System.IO
Imports System.Text
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports System.IO.Pipes


Namespace QUAVABEX
''' <summary>
''' Class to receive a Pipe request from DOSGetECBPMBnk - it does not process the request but calls an event for the caller
'''  to process it.
''' If the event does not set mbRequestComplete, then the server just closes the Pipe.
''' If the event does set it, the ServerThread will wait until it is, then it writes it to the Pipe.
''' </summary>
''' <remarks></remarks>
Public Class AccPipeServer

    Private msErrorDescription As String = ""
    Private mServer As System.Threading.Thread
    Private Shared msPipeName As String

    Private Shared mbRequestComplete As Boolean
    Private Shared msRequestResult As String = ""

    Public Delegate Sub RequestDataEventHandler(ByVal sRequest As String)
    Public Shared Event RequestData As RequestDataEventHandler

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
    Public Property RequestComplete() As Boolean
        Set(ByVal value As Boolean)
            mbRequestComplete = value
        End Set
        Get
            Return mbRequestComplete
        End Get
    End Property

    Public Property RequestResult() As String
        Set(ByVal value As String)
            msRequestResult = value
        End Set
        Get
            Return msRequestResult
        End Get
    End Property

    ''' <summary>
    '''  Function StartServer - called to launch the Server Thread
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function StartServer() As Integer
        Dim lRV As Integer
        Try
            StopServer()
            mServer = Nothing
            mServer = New Threading.Thread(New Threading.ParameterizedThreadStart(AddressOf ServerThread))
            mServer.Start()
        Catch ex As Exception
            msErrorDescription = "Unable to Start Server: " & ex.ToString
            lRV = -121
        End Try
        Return lRV
    End Function

    Public Sub StopServer()
        On Error Resume Next
        If mServer IsNot Nothing Then
            mServer.Abort()
            mServer = Nothing
        End If
    End Sub

    Private Shared Sub ServerThread(ByVal data As Object)
        Dim pipeServer As NamedPipeServerStream
        Dim streamString As StreamString
        Dim msFrom As String = ""
        Dim dTimeOut As DateTime
        Dim lRequestTimeOutMS As Integer
        Dim bNoWaitForResponse As Boolean = False
        Dim keeper As NamedPipeServerStream = Nothing

        Dim iStartTime As DateTime = DateTime.Now
        Dim bLogTime As Boolean = False

        While True
            Try

                'Exit after 10 seconds if we have not connected
                If Not bLogTime AndAlso iStartTime.AddMilliseconds(10000) < DateTime.Now Then
                    Exit While
                End If

                If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                Dim ps As PipeSecurity = New PipeSecurity
                Dim sid As SecurityIdentifier
                sid = WindowsIdentity.GetCurrent().User
                Dim par As PipeAccessRule = New PipeAccessRule(sid, PipeAccessRights.ReadWrite, AccessControlType.Allow)
                sid = Nothing

                ps.AddAccessRule(par)
                par = Nothing

                'Create a new pipe accessible only by the user who runs the program
                pipeServer = New NamedPipeServerStream(msPipeName, PipeDirection.InOut, 1, PipeTransmissionMode.Byte, PipeOptions.None, 1, 1, ps)
                ps = Nothing
                Else
                    ' Elsewhere (Mono) a pipe with a PipeSecurity throws PlatformNotSupportedException;
                    ' the pipe is then a socket that only the same user can open. That socket closes
                    ' with its last pipe, resetting a client that connects while one request ends,
                    ' so a pipe that never waits (keeper) holds it open between requests.
                    If keeper Is Nothing Then keeper = New NamedPipeServerStream(msPipeName, PipeDirection.InOut, NamedPipeServerStream.MaxAllowedServerInstances)
                    pipeServer = New NamedPipeServerStream(msPipeName, PipeDirection.InOut, NamedPipeServerStream.MaxAllowedServerInstances, PipeTransmissionMode.Byte, PipeOptions.None, 1, 1)
                End If
                bLogTime = True
                pipeServer.WaitForConnection()

                'send string length first
                streamString = New StreamString(pipeServer)
                streamString.WriteString("I am " & msPipeName)

                msFrom = streamString.ReadString()                  ' read request data

                'Raise an event for the client to process
                mbRequestComplete = False
                msRequestResult = ""
                Dim sParamString As String = ""
                bNoWaitForResponse = False
                lRequestTimeOutMS = 60000
                Dim ix As Integer = msFrom.IndexOf(ControlChars.NullChar)
                If ix >= 0 Then
                    sParamString = msFrom.Substring(0, ix)
                    msFrom = msFrom.Substring(ix + 1)
                    If sParamString.Length > 0 Then
                        Dim sParamList() As String = Split(sParamString, Convert.ToChar(1))
                        Dim sParam As String
                        For ix = 0 To UBound(sParamList)
                            sParam = sParamList(ix).ToUpper
                            If sParam = "NOWAIT" Then
                                bNoWaitForResponse = True
                            ElseIf sParam.IndexOf("WAIT=") = 0 Then
                                sParam = sParam.Substring(5)        'Caller is setting the request timeout (millisec): WAIT=45000
                                If sParam.Length > 0 Then
                                    lRequestTimeOutMS = CInt(Val(sParam))
                                End If
                            End If
                        Next
                    End If
                End If

                If bNoWaitForResponse Then
                    'Close Pipe before starting request, caller will start response thread when it needs to.
                    pipeServer.Close()
                    streamString = Nothing

                    RaiseEvent RequestData(msFrom)              'Start DoRequestData Thread

                Else
                    ' start request then wait for response then close pipe
                    RaiseEvent RequestData(msFrom)

                    If lRequestTimeOutMS > 0 Then
                        dTimeOut = Now.AddMilliseconds(lRequestTimeOutMS)
                        Do Until mbRequestComplete Or (dTimeOut <= Now)
                        Loop
                    ElseIf lRequestTimeOutMS < 0 Then
                        Do Until mbRequestComplete              'Wait forever until complete flag is set = Seriously Bad
                        Loop
                    End If

                    streamString.WriteString(msRequestResult)
                    'Done with Response, close the pipe
                    pipeServer.Close()
                    streamString = Nothing
                End If

            Catch ex As IOException
            Catch ex As Exception
            Finally
                ' A request that fails (its client gone, say) still frees its pipe instance for the next.
                If pipeServer IsNot Nothing Then pipeServer.Close()
            End Try

        End While

    End Sub

    Private Class StreamString
        Private ioStream As Stream
        Private streamEncoding As UnicodeEncoding

        Public Sub New(ByVal ioStream As Stream)
            Me.ioStream = ioStream
            streamEncoding = New UnicodeEncoding(False, False)
        End Sub

        Public Function ReadString() As String
            Dim len As Integer

            len = ioStream.ReadByte() * 256
            len += ioStream.ReadByte()
            Dim inBuffer As Array = Array.CreateInstance(GetType(Byte), len)
            ' A pipe read may return fewer bytes than asked: read until the stated length has come.
            Dim iGot As Integer = 0, iRead As Integer
            Do While iGot < len
                iRead = ioStream.Read(inBuffer, iGot, len - iGot)
                If iRead <= 0 Then Exit Do
                iGot += iRead
            Loop

            Return streamEncoding.GetString(inBuffer)
        End Function

        Public Function WriteString(ByVal outString As String) As Integer
            Dim outBuffer() As Byte = streamEncoding.GetBytes(outString)
            Dim len As Integer = outBuffer.Length
            ' The length prefix holds at most 65535: a longer text is cut to the UTF-16 code units
            ' that fit, and only the bytes the prefix counts are sent.
            If len > UInt16.MaxValue Then
                len = UInt16.MaxValue - 1
            End If
            ioStream.WriteByte(CByte(len \ 256))
            ioStream.WriteByte(CByte(len And 255))
            ioStream.Write(outBuffer, 0, len)
            ioStream.Flush()

            Return len + 2
        End Function
    End Class
End Class
End Namespace
