Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' The suite's pipe frames as a test's own end of a pipe writes and reads them: a 2-byte big-endian
''' length, then the text in UTF-16LE. Shared by the Visual Basic test projects.
''' </summary>
Public Module PipeFrames
    Public Sub WriteFrame(ByVal s As Stream, ByVal text As String)
        Dim b As Byte() = Encoding.Unicode.GetBytes(text)
        s.WriteByte(CByte(b.Length \ 256))
        s.WriteByte(CByte(b.Length And 255))
        s.Write(b, 0, b.Length)
        s.Flush()
    End Sub

    Public Function ReadFrame(ByVal s As Stream) As String
        Dim iLen As Integer = s.ReadByte() * 256 + s.ReadByte()
        Dim b(iLen - 1) As Byte
        Dim iRead As Integer = 0
        Do While iRead < iLen
            iRead += s.Read(b, iRead, iLen - iRead)
        Loop
        Return Encoding.Unicode.GetString(b)
    End Function
End Module

#If STANDIN Then
''' <summary>
''' Starts the web API stand-in (stubs/ApiServer) in this process on a free loopback port and points
''' the client's API calls at it. The calendar's and the phone book's test fixtures share it.
''' </summary>
Public Module StandInServer
    Public Sub Start()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' Read once by the API client, so it is set before any call.
        Environment.SetEnvironmentVariable("OA_API_URL", $"http://127.0.0.1:{port}/")
        Dim server As New Thread(Sub() ApiServer.Program.Main({port.ToString()})) With {.IsBackground = True}
        server.Start()
        For i As Integer = 1 To 50
            Try
                Using c As New TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Next
        QUAVABEX.ApiHttpClient.InitializeHttpClient()
    End Sub

#If PHONEBOOK Then
    ''' <summary>A request of the logged-in session, as the phone book's API calls fill it.</summary>
    Public Function Req(Of T As {DorvaZa.ApiRequest, New})() As T
        Return New T With {.aid = QUAVABEX.ApiCredentials.gApiAid, .sid = QUAVABEX.ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id}
    End Function

    ''' <summary>A contact made to test on, through the phone book's Contact/NewContact call; its entry id.</summary>
    Public Function NewContact(ByVal sFirst As String, ByVal sLast As String, Optional ByVal sCompany As String = Nothing,
                               Optional ByVal sCity As String = "Springfield", Optional ByVal sState As String = "",
                               Optional ByVal sZip As String = "62701", Optional ByVal sEmail As String = "",
                               Optional ByVal bMyPB As Boolean = False) As String
        Dim r = Req(Of DorvaZa.Contact.NewContactRequest)()
        r.FirstName = sFirst : r.LastName = sLast : r.Company = If(sCompany, sLast & " Co") : r.StreetA = "1 Test St"
        r.City = sCity : r.State = sState : r.Zip = sZip : r.Email = sEmail : r.AddToMyPB = bMyPB
        Dim api As New OaApiClient.Contact.NewContact(QUAVABEX.ApiHttpClient.gApiHttpClient)
        Xunit.Assert.Equal(0, api.DoAction(r))
        Return api.ResultObject.NewEntryID
    End Function
#End If
End Module
#End If
