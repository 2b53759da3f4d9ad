Imports System.IO.Pipes
Imports System.Text

''' <summary>
''' The calendar's jobs, each through the program's own classes against the stand-in server.
''' </summary>
<Collection("StandIn")>
Public Class CalendarJobTests
    ''' <summary>
    ''' Shared fixture of the "StandIn" collection; the constructor below hands it over only after
    ''' making sure a user is logged in.
    ''' </summary>
    Private ReadOnly fx As StandInFixture

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts logged in as the admin user,
    ''' even when the test before it ended logged out.
    ''' </summary>
    Public Sub New(fixture As StandInFixture)
        fx = fixture.LoggedIn()
    End Sub

    <Fact>
    Public Sub Login_OpensSessionAndWrongPasswordIsRefused()
        ' After the fixture's login, the global user is flagged as logged in, the session id is a
        ' valid non-null GUID in "B" form, and Validate returns 0.
        Assert.True(AccLogin4.gCurrentUser.LoggedIn)
        Assert.True(AccGuidHelper.IsValidGuidAndNotNullGuid(ApiCredentials.gApiSid, "B"))
        Assert.Equal(0, ApiSession.Validate())

        ' A second, separate session object is used for the refused login, so the fixture's own
        ' session is left as it is.
        Dim other As New AccSessionWeb With {.LoginApp = 101, .AccountName = StandInFixture.Account,
                                             .UserName = StandInFixture.AdminUser, .UserPassword = "wrong"}
        ' A non-zero result means the login was refused, and the error text must be filled in for
        ' the user.
        Assert.NotEqual(0, other.LoginRequest())
        Assert.NotEqual("", other.ErrorDescription)
    End Sub

    <Fact>
    Public Sub SavedLogin_IsReadBackAndLogsInNextTime()
        Dim saved As New AccClientLoginRegistry With {.LoginAccount = StandInFixture.Account,
            .LoginUserName = StandInFixture.AdminUser, .LoginPassword = StandInFixture.Password}
        ' Try/Finally clears the saved login even when an assert fails, so no later test or run
        ' logs in from it.
        Try
            Assert.True(saved.SaveRegistrySettings())
            Dim loaded As New AccClientLoginRegistry
            ' A fresh object is loaded, so the values checked come from the store and not from the
            ' fields of the object that saved them.
            Assert.True(loaded.LoadRegistrySettings())
            Assert.Equal(StandInFixture.Account, loaded.LoginAccount)
            Assert.Equal(StandInFixture.AdminUser, loaded.LoginUserName)
            Assert.Equal(StandInFixture.Password, loaded.LoginPassword)

            ' The next start: no login given, so the saved one is used and no dialog is needed.
            Assert.Equal(0, AccLogin4.LoginWeb(101, 0, True, "", "", "", True, False, "", False, 1, False))
            ' With no name or password given, the global user can only have come from the saved
            ' login, so its user name must match the one saved.
            Assert.True(AccLogin4.gCurrentUser.LoggedIn)
            Assert.Equal(StandInFixture.AdminUser, AccLogin4.gCurrentUser.UserName)
        Finally
            ' Called with no arguments, this clears the whole saved login.
            saved.ClearRegistrySettings()
        End Try
    End Sub

    <Fact>
    Public Sub SavedLogin_PasswordNotToBeRememberedIsGone()
        Dim saved As New AccClientLoginRegistry With {.LoginAccount = StandInFixture.Account,
            .LoginUserName = StandInFixture.AdminUser, .LoginPassword = StandInFixture.Password}
        Dim loaded As New AccClientLoginRegistry
        Try
            ' File > Clear Password Auto Login Only.
            Assert.True(saved.SaveRegistrySettings())
            ' The following asserts show that with these three flags the user name stays and only
            ' the password is removed.
            saved.ClearRegistrySettings(False, False, True)
            Assert.True(loaded.LoadRegistrySettings())
            ' Both values are compared as one array, so a failure reports the user name and the
            ' password together.
            Assert.Equal({StandInFixture.AdminUser, ""}, {loaded.LoginUserName, loaded.LoginPassword})

            ' A login with "Remember my Password" unticked saves the rest without it.
            Assert.True(saved.SaveRegistrySettings())
            ' The save just before this one stores a password again, so this save must overwrite
            ' it with nothing rather than keep the old value.
            saved.LoginPassword = ""
            Assert.True(saved.SaveRegistrySettings())
            Assert.True(loaded.LoadRegistrySettings())
            Assert.Equal({StandInFixture.AdminUser, ""}, {loaded.LoginUserName, loaded.LoginPassword})
        Finally
            ' The saved login is cleared in every case, as in the test above.
            saved.ClearRegistrySettings()
        End Try
    End Sub

    <Fact>
    Public Sub Logout_EndsTheSession()
        Assert.Equal(0, AccLogin4.LogoutWeb())
        Assert.False(AccLogin4.gCurrentUser.LoggedIn)
        ' After logout Validate returns 1, where 0 means a live session.
        Assert.Equal(1, ApiSession.Validate())
        ' Logs in again, which shows that a fresh login validates and leaves the session open for
        ' the tests that follow.
        Assert.Equal(0, fx.LogIn(StandInFixture.AdminUser))
        Assert.Equal(0, ApiSession.Validate())
    End Sub

    <Fact>
    Public Sub NewItem_RefusedByServerReportsTheError()
        ' Logged out, so the server refuses both new items and each helper must return non-zero
        ' with an error text.
        AccLogin4.LogoutWeb()
        Try
            Dim appt As New CalNewApptHelper
            Assert.NotEqual(0, appt.NewAppt(Nothing, False, Date.Today.AddHours(9), ApiCredentials.gApiUid))
            Assert.NotEqual("", appt.ErrorDescription)
            Dim task As New CalNewTaskHelper
            Assert.NotEqual(0, task.NewTask(Nothing, Date.Today, ApiCredentials.gApiUid))
            Assert.NotEqual("", task.ErrorDescription)
        Finally
            ' Logs back in inside Finally, so a failed assert still leaves the next test with a
            ' session.
            Assert.Equal(0, fx.LogIn(StandInFixture.AdminUser))
        End Try
    End Sub

    <Fact>
    Public Sub SessionWatch_ShowsTheAccountsNotice()
        ' The stand-in's account is unpaid: the first check (8 s after the start) shows the notice.
        OnMainForm(
            Sub(frm)
                ' The form is shown first, because in Windows Forms a control on a form that is
                ' not shown always reads Visible as False.
                frm.Show()
                frm.StartValidateSession()
                Try
                    ' The strip is looked up by name, and the wait has to last until the first
                    ' check of the session watch has run.
                    Assert.True(WaitFor(Function() Ctl(Of ToolStrip)(frm, "toolstripShutoff").Visible))
                    Assert.Equal("Your account is no longer active. Click here for details.", frm.tslShutoff.Text)
                Finally
                    ' Stops the watch's timer in every case, so it does not keep firing during
                    ' later tests.
                    frm.StopValidateSession()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub DayView_ShowsStoredAppointmentAndFreeSlots()
        Dim dDay As Date = Date.Today.AddDays(3)
        ' The appointment is stored before the form loads the day, so the day view has to fetch it
        ' from the server.
        fx.NewAppt(dDay.AddHours(10), "Dentist")
        OnMainForm(
            Sub(frm)
                frm.SetFocusDate(dDay, True)
                Dim day As DayResult = frm.mViewDay(0)
                Assert.Equal(dDay, day.ViewDate.Date)
                ' IsValidAppt tells stored appointments from free slots: the appointment is a
                ' valid entry, and the free slots checked next are not.
                Assert.Contains(day.ScheduledAppts, Function(a) a.IsValidAppt AndAlso a.Appt.Subject = "Dentist")
                ' The schedule's free slots start at the user's first hour.
                Assert.Contains(day.ScheduledAppts, Function(a) Not a.IsValidAppt AndAlso a.TimeslotStartHour = AccCalGlobalsNet.gCalUserSettings.ScheduleStartHour)
            End Sub)
    End Sub

    <Fact>
    Public Sub WeekView_ShowsEachDayOnItsOwn()
        Dim dWednesday As Date = Date.Today.AddDays(14)
        ' Moves forward from two weeks ahead to the next Wednesday, in at most six steps; for
        ' example, a Friday is moved on five days.
        While dWednesday.DayOfWeek <> DayOfWeek.Wednesday
            dWednesday = dWednesday.AddDays(1)
        End While
        fx.NewAppt(dWednesday.AddHours(15), "Weekly review")
        OnMainForm(
            Sub(frm)
                frm.SetFocusDate(dWednesday, True)
                ' The menu handler is called directly to switch to the week view, with no menu
                ' click needed.
                frm.mnuViewWeek_Click(Nothing, EventArgs.Empty)
                ' The week starts on Monday.
                Assert.Equal(dWednesday.AddDays(-2), frm.mViewWeek.Days(0).ViewDate.Date)
                ' Seven flags, one per day from Monday to Sunday; only index 2, Wednesday, is
                ' True. The ?. operator covers free slots, which have no Appt.
                Assert.Equal({False, False, True, False, False, False, False},
                             frm.mViewWeek.Days.Select(Function(d) d.ScheduledAppts.Any(Function(a) a.Appt?.Subject = "Weekly review")).ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub MonthView_ShowsAppointmentOnItsDate()
        ' First day of this month, two months on, plus 9 days gives the 10th. Day 11 always
        ' exists, so dDay.Day + 1 further down stays inside the month.
        Dim dDay As Date = New Date(Date.Today.Year, Date.Today.Month, 1).AddMonths(2).AddDays(9)
        fx.NewAppt(dDay.AddHours(9), "Board meeting")

        ' The month control is disposed when the block ends; it is never placed on a form.
        Using month As New rbCalMonth
            Assert.Equal(0, month.LoadMonth(dDay, ApiCredentials.gApiUid, ApiCredentials.gApiUid, True))
            Assert.Equal(0, month.ShowMonth())
            ' The calendar grid is nested inside the month control, so it is found by the
            ' recursive search at the bottom of this class.
            Dim cal As rbCalendar3 = FindControl(Of rbCalendar3)(month)
            ' DayText is indexed by day of month, so the item must be on the 10th and not on the
            ' 11th.
            Assert.Contains("Board meeting", cal.DayText(dDay.Day))
            Assert.DoesNotContain("Board meeting", cal.DayText(dDay.Day + 1))
        End Using
    End Sub

    <Fact>
    Public Sub AnotherUsersCalendar_ShowsTheirDay()
        Dim dDay As Date = Date.Today.AddDays(5)
        ' The item is assigned to the second user, so it can only appear once that user's calendar
        ' is picked.
        fx.NewAppt(dDay.AddHours(11), "Bob's client call", fx.BobUid)
        OnMainForm(
            Sub(frm)
                frm.Show()
                frm.SetFocusDate(dDay, True)
                ' The users list above the day picks whose calendar is shown.
                Dim users = Ctl(Of ComboBox)(frm, "cboUsers")
                ' Single fails unless exactly one list entry has that user's id as ItemKey;
                ' setting SelectedItem is what reloads the day, as the next line checks.
                users.SelectedItem = users.Items.Cast(Of AccListBoxItem)().Single(Function(i) i.ItemKey = fx.BobUid)
                Assert.Equal(fx.BobUid, frm.mViewDay(0).AssignedToUid)
                Assert.Contains(frm.mViewDay(0).ScheduledAppts, Function(a) a.IsValidAppt AndAlso a.Appt.Subject = "Bob's client call")
            End Sub)
    End Sub

    <Fact>
    Public Sub Preferences_AreSavedAndReadBack()
        Dim settings = fx.Settings()
        ' Chooses a start hour that differs from the current one (7 becomes 6, anything else
        ' becomes 7), so the save really changes a value.
        Dim iStart As Integer = If(settings.ScheduleStartHour = 7, 6, 7)
        settings.ScheduleStartHour = iStart
        settings.StartOnMonday = Not settings.StartOnMonday
        settings.ShowTaskSortOrder = 2
        Assert.Equal(0, settings.SaveSettings())

        ' A fresh read from the server, not the object that was saved.
        Dim again = fx.Settings()
        Assert.Equal(iStart, again.ScheduleStartHour)
        Assert.Equal(settings.StartOnMonday, again.StartOnMonday)
        Assert.Equal(2, again.ShowTaskSortOrder)
    End Sub

    <Fact>
    Public Sub Preferences_RefusedSaveReportsAndIsSentAgain()
        Dim settings = fx.Settings()
        Dim iStart As Integer = If(settings.ScheduleStartHour = 7, 6, 7)
        settings.ScheduleStartHour = iStart
        ' Logged out, so the server must refuse the save.
        AccLogin4.LogoutWeb()
        Try
            Assert.NotEqual(0, settings.SaveSettings())
            Assert.NotEqual("", settings.ErrorDescription)
        Finally
            ' Logs back in inside Finally, so a failing assert does not leave the session closed.
            Assert.Equal(0, fx.LogIn(StandInFixture.AdminUser))
        End Try

        ' The same object, still holding the changed hour, is saved again; this shows that a
        ' refused save keeps the values and sends them once a session exists.
        Assert.Equal(0, settings.SaveSettings())
        Assert.Equal(iStart, fx.Settings().ScheduleStartHour)
    End Sub

    <Fact>
    Public Sub MiniCalendar_ClickOnAPreviousMonthDayGoesToThatDay()
        ' ShowPrevMonth makes the grid draw the previous month's last days before the first of the
        ' month.
        Using frm As New Form, cal As New rbCalendar4 With {.Dock = DockStyle.Fill, .ShowPrevMonth = True}
            frm.Controls.Add(cal)
            ' February, the shorter month, shows January's last days greyed before its first.
            cal.FocusDate = New Date(2025, 2, 10)
            ' Showing the form and pumping messages lets the control lay itself out, so its cell
            ' position arrays hold real coordinates.
            frm.Show()
            Application.DoEvents()
            Dim dClicked As Date
            AddHandler cal.ClickOnPrevMonth, Sub(s, e) dClicked = e.dDate
            ' The grid has 42 cells (6 rows × 7 columns). This picks the first cell whose month
            ' adjustment is -1 (the previous month) and whose number is "31".
            Dim i As Integer = Enumerable.Range(0, 42).First(Function(n) Member(Of Integer())(cal, "mlMonthAdjust")(n) = -1 AndAlso Member(Of String())(cal, "msNumber")(n) = "31")
            Dim cl = Member(Of Integer())(cal, "cl"), ct = Member(Of Integer())(cal, "ct")
            ' The cell's column is i Mod 7 and its row is i \ 7; for example, i = 5 is column 5 of
            ' row 0. Adding 2 pixels puts the point inside that cell.
            Dim click As New MouseEventArgs(MouseButtons.Left, 1, cl(i Mod 7) + 2, ct(i \ 7) + 2, 0)
            ' Both mouse handlers run in order with the same point, as a real click would produce.
            CallPrivate(cal, "rbCalendar4_MouseDown", cal, click)
            CallPrivate(cal, "rbCalendar4_MouseUp", cal, click)
            Assert.Equal(New Date(2025, 1, 31), dClicked)
        End Using
    End Sub

    ''' <summary>
    ''' Depth-first search: each child is tested before its own children, and the first match wins.
    ''' Returns Nothing when no control of type T exists.
    ''' </summary>
    Private Shared Function FindControl(Of T As Control)(ByVal parent As Control) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then Return DirectCast(c, T)
            Dim found As T = FindControl(Of T)(c)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function
End Class

''' <summary>
''' The calendar's pipe server "oapipecal" as the phone book talks to it; it needs no login.
''' </summary>
Public Class PipeServerTests
    <Fact>
    Public Sub PipeServer_AnswersApiCommandsAndRejectsBadRequests()
        ' The list is filled on the worker thread and read only after Join, which guarantees the
        ' additions are seen.
        Dim answers As New List(Of String)
        ' An exception on another thread would not fail the test by itself, so it is captured and
        ' asserted after Join.
        Dim failure As Exception = Nothing
        ' As in the program, the window and its pipe server live on a thread of their own.
        Dim t As New Threading.Thread(
            Sub()
                Try
                    ' The form and its pipe server are created on this STA thread, which owns them
                    ' until the Using block ends.
                    Using frm As New frmAccCalMain
                        frm.StartPipeServer()
                        Try
                            ' A valid api request comes first, so it is answered with "OK:NORMAL".
                            answers.Add(PipeRequest("oapipecal", "oacal:oapb:api:GETSTATUS"))
                            ' The server opens the pipe anew after each answer.
                            Threading.Thread.Sleep(500)
                            ' A client that goes after the greeting, before its request, leaves the
                            ' server answering the next one.
                            Using client As New NamedPipeClientStream(".", "oapipecal", PipeDirection.InOut)
                                client.Connect(5000)
                                ' Only the greeting is read; the client is then disposed without
                                ' ever sending a request.
                                ReadFrame(client)
                            End Using
                            ' Gives the server time to open the pipe again before the next client
                            ' connects.
                            Threading.Thread.Sleep(500)
                            ' Runs on a task with a 10-second limit, so a server stuck on the
                            ' abandoned client yields "no answer" instead of hanging the test.
                            Dim ask = Threading.Tasks.Task.Run(Function() PipeRequest("oapipecal", "oacal:oapb:fax:GETSTATUS"))
                            answers.Add(If(ask.Wait(10000), ask.Result, "no answer"))
                        Finally
                            ' The pipe server is stopped in every case before the form is
                            ' disposed.
                            frm.StopPipeServer()
                        End Try
                    End Using
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        ' Windows Forms controls need a single-threaded apartment, and it must be set before the
        ' thread starts.
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        t.Join()
        Assert.Null(failure)
        ' The second answer shows the server survived the abandoned client and rejects the unknown
        ' request type "fax".
        Assert.Equal({"OK:NORMAL", "ERROR:Invalid RequestType (fax)"}, answers)
    End Sub

    ''' <summary>
    ''' A phone-book style client: frames of a 2-byte big-endian length and UTF-16LE text; the
    ''' server names itself first, then answers the request.
    ''' </summary>
    Private Shared Function PipeRequest(ByVal sPipe As String, ByVal sRequest As String) As String
        ' Under Mono a connection made while the server is still opening its pipe can be reset;
        ' the client then tries again, as a user would.
        For iTry As Integer = 1 To 3
            ' Only an IOException on tries 1 and 2 is caught and retried; on the third try it
            ' propagates and fails the test.
            Try
                Using client As New NamedPipeClientStream(".", sPipe, PipeDirection.InOut)
                    client.Connect(5000)
                    Assert.Equal("I am " & sPipe, ReadFrame(client))
                    ' The request goes out with a NUL character in front of it.
                    WriteFrame(client, Convert.ToChar(0) & sRequest)
                    Return ReadFrame(client)
                End Using
            Catch ex As IO.IOException When iTry < 3
                ' Waits before retrying, so the server can finish opening its pipe.
                Threading.Thread.Sleep(500)
            End Try
        Next
        Return Nothing
    End Function

End Class
