Imports System.IO.Pipes
Imports System.Text

''' <summary>
''' The calendar's jobs, each through the program's own classes against the stand-in server.
''' </summary>
<Collection("StandIn")>
Public Class CalendarJobTests
    Private ReadOnly fx As StandInFixture

    Public Sub New(fixture As StandInFixture)
        fx = fixture
        If ApiCredentials.gApiUid Is Nothing OrElse Not AccLogin4.gCurrentUser.LoggedIn Then
            Assert.Equal(0, fx.LogIn(StandInFixture.AdminUser))
        End If
    End Sub

    <Fact>
    Public Sub Login_OpensSessionAndWrongPasswordIsRefused()
        Assert.True(AccLogin4.gCurrentUser.LoggedIn)
        Assert.True(AccGuidHelper.IsValidGuidAndNotNullGuid(ApiCredentials.gApiSid, "B"))
        Assert.Equal(0, ApiSession.Validate())

        Dim other As New AccSessionWeb With {.LoginApp = 101, .AccountName = StandInFixture.Account,
                                             .UserName = StandInFixture.AdminUser, .UserPassword = "wrong"}
        Assert.NotEqual(0, other.LoginRequest())
        Assert.NotEqual("", other.ErrorDescription)
    End Sub

    <Fact>
    Public Sub SavedLogin_IsReadBackAndLogsInNextTime()
        Dim saved As New AccClientLoginRegistry With {.LoginAccount = StandInFixture.Account,
            .LoginUserName = StandInFixture.AdminUser, .LoginPassword = StandInFixture.Password}
        Try
            Assert.True(saved.SaveRegistrySettings())
            Dim loaded As New AccClientLoginRegistry
            Assert.True(loaded.LoadRegistrySettings())
            Assert.Equal(StandInFixture.Account, loaded.LoginAccount)
            Assert.Equal(StandInFixture.AdminUser, loaded.LoginUserName)
            Assert.Equal(StandInFixture.Password, loaded.LoginPassword)

            ' The next start: no login given, so the saved one is used and no dialog is needed.
            Assert.Equal(0, AccLogin4.LoginWeb(101, 0, True, "", "", "", True, False, "", False, 1, False))
            Assert.True(AccLogin4.gCurrentUser.LoggedIn)
            Assert.Equal(StandInFixture.AdminUser, AccLogin4.gCurrentUser.UserName)
        Finally
            saved.ClearRegistrySettings()
        End Try
    End Sub

    <Fact>
    Public Sub Logout_EndsTheSession()
        Assert.Equal(0, AccLogin4.LogoutWeb())
        Assert.False(AccLogin4.gCurrentUser.LoggedIn)
        Assert.Equal(1, ApiSession.Validate())
        Assert.Equal(0, fx.LogIn(StandInFixture.AdminUser))
        Assert.Equal(0, ApiSession.Validate())
    End Sub

    <Fact>
    Public Sub NewItem_RefusedByServerReportsTheError()
        AccLogin4.LogoutWeb()
        Try
            Dim appt As New CalNewApptHelper
            Assert.NotEqual(0, appt.NewAppt(Nothing, False, Date.Today.AddHours(9), ApiCredentials.gApiUid))
            Assert.NotEqual("", appt.ErrorDescription)
            Dim task As New CalNewTaskHelper
            Assert.NotEqual(0, task.NewTask(Nothing, Date.Today, ApiCredentials.gApiUid))
            Assert.NotEqual("", task.ErrorDescription)
        Finally
            Assert.Equal(0, fx.LogIn(StandInFixture.AdminUser))
        End Try
    End Sub

    <Fact>
    Public Sub SessionWatch_ReportsAccountState()
        Dim sError As String = ""
        Dim status = ApiSession.AccountStatus(sError)
        Assert.True(status IsNot Nothing, sError)
        Assert.True(status.IsValidSession)
    End Sub

    <Fact>
    Public Sub DayView_ShowsStoredAppointmentAndFreeSlots()
        Dim settings = fx.Settings()
        Dim dDay As Date = Date.Today.AddDays(3)
        Dim sID As String = fx.NewAppt(dDay.AddHours(10), "Dentist")
        Dim day = fx.LoadDay(dDay, ApiCredentials.gApiUid, settings)

        Dim html As New CalHtmlFormat With {.AssignedToUid = ApiCredentials.gApiUid}
        html.SetupDayViewAppts(settings)
        Dim s As String = html.FormatDay(day)
        Assert.Contains("Dentist", s)
        Assert.Contains($"#accapptedit?EID={sID}", s)
        ' A free slot of the schedule adds an appointment at its time.
        Dim sFree As String = dDay.AddHours(settings.ScheduleStartHour).ToString("yyyyMMddHHmm")
        Assert.Contains($"#accapptnew?Param={sFree}", s)
    End Sub

    <Fact>
    Public Sub WeekView_ShowsEachDayOnItsOwn()
        Dim settings = fx.Settings()
        Dim dMonday As Date = Date.Today.AddDays(14)
        While dMonday.DayOfWeek <> DayOfWeek.Monday
            dMonday = dMonday.AddDays(1)
        End While
        fx.NewAppt(dMonday.AddDays(2).AddHours(15), "Weekly review")

        Dim req As New DaysRequest With {
            .aid = ApiCredentials.gApiAid, .sid = ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id,
            .AssignedToUid = ApiCredentials.gApiUid, .ViewDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(dMonday),
            .TotalDays = 7, .TodayDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(Date.Now),
            .GetDayColors = True, .GetAppts = True, .GetTasks = True, .GetItemAssignedByMe = True}
        Dim api As New OaApiClient.CalView.Days(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(req))
        Dim week = api.ResultObject
        Assert.Equal(7, week.Days.Count)

        Dim html As New CalHtmlFormat With {.AssignedToUid = ApiCredentials.gApiUid}
        For i As Integer = 0 To 6
            html.SetupWeekView(settings)
            Dim s As String = html.FormatDay(week.Days(i))
            Assert.Equal(i = 2, s.Contains("Weekly review"))
        Next
    End Sub

    <Fact>
    Public Sub MonthView_ShowsAppointmentOnItsDate()
        Dim dDay As Date = New Date(Date.Today.Year, Date.Today.Month, 1).AddMonths(2).AddDays(9)
        fx.NewAppt(dDay.AddHours(9), "Board meeting")

        Using month As New rbCalMonth
            Assert.Equal(0, month.LoadMonth(dDay, ApiCredentials.gApiUid, ApiCredentials.gApiUid, True))
            Assert.Equal(0, month.ShowMonth())
            Dim cal As rbCalendar3 = FindControl(Of rbCalendar3)(month)
            Assert.Contains("Board meeting", cal.DayText(dDay.Day))
            Assert.DoesNotContain("Board meeting", cal.DayText(dDay.Day + 1))
        End Using
    End Sub

    <Fact>
    Public Sub SeveralCalendars_ShowEachUsersOwnDay()
        Dim settings = fx.Settings()
        Dim dDay As Date = Date.Today.AddDays(5)
        Dim sBobsID As String = fx.NewAppt(dDay.AddHours(11), "Bob's client call", fx.BobUid)

        Dim html As New CalHtmlFormat With {.AssignedToUid = fx.BobUid}
        html.SetupColumnView(settings, False, 1)
        Dim sBob As String = html.FormatDay(fx.LoadDay(dDay, fx.BobUid, settings))
        Assert.Contains("Bob Baker", sBob)
        Assert.Contains($"#accapptedit?EID={sBobsID}", sBob)

        html = New CalHtmlFormat With {.AssignedToUid = ApiCredentials.gApiUid}
        html.SetupColumnView(settings, False, 0)
        Dim sMine As String = html.FormatDay(fx.LoadDay(dDay, ApiCredentials.gApiUid, settings))
        ' In the user's own column it is listed only as assigned to Bob.
        Assert.DoesNotContain($"#accapptedit?EID={sBobsID}?Param", sMine.Substring(0, sMine.IndexOf("Assigned Appointments")))
        Assert.Contains("Assigned to Bob Baker", sMine)
    End Sub

    <Fact>
    Public Sub Preferences_AreSavedAndReadBack()
        Dim settings = fx.Settings()
        Dim iStart As Integer = If(settings.ScheduleStartHour = 7, 6, 7)
        settings.ScheduleStartHour = iStart
        settings.StartOnMonday = Not settings.StartOnMonday
        settings.ShowTaskSortOrder = 2
        Assert.Equal(0, settings.SaveSettings())

        Dim again = fx.Settings()
        Assert.Equal(iStart, again.ScheduleStartHour)
        Assert.Equal(settings.StartOnMonday, again.StartOnMonday)
        Assert.Equal(2, again.ShowTaskSortOrder)
    End Sub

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
        Dim answers As New List(Of String)
        Dim failure As Exception = Nothing
        ' As in the program, the window and its pipe server live on a thread of their own.
        Dim t As New Threading.Thread(
            Sub()
                Try
                    Using frm As New frmAccCalMain
                        frm.StartPipeServer()
                        Try
                            answers.Add(PipeRequest("oapipecal", "oacal:oapb:api:GETSTATUS"))
                            ' The server opens the pipe anew after each answer.
                            Threading.Thread.Sleep(500)
                            answers.Add(PipeRequest("oapipecal", "oacal:oapb:fax:GETSTATUS"))
                        Finally
                            frm.StopPipeServer()
                        End Try
                    End Using
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        t.Join()
        Assert.Null(failure)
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
            Try
                Using client As New NamedPipeClientStream(".", sPipe, PipeDirection.InOut)
                    client.Connect(5000)
                    Assert.Equal("I am " & sPipe, ReadFrame(client))
                    WriteFrame(client, Convert.ToChar(0) & sRequest)
                    Return ReadFrame(client)
                End Using
            Catch ex As IO.IOException When iTry < 3
                Threading.Thread.Sleep(500)
            End Try
        Next
        Return Nothing
    End Function

End Class
