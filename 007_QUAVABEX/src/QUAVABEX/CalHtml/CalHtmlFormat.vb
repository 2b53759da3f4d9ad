Imports System.Environment
Imports DorvaZa.CalView

Namespace QUAVABEX.CalHtml

''' <summary>
''' Order of the open tasks in a day. The "tasksort" link sends the number back as its Param.
''' </summary>
Public Enum enumAccActions_ShowTaskSortOrder
    ''' <summary>
    ''' These numbers are also indexes into TaskSortLinks' names array (Priority, Subject, Due) and
    ''' the Param a sort link sends. SetupStandard gets its value by casting the stored user
    ''' setting, so a number outside 0 to 2 sorts as Priority in SortTasks and leaves no name bold
    ''' in TaskSortLinks.
    ''' </summary>
    Priority = 0
    Subject = 1
    DueDate = 2
End Enum

''' <summary>
''' Builds the HTML of one day for the day, week and column views, and the HTML prints of days,
''' appointments and tasks. A Setup method runs first; SetupStandard resets every flag, so nothing
''' carries over from an earlier setup. Links are "#acc[cmd]?EID=..?Param=.." and are handled by
''' the main form's WebExecuteCommand2.
''' </summary>
Public Class CalHtmlFormat
    Inherits CalHtmlBase

#Region "Constants"
    Protected Const cSpanEnd As String = "</span>"
    ''' <summary>
    ''' The culture's short date pattern. It is used for due dates, for the dates in front of past
    ''' and future task lines, and for the created-by date in prints.
    ''' </summary>
    Protected Const mcShortDate As String = "d"

    ''' <summary>
    ''' Each span start names a CSS class that FormatStyles defines in the page's style block, so
    ''' renaming a class here means renaming it there too. Every one of them is closed with
    ''' cSpanEnd.
    ''' </summary>
    Private Const cSpanStartHeading As String = "<span class='oa-dayheading'>"
    Private Const cSpanStartSection As String = "<span class='oa-section'>"
    Private Const cSpanStartItem As String = "<span class='oa-item'>"
    Private Const cSpanStartSmall As String = "<span class='oa-small'>"
    Private Const cSpanStartDone As String = "<span class='oa-done'>"
    ''' <summary>
    ''' The overdue style also marks the "!" that ApptText puts in front of a conflicting time slot.
    ''' </summary>
    Private Const cSpanStartOverdue As String = "<span class='oa-overdue'>"
#End Region

#Region "Settings"
    ''' <summary>
    ''' No flag here keeps its value from one setup to the next. SetupStandard assigns every one of
    ''' them, and each view's setup is SetupStandard followed by its own overrides.
    ''' </summary>
    Protected mbShowSmallDate As Boolean
    Protected mbShowSmallHeadings As Boolean
    Protected mbShowDayColors As Boolean
    Protected mbShowAssignedAppts As Boolean
    Protected mbShowAssignedTasks As Boolean
    Protected mbShowAssignedBy As Boolean
    Protected mbShowCreatedBy As Boolean
    Protected mbShowTodayIs As Boolean
    Protected mbShowTodayBorder As Boolean
    Protected mbShowDateHeading As Boolean
    Protected msShowDateFormat As String

    ''' <summary>
    ''' Each pair decides whether a section's heading shows when the section has no items (OnBlank)
    ''' or has some (OnNonBlank). Section picks one of the pair according to whether its item text
    ''' is empty. The NEW and sort links sit in the heading, so they vanish along with it.
    ''' </summary>
    Protected mbShowAllDayHeadingOnBlank As Boolean
    Protected mbShowAllDayHeadingOnNonBlank As Boolean
    Protected mbShowApptHeadingOnBlank As Boolean
    Protected mbShowApptHeadingOnNonBlank As Boolean
    Protected mbShowTaskHeadingOnBlank As Boolean
    Protected mbShowTaskHeadingOnNonBlank As Boolean
    Protected mbShowDoneTaskHeadingOnBlank As Boolean
    Protected mbShowDoneTaskHeadingOnNonBlank As Boolean

    ''' <summary>
    ''' A past-done or future-open section is drawn only when its flag is on and its day count is
    ''' above 0. SetupStandard turns both off and sets the counts to 0, so the public properties
    ''' must be set after the Setup call for these sections to appear.
    ''' </summary>
    Protected mbShowPastDoneTasks As Boolean
    Protected mbShowFutureNotDoneTasks As Boolean
    Protected miShowPastDoneTaskDayCount As Integer
    Protected miShowFutureNotDoneTaskDayCount As Integer

    Protected mbShowCommentText As Boolean
    Protected mbShowCommentLink As Boolean
    Protected mbShowContactLinks As Boolean
    Protected mbShowContactsSeparate As Boolean
    Protected mbShowCats As Boolean
    Protected mbShowStartTime As Boolean
    Protected mbShowEndTime As Boolean
    Protected mbShowSubject As Boolean
    Protected mbShowLocation As Boolean
    Protected mbShowStatus As Boolean
    Protected mbShowDone As Boolean
    Protected mbShowDueDate As Boolean
    Protected mbShowPriority As Boolean
    Protected mbShowSubPriority As Boolean
    Protected mbShowAppts As Boolean
    ''' <summary>
    ''' With this off, a scheduled entry that has no valid appointment is skipped instead of being
    ''' shown as a clickable free time.
    ''' </summary>
    Protected mbShowEmptyTimeslots As Boolean
    Protected mbShowAllDayEvents As Boolean
    Protected mbShowTasks As Boolean
    Protected mbShowDoneTasks As Boolean

    ' Links: to open an item, to add one, and the view switches (sort order, column mode).
    Protected mbItemHyperlinksOn As Boolean
    ''' <summary>
    ''' NEW links also control the clickable empty time slots. The "Day Colors" link on a day
    ''' without colors needs both this flag and item links.
    ''' </summary>
    Protected mbNewHyperlinksOn As Boolean
    ''' <summary>
    ''' Sort links show only when item links are also on (see TaskSortLinks). SetupNoHyperlinks
    ''' therefore removes them even if this flag were left on.
    ''' </summary>
    Protected mbTaskSortHyperlinksOn As Boolean
    Protected mbColumnHyperlinksOn As Boolean
    Protected mbShowColumnUser As Boolean
    ''' <summary>
    ''' The number is also the index of the mode that ColumnModeLinks shows in bold instead of as a
    ''' link.
    ''' </summary>
    Protected miColumnApptStatus As Integer ' 0 all time slots, 1 only used ones, 2 no appointments

    ''' <summary>
    ''' Sent with every NEW link, empty-slot link and subject link. None of the Setup methods touch
    ''' it, so it keeps its value across them.
    ''' </summary>
    Public Property AssignedToUid As String = ""
    Public Property Show24HourClock As Boolean
    Public Property ShowMediumPriority As Boolean
    Public Property ShowTaskSortOrder As enumAccActions_ShowTaskSortOrder

    ''' <summary>
    ''' These properties write the same fields the Setup methods assign. A value set before a Setup
    ''' call is overwritten, so set them after it.
    ''' </summary>
    Public Property ShowDayColors As Boolean
        Get
            Return mbShowDayColors
        End Get
        Set(value As Boolean)
            mbShowDayColors = value
        End Set
    End Property
    Public Property ShowAssignedAppts As Boolean
        Get
            Return mbShowAssignedAppts
        End Get
        Set(value As Boolean)
            mbShowAssignedAppts = value
        End Set
    End Property
    Public Property ShowAssignedTasks As Boolean
        Get
            Return mbShowAssignedTasks
        End Get
        Set(value As Boolean)
            mbShowAssignedTasks = value
        End Set
    End Property
    Public Property ShowAllDayEvents As Boolean
        Get
            Return mbShowAllDayEvents
        End Get
        Set(value As Boolean)
            mbShowAllDayEvents = value
        End Set
    End Property
    Public Property ShowAppts As Boolean
        Get
            Return mbShowAppts
        End Get
        Set(value As Boolean)
            mbShowAppts = value
        End Set
    End Property
    Public Property ShowTasks As Boolean
        Get
            Return mbShowTasks
        End Get
        Set(value As Boolean)
            mbShowTasks = value
        End Set
    End Property
    Public Property ShowDoneTasks As Boolean
        Get
            Return mbShowDoneTasks
        End Get
        Set(value As Boolean)
            mbShowDoneTasks = value
        End Set
    End Property
    Public Property ShowStartTime As Boolean
        Get
            Return mbShowStartTime
        End Get
        Set(value As Boolean)
            mbShowStartTime = value
        End Set
    End Property
    Public Property ShowEndTime As Boolean
        Get
            Return mbShowEndTime
        End Get
        Set(value As Boolean)
            mbShowEndTime = value
        End Set
    End Property
    Public Property ShowSubject As Boolean
        Get
            Return mbShowSubject
        End Get
        Set(value As Boolean)
            mbShowSubject = value
        End Set
    End Property
    Public Property ShowLocation As Boolean
        Get
            Return mbShowLocation
        End Get
        Set(value As Boolean)
            mbShowLocation = value
        End Set
    End Property
    Public Property ShowContactLinks As Boolean
        Get
            Return mbShowContactLinks
        End Get
        Set(value As Boolean)
            mbShowContactLinks = value
        End Set
    End Property
    Public Property ShowCommentText As Boolean
        Get
            Return mbShowCommentText
        End Get
        Set(value As Boolean)
            mbShowCommentText = value
        End Set
    End Property
    Public Property ShowDueDate As Boolean
        Get
            Return mbShowDueDate
        End Get
        Set(value As Boolean)
            mbShowDueDate = value
        End Set
    End Property
    Public Property ShowPriority As Boolean
        Get
            Return mbShowPriority
        End Get
        Set(value As Boolean)
            mbShowPriority = value
        End Set
    End Property
    Public Property ShowPastDoneTasks As Boolean
        Get
            Return mbShowPastDoneTasks
        End Get
        Set(value As Boolean)
            mbShowPastDoneTasks = value
        End Set
    End Property
    ''' <summary>
    ''' The count is in days back from the view date. Viewing day 10 with a count of 3 keeps done
    ''' tasks whose own date is day 7 or later (ViewDate.Date &gt;= view date minus 3).
    ''' </summary>
    Public Property ShowPastDoneTaskDayCount As Integer
        Get
            Return miShowPastDoneTaskDayCount
        End Get
        Set(value As Integer)
            miShowPastDoneTaskDayCount = value
        End Set
    End Property
    Public Property ShowFutureNotDoneTasks As Boolean
        Get
            Return mbShowFutureNotDoneTasks
        End Get
        Set(value As Boolean)
            mbShowFutureNotDoneTasks = value
        End Set
    End Property
    ''' <summary>
    ''' The count is in days ahead of the view date, inclusive. Viewing day 10 with a count of 3
    ''' keeps open tasks dated up to and including day 13.
    ''' </summary>
    Public Property ShowFutureNotDoneTaskDayCount As Integer
        Get
            Return miShowFutureNotDoneTaskDayCount
        End Get
        Set(value As Integer)
            miShowFutureNotDoneTaskDayCount = value
        End Set
    End Property
#End Region

#Region "Setup"

    ''' <summary>
    ''' Everything on, with links, as the day view shows it; the other setups start from here.
    ''' </summary>
    Public Sub SetupStandard(ByRef uSettings As AccCalUserSettingsNet)
        ' The clock, medium priority, sort order, sub-priority, the who-fields and the day-view
        ' contact, category and comment choices come from the user settings. Everything else gets
        ' a fixed day-view default.
        Show24HourClock = uSettings.Show24HourClock
        ShowMediumPriority = uSettings.ShowMediumPriority
        ShowTaskSortOrder = CType(uSettings.ShowTaskSortOrder, enumAccActions_ShowTaskSortOrder)
        mbShowSubPriority = uSettings.ShowSubPriority
        ' A single user setting, ShowAssignedEvents, turns on both the assigned appointments and
        ' the assigned tasks sections.
        mbShowAssignedAppts = uSettings.ShowAssignedEvents
        mbShowAssignedTasks = uSettings.ShowAssignedEvents
        mbShowAssignedBy = uSettings.ShowAssignedBy
        mbShowCreatedBy = uSettings.ShowCreatedBy
        mbShowContactsSeparate = uSettings.ShowContactsSeparateDay
        mbShowCats = uSettings.ShowCatsDay
        mbShowCommentText = uSettings.ShowCommentDay
        mbShowCommentLink = False

        mbShowSmallDate = False
        mbShowSmallHeadings = False
        mbShowDayColors = True
        mbShowTodayIs = True
        mbShowTodayBorder = False
        mbShowDateHeading = True
        msShowDateFormat = "dddd, MMMM d, yyyy"

        mbShowAllDayHeadingOnBlank = True
        mbShowAllDayHeadingOnNonBlank = True
        mbShowApptHeadingOnBlank = True
        mbShowApptHeadingOnNonBlank = True
        mbShowTaskHeadingOnBlank = True
        mbShowTaskHeadingOnNonBlank = True
        ' A Completed Tasks section with nothing in it draws nothing at all. An empty Tasks
        ' section still shows its heading and NEW link.
        mbShowDoneTaskHeadingOnBlank = False
        mbShowDoneTaskHeadingOnNonBlank = True

        mbShowPastDoneTasks = False
        mbShowFutureNotDoneTasks = False
        miShowPastDoneTaskDayCount = 0
        miShowFutureNotDoneTaskDayCount = 0

        mbShowContactLinks = True
        mbShowStartTime = True
        mbShowEndTime = True
        mbShowSubject = True
        mbShowLocation = True
        mbShowStatus = True
        mbShowDone = True
        mbShowDueDate = True
        mbShowPriority = True
        mbShowAppts = True
        mbShowEmptyTimeslots = True
        mbShowAllDayEvents = True
        mbShowTasks = True
        mbShowDoneTasks = True

        ' Item and NEW links start on. Sort links are turned on only by SetupDayViewTasks, and
        ' column links only by SetupColumnView.
        mbItemHyperlinksOn = True
        mbNewHyperlinksOn = True
        mbTaskSortHyperlinksOn = False
        mbColumnHyperlinksOn = False
        mbShowColumnUser = False
        miColumnApptStatus = 0
    End Sub

    ''' <summary>
    ''' For printing: no link of any kind, and no zoom or drop scripts depend on them.
    ''' </summary>
    Public Sub SetupNoHyperlinks()
        ' This must follow SetupStandard, which turns item and NEW links back on. Contact names
        ' still print because mbShowContactLinks stays on; they just appear without the lookup
        ' link, since FormatNameNet checks mbItemHyperlinksOn.
        mbItemHyperlinksOn = False
        mbNewHyperlinksOn = False
        mbTaskSortHyperlinksOn = False
        mbColumnHyperlinksOn = False
        mbShowCommentLink = False
    End Sub

    ''' <summary>
    ''' The appointments pane of the day view: date, day colors, all-day events and the schedule.
    ''' </summary>
    Public Sub SetupDayViewAppts(ByRef uSettings As AccCalUserSettingsNet)
        ' Open, done and assigned tasks are all switched off, so only the date, day colors,
        ' all-day events, schedule and assigned appointments remain.
        SetupStandard(uSettings)
        mbShowTasks = False
        mbShowDoneTasks = False
        mbShowAssignedTasks = False
    End Sub

    ''' <summary>
    ''' Same as SetupDayViewAppts; the tasks pane is hidden, so no task section is drawn either.
    ''' </summary>
    Public Sub SetupDayViewApptsOnly(ByRef uSettings As AccCalUserSettingsNet)
        SetupDayViewAppts(uSettings)
    End Sub

    ''' <summary>
    ''' The tasks pane of the day view. On a past date no new task is offered and an empty to-do
    ''' list gets no heading.
    ''' </summary>
    Public Sub SetupDayViewTasks(ByRef uSettings As AccCalUserSettingsNet, ByVal bIsPastDate As Boolean)
        ' The appointment side is switched off entirely. Open, done and assigned tasks stay on
        ' from SetupStandard, and the sort links come on here.
        SetupStandard(uSettings)
        mbShowDateHeading = False
        mbShowDayColors = False
        mbShowAllDayEvents = False
        mbShowAppts = False
        mbShowAssignedAppts = False
        mbTaskSortHyperlinksOn = True
        ' On a past date the Tasks heading loses its NEW link and disappears when there are no
        ' open tasks. The Completed Tasks heading keeps its own flags.
        If bIsPastDate Then
            mbNewHyperlinksOn = False
            mbShowTaskHeadingOnBlank = False
        End If
    End Sub

    ''' <summary>
    ''' The tasks pane alone (appointments hidden): it carries the date and day colors itself.
    ''' </summary>
    Public Sub SetupDayViewTasksOnly(ByRef uSettings As AccCalUserSettingsNet, ByVal bIsPastDate As Boolean)
        ' Runs the full tasks setup first, including the past-date changes, then restores the date
        ' heading and day colors that it had turned off.
        SetupDayViewTasks(uSettings, bIsPastDate)
        mbShowDateHeading = True
        mbShowDayColors = True
    End Sub

    ''' <summary>
    ''' One day of the week view: small date heading, no empty time slots, week settings.
    ''' </summary>
    Public Sub SetupWeekView(ByRef uSettings As AccCalUserSettingsNet)
        SetupStandard(uSettings)
        mbShowContactsSeparate = uSettings.ShowContactsSeparateWeek
        mbShowCats = uSettings.ShowCatsWeek
        mbShowCommentText = uSettings.ShowCommentWeek
        mbShowSmallDate = True
        mbShowSmallHeadings = True
        mbShowTodayIs = False
        mbShowTodayBorder = True
        msShowDateFormat = "ddd, MMM d"
        ' Empty slots are dropped, and the all-day and appointment sections never get a heading.
        ' Task, completed and assigned headings still show when those sections have items.
        mbShowEmptyTimeslots = False
        mbShowAllDayHeadingOnBlank = False
        mbShowAllDayHeadingOnNonBlank = False
        mbShowApptHeadingOnBlank = False
        mbShowApptHeadingOnNonBlank = False
        mbShowTaskHeadingOnBlank = False
        mbShowDoneTaskHeadingOnBlank = False
    End Sub

    ''' <summary>
    ''' One user's column of the column view. The column's own mode (all slots, used slots, no
    ''' appointments) comes from the settings for index lIndex.
    ''' </summary>
    Public Sub SetupColumnView(ByRef uSettings As AccCalUserSettingsNet, ByVal bIsPastDate As Boolean, ByVal lIndex As Integer)
        SetupStandard(uSettings)
        mbShowContactsSeparate = uSettings.ShowContactsSeparateColumn
        mbShowCats = uSettings.ShowCatsColumn
        mbShowCommentText = uSettings.ShowCommentColumn
        mbShowSmallDate = True
        mbShowSmallHeadings = True
        mbShowTodayIs = False
        mbShowColumnUser = True
        mbColumnHyperlinksOn = True
        msShowDateFormat = "ddd, MMM d, yyyy"
        ' None is checked before Used. If both report true for an index, the column shows no
        ' appointments. The 2, 1 or 0 stored here is the mode ColumnModeLinks shows in bold.
        If uSettings.IsShowColumnMRUApptStatus_None(lIndex) Then
            miColumnApptStatus = 2
            mbShowAppts = False
            mbShowAllDayEvents = False
            mbShowAssignedAppts = False
        ElseIf uSettings.IsShowColumnMRUApptStatus_Used(lIndex) Then
            miColumnApptStatus = 1
            mbShowEmptyTimeslots = False
        Else
            miColumnApptStatus = 0
        End If
        ' Only the Tasks heading is hidden on a past date. Unlike the day view's tasks pane, the
        ' NEW links stay on here.
        If bIsPastDate Then mbShowTaskHeadingOnBlank = False
    End Sub

#End Region

#Region "Public formatting"

    ''' <summary>
    ''' The whole page for one day as the current setup shows it.
    ''' </summary>
    Public Function FormatDay(ByVal uDay As DayResult) As String
        ' Nothing gives an empty string, not an empty page. The script from myNoZoomScript is
        ' added only while item links are on.
        If uDay Is Nothing Then Return ""
        Return myAddBodyTags(FormatDayBody(uDay), mbItemHyperlinksOn)
    End Function

    ''' <summary>
    ''' Every day of the result, one after the other with a page break between them, without links.
    ''' </summary>
    Public Function PrintDays(ByVal uDays As DaysResult, ByRef uSettings As AccCalUserSettingsNet) As String
        ' Runs its own setup, so any earlier setup and any property set before this call is lost.
        ' The printout uses day-view defaults with comments forced on and the assigned sections
        ' and the "Today is" prefix off.
        SetupStandard(uSettings)
        SetupNoHyperlinks()
        mbShowTodayIs = False
        mbShowAssignedTasks = False
        mbShowAssignedAppts = False
        mbShowCommentText = True
        Dim s As String = ""
        ' Nothing, or a result without Days, gives an empty body. Every day except the last is
        ' wrapped in a div that breaks the page after it, so 3 days print on 3 pages without a
        ' trailing blank page.
        If uDays?.Days IsNot Nothing Then
            For i As Integer = 0 To uDays.Days.Count - 1
                Dim sDay As String = FormatDayBody(uDays.Days(i))
                If i < uDays.Days.Count - 1 Then
                    s &= $"<div style='page-break-after: always'>{NewLine}{sDay}</div>{NewLine}"
                Else
                    s &= sDay
                End If
            Next
        End If
        Return myAddBodyTags(s, False)
    End Function

    ''' <summary>
    ''' One appointment with all its details, for printing.
    ''' </summary>
    Public Function PrintApptApi(ByVal uAppt As DorvaZa.CalEdit.CalEditAppt, ByRef uSettings As AccCalUserSettingsNet) As String
        SetupStandard(uSettings)
        SetupNoHyperlinks()
        If uAppt Is Nothing Then Return myAddBodyTags("", False)
        ' PrintRow drops any row whose value is blank. For example, an appointment with no
        ' location, a NoStatus status or no contacts prints without those rows.
        Dim s As String = SimpleTableStartA(2)
        With uAppt
            s &= PrintRow("Subject", SubjectText(.Subject))
            ' The end date is added only when it falls on a later day than the start, so a one-day
            ' event shows a single date.
            If .IsAllDay Then
                Dim sDates As String = .StartDate.ToString("D")
                If .EndDate.Date > .StartDate.Date Then sDates &= " to " & .EndDate.ToString("D")
                s &= PrintRow("All Day", HTMLReplace(sDates))
            Else
                ' The space after the opening brace is needed so that .StartDate is read as a
                ' member of the With object inside the interpolation.
                s &= PrintRow("Start", HTMLReplace($"{ .StartDate.ToString("D")} {FormatTime(.StartDate)}"))
                s &= PrintRow("End", HTMLReplace($"{ .EndDate.ToString("D")} {FormatTime(.EndDate)}"))
            End If
            s &= PrintRow("Location", HTMLReplace(.Location))
            s &= PrintRow("Status", HTMLReplace(ApptStatusText(.Status)))
            If .IsRepeating Then s &= PrintRow("Repeats", HTMLReplace(.RepeatDescription))
            If .IsPrivate Then s &= PrintRow("Private", "Yes")
            s &= PrintRow("Assigned To", HTMLReplace(.AssignedToName))
            s &= PrintRow("Assigned By", HTMLReplace(.AssignedByName))
            s &= PrintRow("Created By", HTMLReplace(CreatedText(.CreatedByName, .CreatedByDate)))
            s &= PrintRow("Contacts", PrintContacts(.ContactList))
            s &= PrintRow("Categories", PrintCats(.CatList))
            s &= PrintRow("Reminders", PrintReminders(.ReminderList))
            s &= PrintRow("Comment", HTMLReplace(.Comment, True))
        End With
        s &= SimpleTableEnd()
        Return myAddBodyTags(s, False)
    End Function

    ''' <summary>
    ''' One task with all its details, for printing.
    ''' </summary>
    Public Function PrintTaskApi(ByVal uTask As DorvaZa.CalEdit.CalEditTask, ByRef uSettings As AccCalUserSettingsNet) As String
        SetupStandard(uSettings)
        SetupNoHyperlinks()
        If uTask Is Nothing Then Return myAddBodyTags("", False)
        Dim s As String = SimpleTableStartA(2)
        With uTask
            s &= PrintRow("Subject", SubjectText(.Subject))
            s &= PrintRow("Start", HTMLReplace(.StartDate.ToString("D")))
            If .IsDueDateValid Then s &= PrintRow("Due", HTMLReplace(.DueDate.ToString("D")))
            ' The sign of Priority picks the letter: above 0 is A, below 0 is C, and 0 is B only
            ' with ShowMediumPriority. For example, Priority 0 and SubPriority 5, with
            ' sub-priority on and medium off, print "05".
            s &= PrintRow("Priority", HTMLReplace(PriorityText(.Priority > 0, .Priority < 0, .SubPriority)))
            s &= PrintRow("Status", HTMLReplace(TaskStatusText(.Status)))
            ' Status 1 is the one TaskStatusText calls "Complete/Done", and it is the only status
            ' that gets a Completed row.
            If .Status = 1 Then s &= PrintRow("Completed", HTMLReplace(.CompleteDate.ToString("D")))
            If .IsPrivate Then s &= PrintRow("Private", "Yes")
            s &= PrintRow("Assigned To", HTMLReplace(.AssignedToName))
            s &= PrintRow("Assigned By", HTMLReplace(.AssignedByName))
            s &= PrintRow("Created By", HTMLReplace(CreatedText(.CreatedByName, .CreatedByDate)))
            s &= PrintRow("Contacts", PrintContacts(.ContactList))
            s &= PrintRow("Categories", PrintCats(.CatList))
            s &= PrintRow("Reminders", PrintReminders(.ReminderList))
            s &= PrintRow("Comment", HTMLReplace(.Comment, True))
        End With
        s &= SimpleTableEnd()
        Return myAddBodyTags(s, False)
    End Function

#End Region

#Region "Protected helpers"

    ''' <summary>
    ''' "Last, First (Company)" or whatever parts the contact has; the contact's link when links
    ''' are on.
    ''' </summary>
    Protected Function FormatNameNet(ByVal uLink As ContactCalLink) As String
        ' Last name L, first name F and company C give "L, F (C)". Only a company gives "C". No
        ' parts at all give "(No Name)". Each part is trimmed first.
        If uLink Is Nothing Then Return ""
        Dim sName As String = ""
        If Not String.IsNullOrWhiteSpace(uLink.LastName) Then sName = uLink.LastName.Trim
        If Not String.IsNullOrWhiteSpace(uLink.FirstName) Then
            If sName.Length > 0 Then sName &= ", "
            sName &= uLink.FirstName.Trim
        End If
        If Not String.IsNullOrWhiteSpace(uLink.Company) Then
            If sName.Length > 0 Then
                sName &= $" ({uLink.Company.Trim})"
            Else
                sName = uLink.Company.Trim
            End If
        End If
        If sName.Length = 0 Then sName = "(No Name)"
        ' The name goes through HTMLReplace once, before the link is built around it, so the link
        ' markup itself is never passed through HTMLReplace. A deleted contact's name stays plain
        ' text.
        sName = HTMLReplace(sName)
        If mbItemHyperlinksOn AndAlso Not uLink.IsContactDeleted Then
            Return CreateHyperlink(htmlCommand_CalLookupContact, sName, "Look up this contact", uLink.ContactID)
        End If
        Return sName
    End Function

    ''' <summary>
    ''' Compares dates only, so a task due earlier today is due today, not overdue. Done tasks and
    ''' tasks without a valid due date are never overdue.
    ''' </summary>
    Protected Function IsOverdue(ByVal uTask As CalTask) As Boolean
        If uTask Is Nothing OrElse Not uTask.IsDueDateValid OrElse uTask.IsStatusDone Then Return False
        Return uTask.DueDate.Date < Date.Now.Date
    End Function

    ''' <summary>
    ''' Does not look at the done status. In TaskText a done task due today still reads "Due Today",
    ''' while a done task due earlier reads "Due: " with its date.
    ''' </summary>
    Protected Function IsDueToday(ByVal uTask As CalTask) As Boolean
        If uTask Is Nothing OrElse Not uTask.IsDueDateValid Then Return False
        Return uTask.DueDate.Date = Date.Now.Date
    End Function

#End Region

#Region "Day body"

    Private Function FormatDayBody(ByVal uDay As DayResult) As String
        ' sDate (yyyyMMdd) is the Param for the day-level links: all-day events, tasks and day
        ' colors. Appointment and empty-slot links add the time as yyyyMMddHHmm.
        Dim dDate As Date = uDay.ViewDate.Date
        Dim sDate As String = dDate.ToString("yyyyMMdd")
        ' Judged against the local Date.Now, which drives both the "Today is " prefix and the
        ' today border.
        Dim bIsToday As Boolean = (dDate = Date.Now.Date)
        Dim s As String = ""

        ' In the column view the column's user name is drawn as a full-size heading above the
        ' date.
        If mbShowColumnUser Then
            s &= $"{cSpanStartHeading}{HTMLReplace(uDay.AssignedToName)}{cSpanEnd}{cBreak}{NewLine}"
        End If
        If mbShowDateHeading Then
            Dim sHead As String = HTMLReplace(dDate.ToString(msShowDateFormat))
            If mbShowTodayIs AndAlso bIsToday Then sHead = "Today is " & sHead
            If mbShowSmallDate Then
                s &= $"{cSpanStartSection}{sHead}{cSpanEnd}{cBreak}{NewLine}"
            Else
                s &= $"{cSpanStartHeading}{sHead}{cSpanEnd}{cBreak}{NewLine}"
            End If
        End If
        If mbShowDayColors Then s &= DayColorsHtml(uDay.DayColors, sDate)
        If mbColumnHyperlinksOn Then s &= ColumnModeLinks()

        If mbShowAllDayEvents Then
            Dim sItems As String = ""
            ' A missing list counts as empty. The section is still drawn, and its heading and NEW
            ' link show according to the OnBlank flag.
            For Each uAppt As DayAppt In If(uDay.AllDayAppts, New List(Of DayAppt))
                sItems &= ItemLine(AllDayText(uAppt, sDate))
            Next
            s &= Section("All Day Events", sItems, mbShowAllDayHeadingOnBlank, mbShowAllDayHeadingOnNonBlank,
                         NewLink(htmlCommand_CalAllDayNew, sDate, "Add a new all day event"))
        End If

        If mbShowAppts Then
            Dim sItems As String = ""
            For Each uAppt As DayAppt In If(uDay.ScheduledAppts, New List(Of DayAppt))
                ' A slot entry without a valid appointment counts as a free time. It is shown as a
                ' time when empty slots are on, and skipped otherwise.
                If uAppt.IsValidAppt AndAlso uAppt.Appt IsNot Nothing Then
                    sItems &= ItemLine(ApptText(uAppt, dDate, sDate))
                ElseIf mbShowEmptyTimeslots Then
                    sItems &= ItemLine(EmptySlotText(uAppt, dDate))
                End If
            Next
            s &= Section("Appointments", sItems, mbShowApptHeadingOnBlank, mbShowApptHeadingOnNonBlank,
                         NewLink(htmlCommand_CalApptNew, dDate.AddHours(9).ToString("yyyyMMddHHmm"), "Add a new appointment"))
        End If

        If mbShowAssignedAppts Then
            Dim sItems As String = ""
            For Each uAppt As DayAppt In If(uDay.ApptsAssignedByMe, New List(Of DayAppt))
                ' Assigned entries without an appointment are skipped. All-day ones are drawn like
                ' all-day events and the rest like scheduled ones, each followed by the assignee's
                ' name.
                If uAppt.Appt Is Nothing Then Continue For
                If uAppt.Appt.IsAllDay Then
                    sItems &= ItemLine(AllDayText(uAppt, sDate) & AssignedToText(uAppt.Appt.AssignedToUserName))
                Else
                    sItems &= ItemLine(ApptText(uAppt, dDate, sDate) & AssignedToText(uAppt.Appt.AssignedToUserName))
                End If
            Next
            ' The assigned sections pass False and True as their heading flags and no links, so an
            ' empty one draws nothing and a full one never offers NEW.
            s &= Section("Assigned Appointments", sItems, False, True, "")
        End If

        If mbShowTasks Then
            Dim sItems As String = ""
            ' SortTasks accepts Nothing and drops entries without a task, so no null check is
            ' needed here. Completed tasks below are kept in the order the day result holds them.
            For Each uTask As DayTask In SortTasks(uDay.TasksToDo)
                sItems &= ItemLine(TaskText(uTask, sDate))
            Next
            s &= Section("Tasks", sItems, mbShowTaskHeadingOnBlank, mbShowTaskHeadingOnNonBlank,
                         NewLink(htmlCommand_CalTaskNew, sDate, "Add a new task") & TaskSortLinks())
        End If

        If mbShowDoneTasks Then
            Dim sItems As String = ""
            For Each uTask As DayTask In If(uDay.TasksDoneOnViewDate, New List(Of DayTask))
                sItems &= ItemLine(TaskText(uTask, sDate))
            Next
            s &= Section("Completed Tasks", sItems, mbShowDoneTaskHeadingOnBlank, mbShowDoneTaskHeadingOnNonBlank, "")
        End If

        If mbShowAssignedTasks Then
            Dim sItems As String = ""
            For Each uTask As DayTask In SortTasks(uDay.TasksAssignedByMe)
                sItems &= ItemLine(TaskText(uTask, sDate) & AssignedToText(uTask.Task?.AssignedToUserName))
            Next
            s &= Section("Assigned Tasks", sItems, False, True, "")
        End If

        If mbShowFutureNotDoneTasks AndAlso miShowFutureNotDoneTaskDayCount > 0 Then
            Dim sItems As String = ""
            For Each uTask As DayTask In SortTasks(uDay.TasksInFuture)
                ' Each kept task is prefixed with its own short date and linked with its own date
                ' as Param, not the viewed day.
                If uTask.ViewDate.Date <= dDate.AddDays(miShowFutureNotDoneTaskDayCount) Then
                    sItems &= ItemLine($"{HTMLReplace(uTask.ViewDate.ToString(mcShortDate))} {TaskText(uTask, uTask.ViewDate.ToString("yyyyMMdd"))}")
                End If
            Next
            ' The heading carries the count, as in "Tasks in the next 3 days". It shows only when
            ' at least one task falls in the range.
            s &= Section($"Tasks in the next {miShowFutureNotDoneTaskDayCount} days", sItems, False, True, "")
        End If

        If mbShowPastDoneTasks AndAlso miShowPastDoneTaskDayCount > 0 Then
            Dim sItems As String = ""
            For Each uTask As DayTask In If(uDay.TasksDoneInPast, New List(Of DayTask))
                If uTask.ViewDate.Date >= dDate.AddDays(-miShowPastDoneTaskDayCount) Then
                    sItems &= ItemLine($"{HTMLReplace(uTask.ViewDate.ToString(mcShortDate))} {TaskText(uTask, uTask.ViewDate.ToString("yyyyMMdd"))}")
                End If
            Next
            s &= Section($"Tasks done in the last {miShowPastDoneTaskDayCount} days", sItems, False, True, "")
        End If

        ' The border wraps everything built for the day, including the column user and date
        ' heading.
        If mbShowTodayBorder AndAlso bIsToday Then
            s = $"<div style='border: 2px solid #000080'>{NewLine}{s}</div>{NewLine}"
        End If
        Return s
    End Function

    ''' <summary>
    ''' A heading (with its add link) and the items; the heading shows as the two flags say.
    ''' </summary>
    Private Function Section(ByVal sHeading As String, ByVal sItems As String, ByVal bHeadingOnBlank As Boolean,
                             ByVal bHeadingOnNonBlank As Boolean, ByVal sLinks As String) As String
        ' For example, an empty Tasks section in the tasks pane of a past date has bHeadingOnBlank
        ' False, so the result is empty and the NEW link that lives in the heading is gone too.
        Dim bShowHeading As Boolean = If(sItems.Length = 0, bHeadingOnBlank, bHeadingOnNonBlank)
        Dim s As String = ""
        If bShowHeading Then
            Dim sStart As String = If(mbShowSmallHeadings, cSpanStartSmall, cSpanStartSection)
            s = $"{sStart}{HTMLReplace(sHeading)}{cSpanEnd}{sLinks}{cBreak}{NewLine}"
        End If
        Return s & sItems
    End Function

    Private Function ItemLine(ByVal sText As String) As String
        Return $"{cSpanStartItem}{sText}{cSpanEnd}{cBreak}{NewLine}"
    End Function

    Private Function NewLink(ByVal sCommand As String, ByVal sParam As String, ByVal sTip As String) As String
        If Not mbNewHyperlinksOn Then Return ""
        ' Returns an empty string when NEW links are off, so the heading then shows alone.
        ' Otherwise a space separates the link from the heading text.
        Return cSpace & CreateHyperlink(sCommand, "NEW", sTip, "", "", sParam, AssignedToUid)
    End Function

    Private Function TaskSortLinks() As String
        If Not (mbTaskSortHyperlinksOn AndAlso mbItemHyperlinksOn) Then Return ""
        Dim s As String = cSpace & cSpanStartSmall & "Sort:"
        Dim names() As String = {"Priority", "Subject", "Due"}
        For i As Integer = 0 To names.Length - 1
            ' With the order set to Subject (1), this gives "Sort: Priority <b>Subject</b> Due",
            ' where Priority and Due are links sending Param "0" and "2".
            If i = CInt(ShowTaskSortOrder) Then
                s &= $" <b>{names(i)}</b>"
            Else
                s &= " " & CreateHyperlink(htmlCommand_CalTaskSort, names(i), "Sort the tasks by " & names(i), "", "", i.ToString)
            End If
        Next
        Return s & cSpanEnd
    End Function

    Private Function ColumnModeLinks() As String
        ' The two arrays are parallel, and their order must match the 0, 1 and 2 meaning of
        ' miColumnApptStatus.
        Dim names() As String = {"All Times", "Used Times", "No Appointments"}
        Dim cmds() As String = {htmlCommand_ColumnApptShowAll, htmlCommand_ColumnApptShowUsed, htmlCommand_ColumnApptShowNone}
        Dim s As String = cSpanStartSmall
        For i As Integer = 0 To names.Length - 1
            If i = miColumnApptStatus Then
                s &= $"<b>{names(i)}</b> "
            Else
                s &= CreateHyperlink(cmds(i), names(i), "Show " & names(i)) & " "
            End If
        Next
        Return $"{s}{cSpanEnd}{cBreak}{NewLine}"
    End Function

    Private Function DayColorsHtml(ByVal items As List(Of DayColor), ByVal sDate As String) As String
        Dim s As String = ""
        ' With items Nothing, items?.Count > 0 yields Nothing, which If treats as False, so a
        ' missing list takes the same path as an empty one.
        If items?.Count > 0 Then
            For Each uColor As DayColor In items
                Dim sName As String = HTMLReplace(If(uColor.ColorName, "").Trim)
                ' A color without a name still gets cSpace3 as its text, so its colored div is
                ' never empty.
                If sName.Length = 0 Then sName = cSpace3
                If mbItemHyperlinksOn Then
                    sName = CreateHyperlink(htmlCommand_CalDayColorsItemEdit, sName, "Change the colors of this day", uColor.ColorID, "", sDate)
                End If
                s &= $"<div style='background-color: #{FormatColor(uColor.ColorBackground)}; color: #{FormatColor(uColor.ColorText)}'>{sName}</div>{NewLine}"
            Next
        ElseIf mbItemHyperlinksOn AndAlso mbNewHyperlinksOn Then
            s = $"{cSpanStartSmall}{CreateHyperlink(htmlCommand_CalDayColorsEdit, "Day Colors", "Set the colors of this day", "", "", sDate)}{cSpanEnd}{cBreak}{NewLine}"
        End If
        Return s
    End Function

    Private Function AllDayText(ByVal uAppt As DayAppt, ByVal sDate As String) As String
        Dim s As String = SubjectLink(htmlCommand_CalAllDayEdit, uAppt.Appt.ApptID, uAppt.Appt.Subject, sDate)
        Return s & ApptDetails(uAppt.Appt)
    End Function

    Private Function ApptText(ByVal uAppt As DayAppt, ByVal dDate As Date, ByVal sDate As String) As String
        Dim s As String = ""
        If mbShowStartTime Then
            ' Mod keeps the hour and minute inside the range the Date constructor accepts; the
            ' fixed day only carries the time. An end hour of 24 becomes 0, so it prints as
            ' 12:00AM or 00:00.
            s = FormatTime(New Date(2000, 1, 1, uAppt.TimeslotStartHour Mod 24, uAppt.TimeslotStartMinute Mod 60, 0))
            If uAppt.TimeslotContinuesFromPrevDay Then s = "..." & s
        End If
        If mbShowEndTime Then
            Dim sEnd As String = FormatTime(New Date(2000, 1, 1, uAppt.TimeslotEndHour Mod 24, uAppt.TimeslotEndMinute Mod 60, 0))
            If uAppt.TimeslotContinuesToNextDay Then sEnd &= "..."
            ' With both times on this gives "start - end". With only the end time on it gives the
            ' end alone. "..." marks a slot that runs in from the day before or on into the next
            ' day.
            s = If(s.Length > 0, $"{s} - {sEnd}", sEnd)
        End If
        If s.Length > 0 Then s = HTMLReplace(s) & cSpace
        If uAppt.TimeslotIsConflict Then s &= $"{cSpanStartOverdue}!{cSpanEnd}{cSpace}"
        ' The Param is the slot's start on the viewed day. For example, 13 hours and 30 minutes
        ' added to the view date give a Param ending in "1330".
        Dim sParam As String = dDate.AddHours(uAppt.TimeslotStartHour).AddMinutes(uAppt.TimeslotStartMinute).ToString("yyyyMMddHHmm")
        s &= SubjectLink(htmlCommand_CalApptEdit, uAppt.Appt.ApptID, uAppt.Appt.Subject, sParam)
        Return s & ApptDetails(uAppt.Appt)
    End Function

    ''' <summary>
    ''' A free time slot: its time, which adds an appointment at that time when clicked.
    ''' </summary>
    Private Function EmptySlotText(ByVal uAppt As DayAppt, ByVal dDate As Date) As String
        Dim dSlot As Date = dDate.AddHours(uAppt.TimeslotStartHour).AddMinutes(uAppt.TimeslotStartMinute)
        Dim sTime As String = HTMLReplace(FormatTime(dSlot))
        If mbNewHyperlinksOn Then
            Return CreateHyperlink(htmlCommand_CalApptNew, sTime, "Add a new appointment at this time", "", "", dSlot.ToString("yyyyMMddHHmm"), AssignedToUid)
        End If
        Return sTime
    End Function

    Private Function ApptDetails(ByVal uAppt As CalAppt) As String
        Dim s As String = ""
        If mbShowLocation AndAlso Not String.IsNullOrWhiteSpace(uAppt.Location) Then s &= $" ({HTMLReplace(uAppt.Location.Trim)})"
        If mbShowStatus AndAlso Not String.IsNullOrWhiteSpace(uAppt.StatusText) Then s &= $" [{HTMLReplace(uAppt.StatusText.Trim)}]"
        If uAppt.IsRepeatInstance Then s &= " (repeats)"
        ' "Assigned by" shows only when the assigner differs from the assignee. Details come in a
        ' fixed order: location, status, repeats, assigned by, created by, then contacts,
        ' categories and the comment last.
        If mbShowAssignedBy AndAlso Not String.IsNullOrWhiteSpace(uAppt.AssignedByUserName) AndAlso uAppt.AssignedByUid <> uAppt.AssignedToUid Then
            s &= $" {cSpanStartSmall}Assigned by {HTMLReplace(uAppt.AssignedByUserName)}{cSpanEnd}"
        End If
        If mbShowCreatedBy AndAlso Not String.IsNullOrWhiteSpace(uAppt.CreatedByUserName) Then
            s &= $" {cSpanStartSmall}Created by {HTMLReplace(uAppt.CreatedByUserName)}{cSpanEnd}"
        End If
        Return s & ContactsAndCats(uAppt.ContactLinks, uAppt.CatLinks) & CommentText(uAppt.Comment)
    End Function

    Private Function TaskText(ByVal uTask As DayTask, ByVal sDate As String) As String
        If uTask?.Task Is Nothing Then Return ""
        Dim t As CalTask = uTask.Task
        Dim s As String = ""
        If mbShowPriority Then
            Dim sPri As String = PriorityText(t.IsPriorityHigh, t.IsPriorityLow, t.PrioritySub)
            If sPri.Length > 0 Then s = $"({sPri}){cSpace}"
        End If
        Dim sSubject As String = SubjectLink(htmlCommand_CalTaskEdit, t.TaskID, t.Subject, sDate)
        ' A done task keeps its link but is struck through by the oa-done style.
        If t.IsStatusDone AndAlso mbShowDone Then sSubject = $"{cSpanStartDone}{sSubject}{cSpanEnd}"
        s &= sSubject
        If mbShowDueDate AndAlso t.IsDueDateValid Then
            ' Overdue is checked first. Because IsOverdue excludes done tasks, a done task due in
            ' the past falls through to the plain "Due:" text.
            If IsOverdue(t) Then
                s &= $" {cSpanStartOverdue}{HTMLReplace("Overdue: " & t.DueDate.ToString(mcShortDate))}{cSpanEnd}"
            ElseIf IsDueToday(t) Then
                s &= " Due Today"
            Else
                s &= " " & HTMLReplace("Due: " & t.DueDate.ToString(mcShortDate))
            End If
        End If
        If mbShowAssignedBy AndAlso Not String.IsNullOrWhiteSpace(t.AssignedByUserName) AndAlso t.AssignedByUid <> t.AssignedToUid Then
            s &= $" {cSpanStartSmall}Assigned by {HTMLReplace(t.AssignedByUserName)}{cSpanEnd}"
        End If
        Return s & ContactsAndCats(t.ContactLinks, t.CatLinks) & CommentText(t.Comment)
    End Function

    Private Function SubjectLink(ByVal sCommand As String, ByVal sID As String, ByVal sSubject As String, ByVal sParam As String) As String
        ' With subjects hidden, every item reads "(Event)", including tasks. An item with an empty
        ' ID is shown as plain text with no link.
        Dim sText As String = If(mbShowSubject, SubjectText(sSubject), "(Event)")
        If mbItemHyperlinksOn AndAlso Not String.IsNullOrEmpty(sID) Then
            Return CreateHyperlink(sCommand, sText, "", sID, "", sParam, AssignedToUid)
        End If
        Return sText
    End Function

    Private Function SubjectText(ByVal sSubject As String) As String
        If String.IsNullOrWhiteSpace(sSubject) Then Return "(No Subject)"
        Return HTMLReplace(sSubject.Trim)
    End Function

    Private Function ContactsAndCats(ByVal contacts As List(Of ContactCalLink), ByVal cats As List(Of CatLink)) As String
        Dim s As String = ""
        If mbShowContactLinks AndAlso contacts?.Count > 0 Then
            ' Contact names are joined with "; ". In separate mode they go on a new line indented
            ' by cSpace3; otherwise they follow the subject after " - ".
            Dim sNames As String = String.Join("; ", contacts.Select(Function(c) FormatNameNet(c)))
            If mbShowContactsSeparate Then
                s &= $"{cBreak}{cSpace3}{sNames}"
            Else
                s &= $" - {sNames}"
            End If
        End If
        If mbShowCats AndAlso cats?.Count > 0 Then
            For Each uCat As CatLink In cats
                ' A colored category is drawn as a span in its own colors. A plain one is drawn in
                ' square brackets.
                If uCat.IsColored Then
                    s &= $" <span style='background-color: #{FormatColor(uCat.ColorBack)}; color: #{FormatColor(uCat.ColorFore)}'>{HTMLReplace(uCat.Name)}</span>"
                Else
                    s &= $" [{HTMLReplace(uCat.Name)}]"
                End If
            Next
        End If
        Return s
    End Function

    Private Function CommentText(ByVal sComment As String) As String
        If mbShowCommentText AndAlso Not String.IsNullOrWhiteSpace(sComment) Then
            Return $"{cBreak}{cSpanStartSmall}{HTMLReplace(sComment.Trim, True)}{cSpanEnd}"
        End If
        Return ""
    End Function

    Private Function AssignedToText(ByVal sName As String) As String
        If String.IsNullOrWhiteSpace(sName) Then Return ""
        Return $" {cSpanStartSmall}Assigned to {HTMLReplace(sName)}{cSpanEnd}"
    End Function

    ''' <summary>
    ''' A, B (only with ShowMediumPriority) or C, and the sub-priority as two digits when shown.
    ''' </summary>
    Private Function PriorityText(ByVal bHigh As Boolean, ByVal bLow As Boolean, ByVal iSub As Integer) As String
        Dim s As String = ""
        If bHigh Then
            s = "A"
        ElseIf bLow Then
            s = "C"
        ElseIf ShowMediumPriority Then
            s = "B"
        End If
        ' The sub-priority is padded to at least two digits: 5 gives "05", high priority with 5
        ' gives "A05", and 123 stays "123".
        If mbShowSubPriority Then s &= iSub.ToString("00")
        Return s
    End Function

    Private Function FormatTime(ByVal d As Date) As String
        ' "h:mmtt" turns 13:05 into "1:05PM", with the culture's AM/PM designator and no space.
        ' The 24-hour clock gives "13:05".
        Return If(Show24HourClock, d.ToString("HH:mm"), d.ToString("h:mmtt"))
    End Function

    ''' <summary>
    ''' Open tasks in the chosen order; within the same key, the server's order is kept.
    ''' </summary>
    Private Function SortTasks(ByVal items As List(Of DayTask)) As List(Of DayTask)
        If items Is Nothing Then Return New List(Of DayTask)
        Dim valid = items.Where(Function(t) t?.Task IsNot Nothing)
        Select Case ShowTaskSortOrder
            Case enumAccActions_ShowTaskSortOrder.Subject
                ' LINQ OrderBy is a stable sort, so ties keep the server's order. A missing
                ' subject sorts as an empty string, which places it first.
                Return valid.OrderBy(Function(t) If(t.Task.Subject, ""), StringComparer.CurrentCultureIgnoreCase).ToList()
            Case enumAccActions_ShowTaskSortOrder.DueDate
                ' Tasks without a valid due date are given Date.MaxValue, so they come after every
                ' dated task.
                Return valid.OrderBy(Function(t) If(t.Task.IsDueDateValid, t.Task.DueDate, Date.MaxValue)).ToList()
            Case Else
                ' High maps to 0, normal to 1 and low to 2, and ties are broken by sub-priority
                ' ascending. For example, A03 comes before A10, which comes before any normal
                ' task.
                Return valid.OrderBy(Function(t) If(t.Task.IsPriorityHigh, 0, If(t.Task.IsPriorityLow, 2, 1))).ThenBy(Function(t) t.Task.PrioritySub).ToList()
        End Select
    End Function

#End Region

#Region "Print helpers"

    Private Function PrintRow(ByVal sLabel As String, ByVal sValue As String) As String
        ' Blank values drop the whole row. Only the label is escaped here, because every caller
        ' passes a value that is already HTML.
        If String.IsNullOrWhiteSpace(sValue) Then Return ""
        Return $"{cRowStart}<td align='left' valign='top' width='20%'><b>{HTMLReplace(sLabel)}</b></td>{TableCellSimple(sValue)}{cRowEnd}"
    End Function

    Private Function PrintContacts(ByVal items As List(Of DorvaZa.CalEdit.CalContactItem)) As String
        If items Is Nothing Then Return ""
        Return String.Join(cBreak, items.Select(Function(c) HTMLReplace(c.ContactName)))
    End Function

    Private Function PrintCats(ByVal items As List(Of DorvaZa.CalEdit.CalCatItem)) As String
        If items Is Nothing Then Return ""
        Return String.Join(cBreak, items.Select(Function(c) HTMLReplace(c.CatName)))
    End Function

    Private Function PrintReminders(ByVal items As List(Of DorvaZa.CalEdit.CalReminderItem)) As String
        If items Is Nothing Then Return ""
        ' Each reminder prints as "MMM d, yyyy " followed by the time in the chosen clock, one
        ' reminder per line.
        Return String.Join(cBreak, items.Select(Function(r) HTMLReplace(r.AlarmDate.ToString("MMM d, yyyy ") & FormatTime(r.AlarmDate))))
    End Function

    Private Function CreatedText(ByVal sName As String, ByVal dDate As Date) As String
        If String.IsNullOrWhiteSpace(sName) Then Return ""
        ' Any year of 1900 or earlier is treated as no date, so only the name prints.
        If dDate.Year > 1900 Then Return $"{sName} on {dDate.ToString(mcShortDate)}"
        Return sName
    End Function

    Private Function ApptStatusText(ByVal iStatus As Integer) As String
        Select Case iStatus
            Case CalStatus.Done : Return "Done"
            Case CalStatus.Rescheduled : Return "Rescheduled"
            Case CalStatus.Cancelled : Return "Canceled"
            Case CalStatus.Confirmed : Return "Confirmed"
            Case CalStatus.Unconfirmed : Return "Unconfirmed"
            Case CalStatus.NoShow : Return "No Show"
            ' NoStatus and any unknown number give an empty string, and PrintRow then leaves out
            ' the Status row.
            Case Else : Return ""
        End Select
    End Function

    Private Function TaskStatusText(ByVal iStatus As Integer) As String
        Select Case iStatus
            Case 1 : Return "Complete/Done"
            Case 2 : Return "In Progress"
            Case 3 : Return "Waiting"
            Case 4 : Return "Deferred"
            ' Anything other than 1 to 4, including 0, reads "Not Started", so a task always
            ' prints a Status row.
            Case Else : Return "Not Started"
        End Select
    End Function

#End Region

#Region "Html page"

    Private Function FormatStyles() As String
        ' The doubled braces in these interpolated strings produce the literal braces the CSS
        ' rules need.
        Return $"<style>{NewLine}" &
            $".oa-dayheading {{font-weight: bold; font-size: 12pt; color: #000080; font-family: Segoe UI, Arial, Helvetica, sans-serif}}{NewLine}" &
            $".oa-section {{font-weight: bold; font-size: 10pt; color: #000000; font-family: Segoe UI, Arial, Helvetica, sans-serif}}{NewLine}" &
            $".oa-item {{font-weight: normal; font-size: 9pt; color: #000000; font-family: Segoe UI, Arial, Helvetica, sans-serif}}{NewLine}" &
            $".oa-small {{font-weight: normal; font-size: 8pt; color: #404040; font-family: Segoe UI, Arial, Helvetica, sans-serif}}{NewLine}" &
            $".oa-done {{text-decoration: line-through}}{NewLine}" &
            $".oa-overdue {{color: #C00000; font-weight: bold}}{NewLine}" &
            $"a {{color: #000000; text-decoration: none}}{NewLine}" &
            $"</style>{NewLine}"
    End Function

    Private Function myAddBodyTags(ByVal sData As String, ByVal bWithScript As Boolean) As String
        ' The script, when asked for, is placed after the closing body tag and before the closing
        ' html tag.
        Return $"<html>{NewLine}<head>{NewLine}{FormatStyles()}</head>{NewLine}" &
               $"<body leftmargin='2' topmargin='2' marginwidth='2' marginheight='2' bgcolor='#FFFFFF' >{NewLine}" &
               sData &
               $"</body>{If(bWithScript, myNoZoomScript(), "")}</html>"
    End Function

#End Region

End Class
End Namespace
