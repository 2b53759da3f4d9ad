Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms

Public Class AccCommTests

    <Fact>
    Public Sub ShellExecuteOpen_StartsProgramWithParamsInWorkingDirectory()
        ' Each run gets a new directory named by a GUID, so the file checked can only come from
        ' this call. The Finally deletes it with its contents.
        Dim dir = Path.Combine(Path.GetTempPath(), "acc-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            ' A return of 0 is taken as success. The program runs in dir, so the relative name
            ' opened.txt is created there.
            Assert.Equal(0, AccCommModule.ShellExecuteOpen("touch", "opened.txt", dir, False, 0))
            ' The started program runs on its own, so the test waits up to five seconds for the
            ' file before asserting.
            SpinWait.SpinUntil(Function() File.Exists(Path.Combine(dir, "opened.txt")), 5000)
            Assert.True(File.Exists(Path.Combine(dir, "opened.txt")))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub ExecuteCommand_ReturnsCalendarReply()
        Dim server = ServeOnce("oapipecal", "OK:")
        ' The reply given to ServeOnce must come back unchanged. The request must end with the
        ' program name, the message and the command, separated by colons.
        Assert.Equal("OK:", AccCommModule.ExecuteCommand("oacalserver", "wordperfect", "Show", "message"))
        Assert.EndsWith(":wordperfect:message:Show", server.Result)

        server = ServeOnce("oapipepb", "ERROR:Invalid command")
        ' The phone book pipe takes "api" in the place where the calendar request had the message,
        ' and an ERROR reply is passed back as it is.
        Assert.Equal("ERROR:Invalid command", AccCommModule.ExecuteCommandAPI("oapbserver", "msword", "NOPE"))
        Assert.EndsWith(":msword:api:NOPE", server.Result)
    End Sub

    <Fact>
    Public Sub SleepMe_PausesOnlyForPositiveTimes()
        Dim sw = Stopwatch.StartNew()
        AccCommModule.SleepMe(-5)
        AccCommModule.SleepMe(0)
        ' A negative and a zero time together must take under 100 ms. Then 200 must add at least
        ' 200 ms on the same stopwatch.
        Assert.True(sw.ElapsedMilliseconds < 100)
        AccCommModule.SleepMe(200)
        Assert.True(sw.ElapsedMilliseconds >= 200)
    End Sub

    <DllImport("user32.dll")>
    Private Shared Function GetForegroundWindow() As IntPtr
    End Function

    <Fact>
    Public Sub ActivateMe_BringsThisProgramsWindowForward()
        ' Needs a display and the user32 stand-in (MONO_CONFIG=stubs/user32/bin/mono.config).
        Using mine As New Form With {.Text = "AccComm " & Guid.NewGuid().ToString("N")}, other As New Form With {.Text = ""}
            mine.Show()
            ' An untitled window on top, which activation by this process passes over.
            other.Show()
            Application.DoEvents()
            ' This is checked first so that the later equality shows ActivateMe moved the focus,
            ' rather than finding the titled form already in front.
            Assert.NotEqual(mine.Handle, GetForegroundWindow())
            AccCommModule.ActivateMe()
            Application.DoEvents()
            Assert.Equal(mine.Handle, GetForegroundWindow())
        End Using
    End Sub

End Class
