Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports QUAVABEX

''' <summary>
''' Starts the web API stand-in (stubs/ApiServer) in this process on a free loopback port, points
''' the phone book's API client at it, and logs in as the stand-in's "admin" user the way the phone
''' book's start does (AccLogin4.LoginWeb with a default login, so no dialog is shown).
''' </summary>
Public Class StandInFixture
    Implements IDisposable

    Public Const Account As String = "demo"
    Public Const AdminUser As String = "admin"
    Public Const Password As String = "demo1234"

    Public Sub New()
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
        Assert.Equal(0, AccLogin4.LoginWeb(101, 0, False, Account, AdminUser, Password, True, False, "", False, 1, False))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AccLogin4.LogoutWeb()
    End Sub
End Class

<CollectionDefinition("StandIn")>
Public Class StandInCollection
    Implements ICollectionFixture(Of StandInFixture)
End Class
