Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports QUAVABEX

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
        ApiHttpClient.InitializeHttpClient()
    End Sub
End Module
