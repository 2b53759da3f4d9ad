Imports System.IO
Imports System.IO.Pipes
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

    ''' <summary>
    ''' Serves one request on a suite pipe as the programs' pipe servers do: says "I am pipeName",
    ''' reads the request and answers reply. The task's result is the request.
    ''' </summary>
    Public Function ServeOnce(pipeName As String, reply As String) As Tasks.Task(Of String)
        Dim server As New NamedPipeServerStream(pipeName, PipeDirection.InOut, 1)
        Return Tasks.Task.Run(Function()
                                  Using server
                                      server.WaitForConnection()
                                      WriteFrame(server, "I am " & pipeName)
                                      Dim request = ReadFrame(server)
                                      WriteFrame(server, reply)
                                      Return request
                                  End Using
                              End Function)
    End Function
End Module

''' <summary>A class's non-public members, reached by name as its own code reaches them.</summary>
Public Module PrivateMembers
    ''' <summary>Calls o's non-public method sName (an event handler, say) with args; its result.</summary>
    Public Function CallPrivate(o As Object, sName As String, ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(sName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o, args)
    End Function

    ''' <summary>The value of o's property or field sName, public or not.</summary>
    Public Function Member(Of T)(o As Object, sName As String) As T
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        Dim p As Reflection.PropertyInfo = o.GetType().GetProperty(sName, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(o), T)
        Return CType(o.GetType().GetField(sName, flags).GetValue(o), T)
    End Function
End Module

''' <summary>A test class whose tests each have a folder of their own under the temp folder, deleted after.</summary>
Public MustInherit Class TempFolderTests
    Implements IDisposable

    Protected ReadOnly msDir As String = Path.Combine(Path.GetTempPath(), "tests-" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(msDir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(msDir, True)
    End Sub
End Class

#If STANDIN Then
''' <summary>
''' Starts the web API stand-in (stubs/ApiServer) in this process on a free loopback port and points
''' the client's API calls at it, for the stand-in fixture of both programs' tests.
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
#If PHONEBOOK Then
        ' As the phone book's start does before its login.
        QUAVABEX.modFormsAfterDialog.StartEnableFormsAfterDialog()
#End If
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

    ''' <summary>A request of the logged-in session, as the programs' API calls fill it.</summary>
    Public Function Req(Of T As {DorvaZa.ApiRequest, New})() As T
        Return New T With {.aid = QUAVABEX.ApiCredentials.gApiAid, .sid = QUAVABEX.ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id}
    End Function

#If PHONEBOOK Then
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
    ''' The phone book's main window as its start makes it (MAIN1.gDbmainFrm set up, shown, loaded,
    ''' its startup search run), with the given contacts, if any, as its search result, the first one active.
    ''' Dispose it after, don't close it: closing it is the program's exit, which logs out.
    ''' </summary>
    Public Function MainForm(ParamArray sEntryIDs() As String) As QUAVABEX.DbmainFrm
        Dim frm As New QUAVABEX.DbmainFrm
        QUAVABEX.MAIN1.gDbmainFrm = frm
        AddHandler frm.Disposed, Sub() If QUAVABEX.MAIN1.gDbmainFrm Is frm Then QUAVABEX.MAIN1.gDbmainFrm = Nothing
        frm.SetupForm()
        frm.Show()
        Xunit.Assert.Equal(0, frm.InitializePB(False))
        Xunit.Assert.Equal(0, frm.InitialSearch())
        frm.AppStatus = QUAVABEX.MAIN1.accPBStatus_Normal
        If sEntryIDs.Length > 0 Then Xunit.Assert.Equal(0, frm.SRDisplay.SearchByEntryIDList(sEntryIDs.ToList(), "test", False))
        Return frm
    End Function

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

#End If
End Module

''' <summary>
''' Starts the web API stand-in (stubs/ApiServer) in this process and logs in as its "admin" user
''' the way the programs' starts do (AccLogin4.LoginWeb with a default login, so no dialog is
''' shown); logs out after the tests of the collection "StandIn".
''' </summary>
Public Class StandInFixture
    Implements IDisposable

    Public Const Account As String = "demo"
    Public Const AdminUser As String = "admin"
    Public Const Password As String = "demo1234"

    Public Sub New()
        StandInServer.Start()
        Xunit.Assert.Equal(0, LogIn(AdminUser))
    End Sub

    ''' <summary>The program's own login: 0 on success, and the session then fills ApiCredentials.</summary>
    Public Function LogIn(ByVal sUser As String) As Integer
        Return QUAVABEX.AccLogin4.LoginWeb(101, 0, False, Account, sUser, Password, True, False, "", False, 1, False)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        QUAVABEX.AccLogin4.LogoutWeb()
    End Sub
End Class

<Xunit.CollectionDefinition("StandIn")>
Public Class StandInCollection
    Implements Xunit.ICollectionFixture(Of StandInFixture)
End Class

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
        ' A form the program hides and shows again (reused dialogs) is answered each time it shows
        ' modal; shown modeless (a progress window, say) it is left to the program.
        mShown.RemoveAll(Function(f) Not f.Visible)
        For Each f As T In System.Windows.Forms.Application.OpenForms.OfType(Of T)().ToList()
            If f.Visible AndAlso f.Modal AndAlso Not mShown.Contains(f) AndAlso mPick(f) Then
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

''' <summary>The programs' message boxes (frmMsg) as a test meets them.</summary>
Public Module Messages
    ''' <summary>
    ''' Answers each message box as the user would, Yes where it asks, else Close. Given texts, it keeps
    ''' the text of each there; given none, a message that only tells fails the test.
    ''' </summary>
    Public Function AnswerMessages(Optional texts As List(Of String) = Nothing) As IDisposable
        Return New DialogAnswer(Of QUAVABEX.frmMsg)(
            Sub(f)
                Dim bAsks As Boolean = Ctl(Of System.Windows.Forms.Button)(f, "cmdYes").Visible
                If texts IsNot Nothing Then
                    texts.Add(f.txtMsg.Text.Trim())
                ElseIf Not bAsks Then
                    Throw New Exception(f.txtMsg.Text.Trim())
                End If
                Click(f, If(bAsks, "cmdYes", "cmdClose"))
            End Sub)
    End Function
End Module

#If CALENDAR Then
''' <summary>The calendar's main form and its dialogs driven as a user would.</summary>
Public Module CalendarUi
    ''' <summary>
    ''' Runs a job on the calendar's main form, set up as the program's start (mMainCal.MainStartup)
    ''' does, without showing it, on a UI thread of its own, as the program does. The program's
    ''' questions are answered Yes; each other dialog the job opens is handed to answer. Any other
    ''' message, or a dialog with no answer, fails the test.
    ''' </summary>
    Public Sub OnMainForm(ByVal job As Action(Of QUAVABEX.frmAccCalMain), Optional ByVal answer As Action(Of Form) = Nothing)
        Dim failure As Exception = Nothing
        Dim t As New Thread(
            Sub()
                Try
                    Using messages = AnswerMessages(),
                          dialogs As New DialogAnswer(Of Form)(If(answer, Sub(f) Throw New Exception(f.GetType().Name & " was not expected")),
                                                               Function(f) Not TypeOf f Is QUAVABEX.frmAccCalMain AndAlso Not TypeOf f Is QUAVABEX.frmMsg),
                          frm As New QUAVABEX.frmAccCalMain
                        frm.SetupFormBasics()
                        Xunit.Assert.Equal(0, frm.InitializeCal())
                        Xunit.Assert.Equal(0, frm.SetupFormFull())
                        job(frm)
                    End Using
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub
End Module
#End If
#End If
