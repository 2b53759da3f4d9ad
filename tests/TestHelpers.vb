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

    ''' <summary>
    ''' Runs a job while the user answers the modal dialogs it shows: each is handed once to answer,
    ''' after the tick, so that dialogs the answer opens get theirs too. A dialog that answer doesn't
    ''' know (it returns False), or one still open 10 s after its answer, is closed and fails the test.
    ''' Under Mono a dialog that ends with Hide can leave the window under it disabled; the programs'
    ''' starts enable it again once idle, a test's start doesn't, so each dialog is enabled first.
    ''' </summary>
    Public Sub Answering(ByVal answer As Func(Of Form, Boolean), ByVal job As Action)
        Dim seen As New Dictionary(Of Form, Integer)
        Dim unexpected As New List(Of String)
        Using t As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler t.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                        If Not seen.ContainsKey(f) Then
                            seen(f) = 0
                            f.BeginInvoke(Sub()
                                              f.Enabled = True
                                              If Not answer(f) Then
                                                  unexpected.Add(f.Text & ": " & String.Join(" ", f.Controls.Find("txtMsg", True).Select(Function(c) c.Text)))
                                                  f.Close()
                                              End If
                                          End Sub)
                        Else
                            seen(f) += 1
                            If seen(f) = 100 Then unexpected.Add(f.Text & " stayed open") : f.Enabled = True : f.Close()
                        End If
                    Next
                End Sub
            t.Start()
            job()
        End Using
        Xunit.Assert.Empty(unexpected)
    End Sub

    ''' <summary>A control of a form by its name, as the user finds it there.</summary>
    Public Function Ctl(Of T As Control)(ByVal f As Control, ByVal sName As String) As T
        Return CType(f.Controls.Find(sName, True).First(), T)
    End Function

    ''' <summary>Lets the forms run until cond holds, at most 15 s; whether it held.</summary>
    Public Function WaitFor(ByVal cond As Func(Of Boolean)) As Boolean
        Dim dEnd As Date = Now.AddSeconds(15)
        Do Until cond() OrElse Now > dEnd
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return cond()
    End Function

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

    ''' <summary>
    ''' Runs a job on the phone book's main form, set up and shown as its start (MAIN1) does. The form
    ''' is disposed, not closed: closing it is the program's exit, which logs out.
    ''' </summary>
    Public Sub OnMainForm(ByVal job As Action(Of QUAVABEX.DbmainFrm))
        Using frm As New QUAVABEX.DbmainFrm
            QUAVABEX.MAIN1.gDbmainFrm = frm
            Try
                frm.SetupForm()
                frm.Show()
                Xunit.Assert.Equal(0, frm.InitializePB(False))
                Xunit.Assert.Equal(0, frm.InitialSearch())
                job(frm)
            Finally
                QUAVABEX.MAIN1.gDbmainFrm = Nothing
            End Try
        End Using
    End Sub
#End If
End Module
#End If
