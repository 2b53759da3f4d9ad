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
        GetType(QUAVABEX.DbmainFrm).Assembly.GetType("QUAVABEX.modFormsAfterDialog").GetMethod("EnableFormsAfterDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)), EventHandler)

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

''' <summary>
''' Answers a program's modal dialog while a test runs a job through the program's own module: each time
''' a form of type T (that pick accepts) shows, act runs on it as the user would, filling it and clicking
''' the button that closes it. A form act leaves open is closed, and an exception in act is thrown again
''' on Dispose, so a failing answer fails the test instead of hanging it.
''' </summary>
Public Class DialogAnswer(Of T As System.Windows.Forms.Form)
    Implements IDisposable

    Private WithEvents mTimer As New System.Windows.Forms.Timer With {.Interval = 50}
    Private ReadOnly mAct As Action(Of T)
    Private ReadOnly mPick As Func(Of T, Boolean)
    Private ReadOnly mShown As New List(Of System.Windows.Forms.Form)
    Private mError As Exception

    Public Sub New(act As Action(Of T), Optional pick As Func(Of T, Boolean) = Nothing)
        mAct = act
        mPick = If(pick, Function(f) True)
        mTimer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles mTimer.Tick
        ' A form the program hides and shows again (reused dialogs) is answered each time it shows.
        mShown.RemoveAll(Function(f) Not f.Visible)
        For Each f As T In System.Windows.Forms.Application.OpenForms.OfType(Of T)().ToList()
            If f.Visible AndAlso Not mShown.Contains(f) AndAlso mPick(f) Then
                mShown.Add(f)
                ' Run from the dialog's own message loop, not inside this tick, so that a dialog
                ' the answer opens is answered in turn.
                f.BeginInvoke(New Action(Sub() Answer(f)))
            End If
        Next
    End Sub

    Private Sub Answer(f As T)
        Try
            mAct(f)
        Catch ex As Exception
            If mError Is Nothing Then mError = ex
        End Try
        If f.Visible Then f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
        If mError IsNot Nothing Then Throw New Exception("Answering " & GetType(T).Name & " failed", mError)
    End Sub
End Class

''' <summary>A form's controls as a test reaches them: by the name the designer gave them.</summary>
Public Module FormControls
    Public Function Ctl(Of T As System.Windows.Forms.Control)(frm As System.Windows.Forms.Control, sName As String) As T
        Return CType(frm.Controls.Find(sName, True).Single(), T)
    End Function

    ''' <summary>Clicks the named button as the user would: once the program is idle, its idle handlers run.</summary>
    Public Sub Click(frm As System.Windows.Forms.Control, sName As String)
        System.Windows.Forms.Application.RaiseIdle(EventArgs.Empty)
        Ctl(Of System.Windows.Forms.Button)(frm, sName).PerformClick()
    End Sub

    ''' <summary>Picks sFile in the next open-file dialog (Mono's own dialog form) and clicks Open.</summary>
    Public Function AnswerFileDialog(sFile As String) As IDisposable
        Return New DialogAnswer(Of System.Windows.Forms.Form)(
            Sub(f)
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                Dim dlg As Object = f.GetType().GetField("owner", flags).GetValue(f)
                Dim t As Type = GetType(System.Windows.Forms.FileDialog)
                CType(t.GetField("fileNameComboBox", flags).GetValue(dlg), System.Windows.Forms.ComboBox).Text = sFile
                CType(t.GetField("openSaveButton", flags).GetValue(dlg), System.Windows.Forms.Button).PerformClick()
            End Sub, Function(f) f.GetType().Name = "DialogForm")
    End Function
End Module

#If PHONEBOOK Then
''' <summary>The phone book's message boxes (frmMsg) as a test meets them.</summary>
Public Module Messages
    ''' <summary>Answers each message box as the user would, Yes where it asks, else Close, and keeps its text.</summary>
    Public Function AnswerMessages(texts As List(Of String)) As IDisposable
        Return New DialogAnswer(Of QUAVABEX.frmMsg)(
            Sub(f)
                texts.Add(f.txtMsg.Text.Trim())
                Click(f, If(Ctl(Of System.Windows.Forms.Button)(f, "cmdYes").Visible, "cmdYes", "cmdClose"))
            End Sub)
    End Function
End Module

''' <summary>
''' The phone book's main window, made and loaded as its start does (DbmainFrm.SetupForm, Show,
''' InitializePB, InitialSearch, Sub Main's idle handler), on the stand-in fixture's login. A class
''' fixture: the jobs of one test class run on it. It is disposed after, not closed: closing it runs
''' the program's exit, which ends the process.
''' </summary>
Public Class MainFormFixture
    Implements IDisposable

    Public ReadOnly Main As New QUAVABEX.DbmainFrm

    ''' <summary>The handler the program's Sub Main adds to Application.Idle under Mono.</summary>
    Private ReadOnly mIdle As EventHandler = CType([Delegate].CreateDelegate(GetType(EventHandler),
        GetType(QUAVABEX.DbmainFrm).Assembly.GetType("QUAVABEX.modFormsAfterDialog").GetMethod("EnableFormsAfterDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)), EventHandler)

    Public Sub New()
        QUAVABEX.gDbmainFrm = Main
        AddHandler System.Windows.Forms.Application.Idle, mIdle
        Main.SetupForm()
        Main.Show()
        Xunit.Assert.Equal(0, Main.InitializePB(False))
        Xunit.Assert.Equal(0, Main.InitialSearch())
        Main.AppStatus = QUAVABEX.MAIN1.accPBStatus_Normal
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler System.Windows.Forms.Application.Idle, mIdle
        QUAVABEX.gDbmainFrm = Nothing
        Main.Dispose()
    End Sub
End Class
#End If
#End If
