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

    ''' <summary>A text custom field made to test on, through the phone book's Fields/CustomNewSave call; its field id.</summary>
    Public Function NewCustomField(ByVal sName As String) As String
        Dim r = Req(Of DorvaZa.Fields.CustomNewSaveRequest)()
        r.FieldName = sName
        Dim api As New OaApiClient.Fields.CustomNewSave(QUAVABEX.ApiHttpClient.gApiHttpClient)
        Xunit.Assert.Equal(0, api.DoAction(r))
        Return api.ResultObject.FieldID
    End Function

    ''' <summary>
    ''' The phone book's main window as its start makes it (set up, shown, loaded; MAIN1.gDbmainFrm;
    ''' under Mono the start's Idle handler that enables windows again under a hidden dialog), with
    ''' the given contacts as its search result, the first one active.
    ''' </summary>
    Public Function MainForm(ParamArray sEntryIDs() As String) As QUAVABEX.DbmainFrm
        RemoveHandler Application.Idle, enableAfterDialog
        AddHandler Application.Idle, enableAfterDialog
        turns.Clear()
        Dim frm As New QUAVABEX.DbmainFrm
        frm.SetupForm()
        frm.Show()
        Xunit.Assert.Equal(0, frm.InitializePB(False))
        QUAVABEX.MAIN1.gDbmainFrm = frm
        frm.AppStatus = QUAVABEX.MAIN1.accPBStatus_Normal
        If sEntryIDs.Length > 0 Then Xunit.Assert.Equal(0, frm.SRDisplay.SearchByEntryIDList(sEntryIDs.ToList(), "test", False))
        Return frm
    End Function
    Private ReadOnly enableAfterDialog As EventHandler = CType([Delegate].CreateDelegate(GetType(EventHandler),
        GetType(QUAVABEX.DbmainFrm).Assembly.GetType("QUAVABEX.Program").GetMethod("EnableFormsAfterDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)), EventHandler)

    ''' <summary>
    ''' Answers the next window of type T that the program shows and enables (a dialog's own message
    ''' loop runs the answer), as its user would; answers of one type take their turns in the order
    ''' given, one that fails closes its window, and one still waiting after a minute, or when the
    ''' next main window is made, is dropped. Call it before the handler that shows the window.
    ''' </summary>
    Public Sub Answer(Of T As Form)(ByVal answer As Action(Of T))
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 100, .Tag = GetType(T)}
        Dim dEnd As Date = Now.AddSeconds(60)
        turns.Add(tmr)
        AddHandler tmr.Tick,
            Sub()
                If turns.FirstOrDefault(Function(x) x.Tag Is GetType(T)) IsNot tmr Then
                    If Not turns.Contains(tmr) Then tmr.Dispose()
                    Return
                End If
                Dim f As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(x) x.Visible AndAlso x.Enabled)
                If f Is Nothing AndAlso Now < dEnd Then Return
                tmr.Dispose()
                turns.Remove(tmr)
                If f Is Nothing Then Return
                Try
                    answer(f)
                Catch
                    f.Close()
                End Try
            End Sub
        tmr.Start()
    End Sub
    Private ReadOnly turns As New List(Of System.Windows.Forms.Timer)

    ''' <summary>
    ''' The links the program hands to the desktop's opener (xdg-open) while the action runs: an
    ''' opener of the test's own, first on the PATH, writes each one down instead of opening it.
    ''' </summary>
    Public Function OpenedByDesktop(ByVal action As Action) As String()
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "opener" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDir)
        Dim sLog As String = Path.Combine(sDir, "opened.txt")
        File.WriteAllText(Path.Combine(sDir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & sLog & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(sDir, "xdg-open")).WaitForExit()
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", sDir & ":" & sPath)
        Try
            action()
            For i As Integer = 1 To 50
                If File.Exists(sLog) Then Exit For
                Thread.Sleep(100)
            Next
            Return If(File.Exists(sLog), File.ReadAllLines(sLog), {})
        Finally
            Environment.SetEnvironmentVariable("PATH", sPath)
            Directory.Delete(sDir, True)
        End Try
    End Function

    ''' <summary>A control of a window, found by its name.</summary>
    Public Function Ctl(Of T As Control)(ByVal parent As Control, ByVal sName As String) As T
        Return CType(parent.Controls.Find(sName, True).Single(), T)
    End Function
#End If
End Module
#End If
