''' <summary>
''' CalHtmlFormat's day, week and column pages, and its prints, for given items.
''' </summary>
Public Class CalHtmlFormatTests
    ''' <summary>
    ''' Every sample item uses this id as both assigned-to and assigned-by. Most formatters take it
    ''' as AssignedToUid, and the links then carry it as Owner.
    ''' </summary>
    Private Const Me1 As String = "{11111111-1111-1111-1111-111111111111}"

    Private Shared Function NewSettings() As AccCalUserSettingsNet
        Return New AccCalUserSettingsNet()
    End Function

    ''' <summary>
    ''' Unless it is all-day, each appointment fills one hour from iHour: 9 gives the 9 to 10 slot.
    ''' </summary>
    Private Shared Function Appt(ByVal sID As String, ByVal sSubject As String, ByVal iHour As Integer, Optional ByVal bAllDay As Boolean = False) As DayAppt
        Return New DayAppt With {.IsValidAppt = True, .TimeslotStartHour = iHour, .TimeslotEndHour = iHour + 1,
            .Appt = New CalAppt With {.ApptID = sID, .Subject = sSubject, .IsAllDay = bAllDay, .AssignedToUid = Me1, .AssignedByUid = Me1}}
    End Function

    ''' <summary>
    ''' Leaving dDue at Nothing makes IsDueDateValid False. Any other date makes it True.
    ''' </summary>
    Private Shared Function Task(ByVal sID As String, ByVal sSubject As String, ByVal bHigh As Boolean, ByVal bLow As Boolean,
                                 Optional ByVal dDue As Date = Nothing) As DayTask
        Return New DayTask With {.Task = New CalTask With {.TaskID = sID, .Subject = sSubject, .IsPriorityHigh = bHigh,
            .IsPriorityLow = bLow, .IsDueDateValid = dDue <> Nothing, .DueDate = dDue, .AssignedToUid = Me1, .AssignedByUid = Me1}}
    End Function

    ''' <summary>
    ''' The day holds one all-day item and an 8 o'clock slot left without a valid appointment,
    ''' because IsValidAppt is False. It also holds a 9 o'clock appointment whose subject has HTML
    ''' special characters, a low-priority task, and a high-priority task due the day before dDate.
    ''' </summary>
    Private Shared Function SampleDay(ByVal dDate As Date) As DayResult
        Return New DayResult With {
            .AssignedToUid = Me1, .AssignedToName = "Alice Admin", .ViewDate = dDate,
            .DayColors = New List(Of DayColor) From {New DayColor With {.ColorID = "{C0}", .ColorName = "Holiday", .ColorBackground = 255}},
            .AllDayAppts = New List(Of DayAppt) From {Appt("{A1}", "Conference", 0, True)},
            .ScheduledAppts = New List(Of DayAppt) From {
                New DayAppt With {.TimeslotStartHour = 8, .TimeslotEndHour = 9},
                Appt("{A2}", "Dentist <Dr. B & C>", 9)},
            .TasksToDo = New List(Of DayTask) From {
                Task("{T1}", "Low one", False, True),
                Task("{T2}", "High one", True, False, dDate.AddDays(-1))},
            .TasksDoneOnViewDate = New List(Of DayTask)}
    End Function

    <Fact>
    Public Sub DayView_AppointmentsPaneLinksEveryItemAndFreeSlot()
        Dim d As New Date(2030, 5, 6)
        Dim f As New CalHtmlFormat With {.AssignedToUid = Me1}
        f.SetupDayViewAppts(NewSettings())
        Dim s As String = f.FormatDay(SampleDay(d))

        Assert.Contains("Monday, May 6, 2030", s)
        Assert.Contains("#accalldayedit?EID={A1}", s)
        ' Param is the slot start as yyyyMMddHHmm: 6 May 2030 at 9:00 gives 203005060900. The
        ' doubled braces in the interpolated string produce a literal {A2}.
        Assert.Contains($"#accapptedit?EID={{A2}}?Param=203005060900?Owner={Me1}", s)
        ' The 8 o'clock slot has no valid appointment, so it is offered as a new-appointment link
        ' at 0800.
        Assert.Contains($"#accapptnew?Param=203005060800?Owner={Me1}", s)
        ' The all-day and day-colour links take only the date, as yyyyMMdd.
        Assert.Contains("#accalldaynew?Param=20300506", s)
        Assert.Contains("#accactdaycolorsitemedit?EID={C0}?Param=20300506", s)
        ' Text is escaped; tasks belong to the other pane.
        Assert.Contains("Dentist &lt;Dr. B &amp; C&gt;", s)
        Assert.DoesNotContain("High one", s)
    End Sub

    <Fact>
    Public Sub DayView_TasksPaneSortsAndMarksOverdue()
        ' The day is today, so the high task, due yesterday, is overdue, and the day is not in the
        ' past.
        Dim d As Date = Date.Today
        Dim f As New CalHtmlFormat With {.AssignedToUid = Me1}
        f.SetupDayViewTasks(NewSettings(), False)
        Dim s As String = f.FormatDay(SampleDay(d))

        Assert.DoesNotContain("Dentist", s)
        ' With default settings the tasks are ordered by priority: high before low, whatever their
        ' subjects.
        Assert.True(s.IndexOf("High one") < s.IndexOf("Low one"), "priority A comes before C")
        Assert.Contains("#acctaskedit?EID={T2}", s)
        Assert.Contains($"#acctasknew?Param={d:yyyyMMdd}", s)
        Assert.Contains("Overdue:", s)
        Assert.Contains("#acctasksort?Param=1", s)

        ' A past day offers no new task.
        f.SetupDayViewTasks(NewSettings(), True)
        Assert.DoesNotContain("#acctasknew", f.FormatDay(SampleDay(d.AddDays(-3))))
    End Sub

    <Fact>
    Public Sub DayView_SortBySubjectFollowsTheSetting()
        Dim settings As AccCalUserSettingsNet = NewSettings()
        ' Sorting by subject puts "High one" before "Low one", the same order that priority gives.
        ' Adding "Alpha", a low-priority task, is what shows the order really comes from the
        ' subject.
        settings.ShowTaskSortOrder = CInt(enumAccActions_ShowTaskSortOrder.Subject)
        Dim f As New CalHtmlFormat
        f.SetupDayViewTasks(settings, False)
        Dim s As String = f.FormatDay(SampleDay(Date.Today))
        Assert.True(s.IndexOf("Low one") > s.IndexOf("High one"))
        Dim day = SampleDay(Date.Today)
        day.TasksToDo.Add(Task("{T3}", "Alpha", False, True))
        s = f.FormatDay(day)
        Assert.True(s.IndexOf("Alpha") < s.IndexOf("High one"))
    End Sub

    <Fact>
    Public Sub WeekView_HidesFreeSlotsAndBordersToday()
        Dim f As New CalHtmlFormat With {.AssignedToUid = Me1}
        f.SetupWeekView(NewSettings())
        Dim sToday As String = f.FormatDay(SampleDay(Date.Today))
        Assert.Contains("#accapptedit?EID={A2}", sToday)
        Assert.Contains("High one", sToday)
        ' Week view shows the booked 9 o'clock appointment and the tasks, but no link for the free
        ' 8 o'clock slot.
        Assert.DoesNotContain("#accapptnew?Param=" & Date.Today.ToString("yyyyMMdd") & "0800", sToday)
        Assert.Contains("border: 2px solid", sToday)
        ' Only today's cell gets the 2px border, which is checked against tomorrow with the same
        ' items.
        Assert.DoesNotContain("border: 2px solid", f.FormatDay(SampleDay(Date.Today.AddDays(1))))
    End Sub

    <Fact>
    Public Sub ColumnView_NamesTheUserAndFollowsItsMode()
        Dim settings As AccCalUserSettingsNet = NewSettings()
        Dim f As New CalHtmlFormat With {.AssignedToUid = Me1}
        ' With default settings, column 0 shows appointments along with its used and none mode
        ' links.
        f.SetupColumnView(settings, False, 0)
        Dim s As String = f.FormatDay(SampleDay(Date.Today))
        Assert.Contains("Alice Admin", s)
        Assert.Contains("#acccolumnapptused", s)
        Assert.Contains("#acccolumnapptnone", s)
        Assert.Contains("Dentist", s)

        ' After this setting call on column 0, the same day shows tasks instead of appointments
        ' and offers the "all" link.
        settings.SetShowColumnMRUApptStatus_None(0)
        f.SetupColumnView(settings, False, 0)
        s = f.FormatDay(SampleDay(Date.Today))
        Assert.DoesNotContain("Dentist", s)
        Assert.Contains("High one", s)
        Assert.Contains("#acccolumnapptall", s)
    End Sub

    <Fact>
    Public Sub Prints_CarryNoLinks()
        ' Two days are printed, so a page break must separate them. No "#acc" link prefix may
        ' appear anywhere in the print.
        Dim days As New DaysResult With {.Days = New List(Of DayResult) From {SampleDay(Date.Today), SampleDay(Date.Today.AddDays(1))}}
        Dim s As String = New CalHtmlFormat().PrintDays(days, NewSettings())
        Assert.DoesNotContain("#acc", s)
        Assert.Contains("page-break-after", s)
        Assert.Contains("Dentist", s)

        Dim appt As New DorvaZa.CalEdit.CalEditAppt With {.Subject = "Lunch", .Location = "Cafe", .Status = CalStatus.Confirmed,
            .StartDate = New Date(2030, 1, 2, 12, 0, 0), .EndDate = New Date(2030, 1, 2, 13, 0, 0)}
        s = New CalHtmlFormat().PrintApptApi(appt, NewSettings())
        Assert.Contains("Lunch", s)
        Assert.Contains("Confirmed", s)
        Assert.DoesNotContain("#acc", s)

        ' A Status of 1 must print as "Complete/Done".
        Dim task As New DorvaZa.CalEdit.CalEditTask With {.Subject = "Report", .Priority = 1, .Status = 1,
            .StartDate = New Date(2030, 1, 2), .CompleteDate = New Date(2030, 1, 3)}
        s = New CalHtmlFormat().PrintTaskApi(task, NewSettings())
        Assert.Contains("Report", s)
        Assert.Contains("Complete/Done", s)
    End Sub
End Class
