Imports System.Reflection
Imports System.Threading
Imports QUAVABEX

<Collection("StandIn")>
Public Class PhoneBookTests

    ''' <summary>Sends one command the way the Office add-ins do and pumps the main form's messages until the answer comes.</summary>
    Private Shared Function AskPhoneBook(ByVal sCommand As String) As String
        Return Pumped(Function() AccComm.AccCommModule.ExecuteCommandAPI("oapbserver", "tests", sCommand))
    End Function

    ''' <summary>Runs a pipe client off the main form's thread and pumps the form's messages until it is done.</summary>
    Private Shared Function Pumped(Of TResult)(ByVal client As Func(Of TResult)) As TResult
        Dim t = Tasks.Task.Run(client)
        Dim dEnd As Date = Now.AddSeconds(60)
        Do Until t.IsCompleted OrElse Now > dEnd
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Assert.True(t.IsCompleted, "no answer from the pipe")
        Return t.Result
    End Function

    <Fact>
    Public Sub PipeServerAnswersTheAddinsCommands()
        Using frm As New DbmainFrm
            Dim h As IntPtr = frm.Handle
            frm.AppStatus = MAIN1.accPBStatus_Normal
            frm.StartPipeServer()
            Try
                Assert.Equal("OK:NORMAL", AskPhoneBook("GETSTATUS"))
                ' A blank command is refused with the prefix the add-ins test for errors.
                Assert.Equal("ERROR:Command is blank", AskPhoneBook(""))
                ' A macro's new entry, once saved, is that contact: its id, and a second save updates it.
                For Each sCmd As String In {"NEWENTRY", "SETNAME FIRST=Macro", "SETNAME LAST=Pipe"} : AskPhoneBook(sCmd) : Next
                Assert.Equal("OK:0", AskPhoneBook("SAVEENTRY"))
                Dim sEid As String = AskPhoneBook("GETNAME ENTRYID").Substring(3)
                AskPhoneBook("SETNAME LAST=Piper")
                Assert.Equal("OK:0", AskPhoneBook("SAVEENTRY"))
                Assert.Equal({sEid}, ApiServer.Pb.Contacts.Where(Function(c) c.Value.Name.First = "Macro").Select(Function(c) c.Key))
                Assert.Equal("Piper", ApiServer.Pb.Contacts(sEid).Name.Last)
                ' Notes positions count from 1, and a range may reach the last character.
                AskPhoneBook("SETNOTES Hello")
                Assert.Equal("OK:Hello", AskPhoneBook("GETNOTES RANGE 1 5"))
                ' An answer longer than a frame's 2-byte length holds is cut to whole characters
                ' within it, and nothing follows the frame.
                Dim sNotes As String = New String("n"c, 20000)
                AskPhoneBook("SETNOTES " & sNotes) : AskPhoneBook("SETNOTESAPPEND " & sNotes)
                Dim sAnswer As String = Pumped(Function()
                                                   Using client As New IO.Pipes.NamedPipeClientStream(".", "oapipepb", IO.Pipes.PipeDirection.InOut)
                                                       client.Connect(5000)
                                                       ReadFrame(client)
                                                       WriteFrame(client, ChrW(0) & "pb:tests:api:GETNOTES ALL")
                                                       Return ReadFrame(client) & "|" & client.ReadByte()
                                                   End Using
                                               End Function)
                Assert.Equal("OK:" & sNotes & sNotes.Substring(0, 12764) & "|-1", sAnswer)
                ' A new entry saved through the select save is made too.
                For Each sCmd As String In {"NEWENTRY", "SETNAME FIRST=Selmacro", "SETNAME LAST=Pipe"} : AskPhoneBook(sCmd) : Next
                Assert.Equal("OK:0", AskPhoneBook("SAVEENTRYSELECT"))
                Assert.Single(ApiServer.Pb.Contacts.Values.Where(Function(c) c.Name.First = "Selmacro"))
            Finally
                frm.StopPipeServer()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SavedLoginIsReadBack()
        Dim oSave As New AccClientLoginRegistry With {.LoginAccount = "demo", .LoginUserName = "admin", .LoginPassword = "pw 1"}
        Try
            Assert.True(oSave.SaveRegistrySettings())
            Dim oLoad As New AccClientLoginRegistry
            Assert.True(oLoad.LoadRegistrySettings())
            Assert.Equal({"demo", "admin", "pw 1"}, {oLoad.LoginAccount, oLoad.LoginUserName, oLoad.LoginPassword})
            ' File > Clear Password Auto Login Only.
            oSave.ClearRegistrySettings(False, False, True)
            Assert.True(oLoad.LoadRegistrySettings())
            Assert.Equal({"admin", ""}, {oLoad.LoginUserName, oLoad.LoginPassword})
        Finally
            oSave.ClearRegistrySettings()
        End Try
    End Sub

    <Fact>
    Public Sub LoginKeyShorterThanTheCiphersIsRefused()
        ' A short key would be filled up from text the code holds.
        Assert.Throws(Of ArgumentException)(Function() LoginCrypto.EncryptStringToBase64String("pw", "short key"))
    End Sub

    <Fact>
    Public Sub CalendarAndPhoneBookReadEachOthersLogin()
        Dim sCal As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "007_QUAVABEX", "src", "bin", "Debug", "net48", "oacal.exe")
        Dim tCal As Type = Assembly.LoadFrom(IO.Path.GetFullPath(sCal)).GetType("QUAVABEX.AccClientDefaultLogin", True)

        ' The phone book starts the calendar with /DL=...
        Dim oPB As New AccClientDefaultLogin With {.AccountName = "demo", .UserName = "admin", .UserPW = "pw"}
        Assert.Equal(0, oPB.CreateEncryptedDefaultLogin())
        Dim oCal As Object = Activator.CreateInstance(tCal)
        tCal.GetProperty("DefaultLogin").SetValue(oCal, oPB.DefaultLogin)
        Assert.Equal(0, tCal.GetMethod("ParseEncryptedDefaultLogin").Invoke(oCal, Nothing))
        Assert.Equal({"demo", "admin", "pw"}, {"AccountName", "UserName", "UserPW"}.Select(Function(p) CStr(tCal.GetProperty(p).GetValue(oCal))).ToArray())

        ' ... and the calendar starts the phone book the same way.
        oCal = Activator.CreateInstance(tCal)
        tCal.GetProperty("AccountName").SetValue(oCal, "demo2")
        tCal.GetProperty("UserName").SetValue(oCal, "bob")
        tCal.GetProperty("UserPW").SetValue(oCal, "pw2")
        Assert.Equal(0, tCal.GetMethod("CreateEncryptedDefaultLogin").Invoke(oCal, Nothing))
        oPB = New AccClientDefaultLogin With {.DefaultLogin = CStr(tCal.GetProperty("DefaultLogin").GetValue(oCal))}
        Assert.Equal(0, oPB.ParseEncryptedDefaultLogin())
        Assert.Equal({"demo2", "bob", "pw2"}, {oPB.AccountName, oPB.UserName, oPB.UserPW})
    End Sub

End Class
