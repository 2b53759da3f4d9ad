Imports System.Configuration
Imports System.IO

''' <summary>
''' The tool bar's jobs through its own classes: scripts saved with IxreriaScriptFile and run by
''' IxreriaScriptExecute, the script settings store, the script list, the contact-text parser and
''' the phone book pipe request. One collection: the store is the program's one My.Settings.
''' </summary>
Public Class SelvenoTests
    Inherits TempFolderTests

    Private Function WriteScript(ByVal sName As String, ByVal sVars As String(), ByVal sCode As String()) As String
        Dim f As New IxreriaScriptFile
        f.ScriptFileName = Path.Combine(msDir, sName & ".ixreria")
        f.Title = sName
        f.VariableSection = sVars
        f.CodeSection = sCode
        Assert.Equal(0, f.SaveFile())
        Return f.ScriptFileName
    End Function

    Private Function RunScript(ByVal sFile As String, ByRef sError As String) As Integer
        Dim x As New IxreriaScriptExecute
        x.ScriptFileName = sFile
        Dim iRet As Integer = x.Execute()
        sError = x.ErrorDescription
        Return iRet
    End Function

    Private Shared Function MySettings() As ApplicationSettingsBase
        Dim t As Type = GetType(IxreriaScriptExecute).Assembly.GetType("Selveno.My.MySettings")
        Return CType(t.GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
    End Function

    Private Shared Function StoredSetting(ByVal sGroup As String, ByVal sName As String) As String
        Dim s As IxreriaSettings = Nothing
        IxreriaSettings.GetSettings(s)
        Dim o As IxreriaSetting = s.FindSetting(sGroup, sName)
        Return If(o Is Nothing, Nothing, o.Value)
    End Function

    <Fact>
    Public Sub RunScript_VariablesArithmeticStringsJumpsAndFiles()
        Dim sFile As String = WriteScript("calc",
            {"STRING MSG", "INTEGER I", "DOUBLE D", "STRING S", "INTEGER F"},
            {"ASSIGN MSG, ""n=""", "ASSIGN I, 0", "LABEL Top", "ADD I, I, 1", "CONCAT MSG, MSG, I",
             "GOTO_IF_LT Top, I, 3", "CALL Times10", "DIVIDE D, 7.0, 2", "TOUPPER S, ""abcd""",
             "SUBSTRING S, S, 1, 2", "CONCAT MSG, MSG, S", "FILEEXISTS F, """ & Path.Combine(msDir, "calc.ixreria") & """",
             "SETTING_SET MSG, ""out""", "SETTING_SET I, ""i""", "SETTING_SET D, ""d""", "SETTING_SET F, ""f""", "END",
             "LABEL Times10", "MULTIPLY I, I, 10", "RETURN"})
        Dim sError As String = ""
        Assert.Equal(0, RunScript(sFile, sError))
        Assert.Equal("n=123BC", StoredSetting("calc", "out"))
        Assert.Equal("30", StoredSetting("calc", "i"))
        Assert.Equal(3.5.ToString(), StoredSetting("calc", "d"))
        Assert.Equal("1", StoredSetting("calc", "f"))
    End Sub

    ''' <summary>
    ''' A first SETTING_GET finds an empty store; a SETTING_SET in another script's first run
    ''' keeps what the other scripts stored.
    ''' </summary>
    <Fact>
    Public Sub SettingsStore_KeepsEveryScriptsSettings()
        MySettings()("IxreriaScriptSettings") = ""
        Dim sError As String = ""
        Dim s1 As String = WriteScript("s1", {"STRING V"}, {"SETTING_GET V, ""K1""", "CONCAT V, V, ""a""", "SETTING_SET V, ""K1"""})
        Assert.Equal(0, RunScript(s1, sError))
        Dim s2 As String = WriteScript("s2", {}, {"SETTING_SET ""b"", ""K2"""})
        Assert.Equal(0, RunScript(s2, sError))
        Assert.Equal("a", StoredSetting("s1", "K1"))
        Assert.Equal("b", StoredSetting("s2", "K2"))
        Assert.Equal(0, RunScript(s1, sError))
        Assert.Equal("aa", StoredSetting("s1", "K1"))
    End Sub

    ''' <summary>
    ''' The compiler (as the engine and the editor run it) refuses each faulty line with its reason,
    ''' and the engine then runs nothing.
    ''' </summary>
    <Theory>
    <InlineData("FOO 1", "Invalid command: FOO 1")>
    <InlineData("ADD I, 1", "3 parameters are required for: ADD I, 1")>
    <InlineData("ASSIGN X, 1", "Invalid variable name X")>
    <InlineData("GOTO Nowhere", "Invalid label name for: GOTO Nowhere")>
    Public Sub Compile_RejectsFaultyLines(ByVal sLine As String, ByVal sExpected As String)
        Dim sFile As String = WriteScript("bad", {"INTEGER I"}, {sLine, "SETTING_SET ""ran"", ""k"""})
        Dim f As New IxreriaScriptFile With {.ScriptFileName = sFile}
        Assert.Equal(0, f.OpenFile())
        Dim c As New IxreriaScriptCompiler With {.ScriptFile = f}
        Assert.NotEqual(0, c.Compile())
        Assert.Contains(sExpected, c.ErrorDescription & c.CompilerErrors)
        Dim sError As String = ""
        Assert.NotEqual(0, RunScript(sFile, sError))
        Assert.Null(StoredSetting("bad", "k"))
    End Sub

    <Fact>
    Public Sub SaveFile_TakesABareNameAsTheCurrentFolder()
        Dim sOld As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = msDir
        Try
            Dim f As New IxreriaScriptFile With {.ScriptFileName = "bare.ixreria", .Title = "bare", .CodeSection = {"END"}}
            Assert.Equal(0, f.SaveFile())
        Finally
            Environment.CurrentDirectory = sOld
        End Try
        Assert.True(File.Exists(Path.Combine(msDir, "bare.ixreria")))
    End Sub

    <Fact>
    Public Sub RunScript_ErrorsStopUnlessErrGo()
        Dim sError As String = ""
        Assert.NotEqual(0, RunScript(WriteScript("len", {"STRING S", "INTEGER N"}, {"LENGTH N, S"}), sError))
        Assert.Equal(0, RunScript(WriteScript("lengo", {"STRING S", "INTEGER N"}, {"ERRGO", "LENGTH N, S", "SETTING_SET ""went on"", ""k"""}), sError))
        Assert.Equal("went on", StoredSetting("lengo", "k"))
    End Sub

    <Fact>
    Public Sub AppActivate_TakesTheAppAsItsOneParameter()
        Dim sError As String = ""
        Assert.Equal(0, RunScript(WriteScript("act", {}, {"APP_ACTIVATE ""nosuchapp.exe"""}), sError))
    End Sub

    ''' <summary>
    ''' INPUT_OKCANCEL message, var: the dialog shows the variable's value and OK stores the
    ''' answer in the variable.
    ''' </summary>
    <Fact>
    Public Sub InputOKCancel_PutsTheAnswerInTheVariable()
        Dim sFile As String = WriteScript("ask", {"STRING A"},
            {"ASSIGN A, ""old""", "INPUT_OKCANCEL ""Your name?"", A", "SETTING_SET A, ""answer"""})
        Dim sShown As String = Nothing
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Name = "frmIxreriaScriptInputBox" Then
                                       t.Stop()
                                       Dim txt As Control = f.Controls.Find("txtSingle", True)(0)
                                       sShown = txt.Text
                                       txt.Text = "Ada"
                                       CType(f.Controls.Find("Button1", True)(0), Button).PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Dim sError As String = ""
        Assert.Equal(0, RunScript(sFile, sError))
        t.Dispose()
        Assert.Equal("old", sShown)
        Assert.Equal("Ada", StoredSetting("ask", "answer"))
    End Sub

    ''' <summary>
    ''' The script list shows the stored scripts that exist, by title, and preselects the last one
    ''' run.
    ''' </summary>
    <Fact>
    Public Sub ScriptList_ShowsStoredScripts()
        Dim sA As String = WriteScript("Alpha", {}, {"END"})
        Dim sB As String = WriteScript("Beta", {}, {"END"})
        Dim w As New StringWriter()
        Dim x As New Xml.Serialization.XmlSerializer(GetType(String()))
        x.Serialize(w, New String() {sA, Path.Combine(msDir, "gone.ixreria"), sB})
        MySettings()("IxreriaScripts") = w.ToString()
        MySettings()("LastIxreriaScript") = sB.ToUpper()
        Using f As New frmIxreriaScripts
            Assert.Equal(0, f.SetupForm())
            Dim lst As ListBox = CType(f.Controls.Find("ListBox1", True)(0), ListBox)
            Assert.Equal({"Alpha", "Beta"}, lst.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
            Assert.Equal("Beta", lst.SelectedItem.ToString())
        End Using
    End Sub

    ''' <summary>
    ''' Send to contact parses the copied text into name, address, phones, e-mails, web and notes
    ''' (ParseLines, then LinesToData) before it sends them.
    ''' </summary>
    <Fact>
    Public Sub ContactText_IsParsedIntoItsParts()
        Dim m As New AccIXRERIAManager
        Dim sText As String = "Mr. John Q. Smith" & vbCrLf & "Acme Widgets Inc." & vbCrLf & "12 Main Street" & vbCrLf &
            "Springfield, IL 62704" & vbCrLf & "Phone: 555-123-4567" & vbCrLf & "Direct: 555-1234567" & vbCrLf & "john@acme.example" & vbCrLf & "www.acme.example"
        Dim args As Object() = {sText, New String(0) {}}
        Dim iLines As Integer = CInt(CallPrivate(m, "ParseLines", args))
        Assert.Equal(8, iLines)
        CallPrivate(m, "LinesToData", iLines, args(1), 0)
        Assert.Equal("John", m.gName.NFirst)
        Assert.Equal("Smith", m.gName.NLast)
        Assert.Equal(1, m.gAddrNum)
        Assert.Equal("12 Main Street", m.gAddr(0).Street1)
        Assert.Equal("Springfield", m.gAddr(0).City)
        Assert.Equal("62704", m.gAddr(0).Zip)
        Dim p As AccIXRERIAContact.PhoneType() = Member(Of AccIXRERIAContact.PhoneType())(m, "gPhone")
        Assert.Equal("555", p(0).PACode)
        Assert.Equal("123-4567", p(0).PNum)
        Assert.Equal("555-1234567", p(1).PNum)
        Assert.Equal("", p(1).PExt)
        Assert.Equal("john@acme.example", Member(Of AccIXRERIAContact.EmailType())(m, "gEmail")(0).EAddr)
        Assert.Equal("www.acme.example", Member(Of AccIXRERIAContact.WebType())(m, "gWeb")(0).WAddr)
    End Sub

    ''' <summary>
    ''' A Canadian city, province and postal code line is the address's city line, and an e-mail
    ''' line with a two-word label before the address keeps the address.
    ''' </summary>
    <Fact>
    Public Sub ContactText_CanadianCityAndLabelledEmail()
        Dim m As New AccIXRERIAManager
        Dim sText As String = "Jane Doe" & vbCrLf & "12 King Street" & vbCrLf & "Toronto, ON M5V 2T6" & vbCrLf & "Home Email: jo@ab.ca"
        Dim args As Object() = {sText, New String(0) {}}
        Dim iLines As Integer = CInt(CallPrivate(m, "ParseLines", args))
        CallPrivate(m, "LinesToData", iLines, args(1), 0)
        Assert.Equal(1, m.gAddrNum)
        Assert.Equal("12 King Street", m.gAddr(0).Street1)
        Assert.Equal("Toronto", m.gAddr(0).City)
        Assert.Equal("ON", m.gAddr(0).State)
        Assert.Equal("M5V 2T6", m.gAddr(0).Zip)
        Assert.Equal("jo@ab.ca", Member(Of AccIXRERIAContact.EmailType())(m, "gEmail")(0).EAddr)
    End Sub

    ''' <summary>
    ''' A phone book request goes over the pipe (oapipepb; here a pipe of its own) as NUL, module,
    ''' the server's client name, "api" and the command, after the server's greeting; the reply
    ''' comes back in Result. It is sent only from this program (the assembly Selveno).
    ''' </summary>
    <Fact>
    Public Sub PhoneBookRequest_GoesOverThePipe()
        Dim sPipe As String = "selveno-test-" & Guid.NewGuid.ToString("N")
        Dim server = ServeOnce(sPipe, "OK:7")
        Dim c As New AccPipeClientToPB
        c.CheckServerWindowText = False
        c.ConnectTo = sPipe
        Assert.Equal(0, c.ExecuteAPICommand("NEWENTRY 1"))
        Assert.Equal("OK:7", c.Result)
        Assert.Equal(Chr(0) & Process.GetCurrentProcess.MainModule.ModuleName & ":oapb:api:NEWENTRY 1", server.Result)
    End Sub

End Class
