Imports System.Environment
Imports DorvaZa.CalView

Namespace QUAVABEX.CalHtml
''' <summary>
''' Builds the printable month view. Call SetupMonthPrint first: until then the mlColor fields are
''' 0, and FormatColor turns 0 into black ("000000") backgrounds.
''' </summary>
Public Class CalHtmlFormatMonths
    Inherits CalHtmlFormat

#Region "Constants"

    'Css Classes names
    Private Const cStyleMonthHeading As String = "oa-monthheading"
    Private Const cStyleMonthWeekday As String = "oa-monthweekday"
    Private Const cStyleMonthDate As String = "oa-monthdate"
    Private Const cStyleMonthEvent As String = "oa-monthevent"
    Private Const cSpanStartMonthHeading As String = "<span class='" & cStyleMonthHeading & "'>"
    Private Const cSpanStartMonthWeekday As String = "<span class='" & cStyleMonthWeekday & "'>"
    Private Const cSpanStartMonthDate As String = "<span class='" & cStyleMonthDate & "'>"
    Private Const cSpanStartMonthEvent As String = "<span class='" & cStyleMonthEvent & "'>"

#End Region

#Region "Local Variables"
    Private _MonthBlankPrintout As Boolean
    Private _MonthStartOnMonday As Boolean

    Private mlColorOfMonthHeadingBackground As Integer
    Private mlColorOfMonthWeekdayBackground As Integer
    Private mlColorOfMonthDateBackground As Integer
    Private mlColorOfMonthNoDateBackground As Integer

#End Region

#Region "Properties"

    Public Property MonthBlankPrintout As Boolean
        Get
            Return _MonthBlankPrintout
        End Get
        Set(value As Boolean)
            _MonthBlankPrintout = value
        End Set
    End Property

    Public Property MonthStartOnMonday As Boolean
        Get
            Return _MonthStartOnMonday
        End Get
        Set(value As Boolean)
            _MonthStartOnMonday = value
        End Set
    End Property

#End Region

#Region "Public MonthPrint methods"

    ''' <summary>
    ''' Emits one bordered table per DaysResult, in list order. Every month except the last is
    ''' wrapped in a page-break paragraph.
    ''' </summary>
    Public Function FormatMonthsPrint(ByVal months As List(Of DaysResult)) As String
        ' Any runtime error skips only the failing statement. Bad input yields partial markup
        ' rather than an exception.
        On Error Resume Next
        Dim sBodyTags As String = ""
        ' Indexed by day of month, so slots 1 to 31 are used and slot 0 is not.
        Dim sdaya(32) As String 'should be 31 or 42
        ' Only slots 0 to 5 are used. Six week rows is the most a month can span.
        Dim sweekda(6) As String
        Dim sweekpr(6) As String
        Dim iMonthIndex As Integer = 0

        Dim iDaysInWeek As Integer = 7 'always 7 for month

        Dim sRowHeadings As String = WeekdayHeadings()

        For Each uMonth As DaysResult In months
            ' dMonth.DayOfWeek is taken as the weekday of the 1st, so ViewDate must be the first
            ' day of the month or the grid is shifted.
            Dim dMonth As Date = uMonth.ViewDate
            Dim sMonthHeading As String = MonthHeading(dMonth, iDaysInWeek)

            Dim dDate As Date
            For Each uDay As DayResult In uMonth.Days
                dDate = uDay.ViewDate
                Dim d As Integer = dDate.Day
                ' A blank printout puts a space in every day, whatever data the day has.
                If MonthBlankPrintout Then

                    'WinCAL will print blanks with a space
                    sdaya(d) = cSpace

                Else
                    sdaya(d) = FormatDayForMonthPrint(uDay)
                    If (sdaya(d).Length = 0) Then sdaya(d) = cSpace
                End If

            Next

            Dim DaysInTheMonth As Integer = Date.DaysInMonth(dMonth.Year, dMonth.Month)
            Dim CurDate As Integer = 0
            ' DayOfWeek numbers run from Sunday = 0 to Saturday = 6.
            Dim FirstOfMonth As Integer = CInt(dMonth.DayOfWeek)
            Dim BeginCounting As Boolean = False
            Dim WeekRow As Integer
            Dim WeekDay As Integer
            For iRow As Integer = 0 To 5
                sweekda(iRow) = ""
                sweekpr(iRow) = ""
            Next
            For WeekRow = 0 To 5
                ' The loop stops once every day is placed. A blank printout always emits all six
                ' rows, and the trailing rows are empty shaded cells.
                If CurDate = DaysInTheMonth AndAlso Not MonthBlankPrintout Then Exit For
                For WeekDay = 0 To 6

                    If Not BeginCounting Then
                        ' With a Monday start, column 0 is Monday, so each weekday moves left one
                        ' column and Sunday goes to column 6. Example: a month starting Wednesday
                        ' (3) begins in column 2, not column 3.
                        If MonthStartOnMonday Then ' month start charts has the first week Mon-Sun while other charts this week is Sun-Sat.
                            If (FirstOfMonth = 0) Then
                                BeginCounting = WeekDay.Equals(6)
                            Else
                                BeginCounting = WeekDay.Equals(FirstOfMonth - 1)
                            End If
                        Else
                            BeginCounting = WeekDay.Equals(FirstOfMonth)
                        End If
                    End If
                    Dim sDate As String
                    Dim lBColor As Integer
                    Dim sEvents As String
                    ' BeginCounting never resets within a month. Every cell after the last day
                    ' gets no number, the no-date color and a bare break.
                    If BeginCounting AndAlso CurDate < DaysInTheMonth Then
                        CurDate += 1
                        sDate = CurDate.ToString 'WinCAl formatdate = 6 always
                        lBColor = mlColorOfMonthDateBackground

                        sEvents = sdaya(CurDate)
                    Else
                        sDate = ""
                        lBColor = mlColorOfMonthNoDateBackground

                        sEvents = cBreak
                    End If

                    ' The class text here must match cStyleMonthDate. Only the date strip gets a
                    ' background color; event cells do not.
                    sweekda(WeekRow) &= TableCellMonthDay($"<span class='oa-monthdate'>&nbsp;{sDate}{cSpanEnd}", True, lBColor)
                    sweekpr(WeekRow) &= TableCellMonthDay($"{cSpanStartMonthEvent}{sEvents}{cSpanEnd}")

                Next

            Next

            Dim sMonth As String = $"<table height='100%' width='100%' cols='{iDaysInWeek}' border='1' hspace='0' vspace='0' cellspacing='0' cellpadding='1' >{NewLine}"

            sMonth = $"{sMonth}{sMonthHeading}{sRowHeadings}"
            For WeekRow = 0 To 5
                ' A week row left empty by the early exit is skipped. Each emitted week becomes
                ' two table rows: the date strip, then the events.
                If sweekda(WeekRow).Length > 0 Then
                    ' The last argument emits height='1' on the date-strip row. The events row has
                    ' no height set.
                    sMonth = $"{sMonth}{TableRowStart(,,,,, 1)}{sweekda(WeekRow)}{cRowEnd}{NewLine}{TableRowStart()}{sweekpr(WeekRow)}{cRowEnd}{NewLine}"
                End If
            Next
            sMonth &= SimpleTableEnd()
            iMonthIndex += 1
            ' No page break is added after the last month, so the output does not end on an empty
            ' page.
            If iMonthIndex < months.Count Then
                'Add page break.    Note IE DOES NOT recognize page break
                'This line WAS justtd.  does NOT product a proper <tr>.
                sMonth = $"<p style=""page-break-after: always"">{sMonth}</p>"
            End If

            sBodyTags &= sMonth

        Next

        Return myMonth_AddBodyTags(sBodyTags, False)

    End Function

    ''' <summary>
    ''' Day content order is: color labels, all-day events, timed appointments, open tasks, then
    ''' completed tasks. An empty day returns a single &amp;nbsp;.
    ''' </summary>
    Public Function FormatDayForMonthPrint(ByVal day As DayResult) As String

        'Notes from CalHtmlCls:
        '   if NO ELEMENT has any data, WINCAL returns "&nbsp;&nbsp;&nbsp;" to the display/printer line.

        'After max # of events set by user, note is inserted in the field with all the rest of data of that field.
        '   1 appt1
        '   and 2 more appt.
        'NOTE that this note overwrites the first appt...

        'Each element starts with a & and ends with a blank, always ends with "&nbsp;".  We then remove these odd numbers.
        'NOTE implication is that a text item CANNOT START with "&nbsp". text CAN END with this text.
        'End result is trim, remove any "   " to be a ' '.  "  " to a ' '.
        'This is one time wincal uses spaces instead of "&nbsp;"


        Dim sColors As String = MonthDayColorsHtml(day.DayColors)
        Dim sSchedule As String = MonthAppts(day.ScheduledAppts, day.ViewDate.Date)
        Dim sAllDay As String = MonthAllDay(day.AllDayAppts)
        Dim sTasksToDo As String = MonthTasksToDo(day.TasksToDo)
        Dim sTasksDone As String = MonthTasksDone(day.TasksDoneOnViewDate)

        Dim sTemp As String = $"{sColors}{sAllDay}{sSchedule}{sTasksToDo}{sTasksDone}"

        If (sTemp.Length = 0) Then
            ' as of 4.2.419 dont wrap blank day in anything.  This allows 
            '   Table Cell <td class='monthevent' >&nbsp;</td> 
            'If one day is multiple lines so others on same line need to grow to this appts height
            'Originally wrapped this blank construct inside of div class='monthevent' tags.   Dont need that anymore.
            Return cSpace
        Else
#Disable Warning CA1309 ' Use ordinal StringComparison
            ' Every generated &nbsp; becomes a plain space, and then runs of spaces are collapsed.
            ' This also applies to spaces inside subjects and other text. Runs of up to four
            ' spaces end as one. User text cannot match "&nbsp;" here because HTMLReplace has
            ' already turned its "&" into "&amp;".
            Return sTemp.Replace(cSpace, " ").Replace("   ", " ").Replace("  ", " ")
#Enable Warning CA1309 ' Use ordinal StringComparison
        End If

    End Function


    ''' <summary>
    ''' Fields are joined by single spaces in this order: start time, end time, subject, location,
    ''' contacts, comment. Example: "9:00AM to 10:00AM Review Room 4".
    ''' </summary>
    Private Function FormatApptMonthNet(ByVal uAppt As DayAppt, ByVal dDate As Date) As String
        '   no blanks after trailing.  they are added in calling proc.

        Dim sSubject As String = MonthSubject(uAppt.Appt.Subject)
        Dim sLocation As String = MonthLocation(uAppt.Appt.Location)
        Dim sStartTime As String = ApptStartTime(uAppt)
        Dim sEndTime As String = ApptEndTime(uAppt, dDate)
        Dim sComment As String = MonthComment(uAppt.Appt.Comment)
        Dim sContacts As String = MonthContactLinks(uAppt.Appt.ContactLinks)

        ' Trim removes the separator when either time is empty.
        Dim sTemp As String = (sStartTime & " " & sEndTime).Trim
        If sSubject.Length > 0 Then sTemp = sTemp & " " & sSubject
        If sLocation.Length > 0 Then sTemp = sTemp & " " & sLocation
        If sContacts.Length > 0 Then sTemp = sTemp & " " & sContacts
        If sComment.Length > 0 Then sTemp = sTemp & " " & sComment

        'WinCAL puts out 2 X cSpace before and 2 x cspace after appt for blank day
        '   If any data on a day, NO leading C4 X spaces.
        '   if any data on prev appts, pad front with 1 cspace
        'no leading cspaces.  not needed in new system.


        Return sTemp.Trim

    End Function

    ''' <summary>
    ''' Same as FormatApptMonthNet, but with no times.
    ''' </summary>
    Private Function FormatAllDayMonthNet(ByVal uAppt As DayAppt) As String
        '   no blanks after trailing.  they are added in calling proc.

        Dim sSubject As String = MonthSubject(uAppt.Appt.Subject)
        Dim sLocation As String = MonthLocation(uAppt.Appt.Location)
        Dim sComment As String = MonthComment(uAppt.Appt.Comment)
        Dim sContacts As String = MonthContactLinks(uAppt.Appt.ContactLinks)

        Dim sTemp As String = sSubject.Trim
        If sLocation.Length > 0 Then sTemp = sTemp & " " & sLocation
        If sContacts.Length > 0 Then sTemp = sTemp & " " & sContacts
        If sComment.Length > 0 Then sTemp = sTemp & " " & sComment


        Return sTemp.Trim

    End Function

    ''' <summary>
    ''' Field order is priority, done, subject, contacts, due date, comment. Example: "(A01) done
    ''' Call back". The result is not trimmed. With no priority it starts with a space, and the
    ''' collapse in FormatDayForMonthPrint then reduces it.
    ''' </summary>
    Private Function FormatTaskMonthNet(ByVal uTask As DayTask) As String
        '   no blanks after trailing.  they are added in calling proc.

        Dim sDone As String = TaskDone(uTask.Task.IsStatusDone)
        Dim sSubject As String = MonthSubject(uTask.Task.Subject)
        Dim sComment As String = MonthComment(uTask.Task.Comment)
        Dim sContacts As String = MonthContactLinks(uTask.Task.ContactLinks)
        Dim sDueDate As String = TaskDueDate(uTask.Task)

        Dim sTemp As String = TaskPriority(uTask.Task).Trim
        If sDone.Length > 0 Then sTemp = sTemp & " " & sDone
        If sSubject.Length > 0 Then sTemp = sTemp & " " & sSubject
        If sContacts.Length > 0 Then sTemp = sTemp & " " & sContacts
        If sDueDate.Length > 0 Then sTemp = sTemp & " " & sDueDate
        If sComment.Length > 0 Then sTemp = sTemp & " " & sComment

        Return sTemp

    End Function


    ''' <summary>
    ''' SetupStandard runs first and the lines below override it. SetupNoHyperlinks runs last and
    ''' may overwrite any of them.
    ''' </summary>
    Public Sub SetupMonthPrint(ByRef uSettings As AccCalUserSettingsNet)
        On Error Resume Next

        SetupStandard(uSettings)

        'Set defaults for Month print
        MonthBlankPrintout = False
        MonthStartOnMonday = False
        ' The gray values have equal components, so the byte swap in FormatColor leaves them
        ' unchanged. F0F0F0 is 15790320 and E0E0E0 is 14737632. Date cells are darker than the
        ' cells with no date.
        mlColorOfMonthHeadingBackground = CInt(Val("&H0F0F0F0&"))
        mlColorOfMonthWeekdayBackground = CInt(Val("&H0E0E0E0&"))
        mlColorOfMonthDateBackground = CInt(Val("&H0E0E0E0&"))
        mlColorOfMonthNoDateBackground = CInt(Val("&H0F0F0F0&"))

        mbShowSmallDate = True
        mbShowSmallHeadings = True
        mbShowDayColors = True

        ' Both assigned appointments and assigned tasks follow the single ShowAssignedEvents
        ' setting.
        mbShowAssignedAppts = uSettings.ShowAssignedEvents
        mbShowAssignedTasks = uSettings.ShowAssignedEvents

        mbShowTodayIs = False
        mbShowTodayBorder = False

        'DateFormat always "d"
        msShowDateFormat = "d"

        'Fixed Headings
        mbShowAllDayHeadingOnBlank = False
        mbShowAllDayHeadingOnNonBlank = False
        mbShowApptHeadingOnBlank = False
        mbShowApptHeadingOnNonBlank = False
        mbShowTaskHeadingOnBlank = False
        mbShowTaskHeadingOnNonBlank = False
        mbShowDoneTaskHeadingOnBlank = False
        mbShowDoneTaskHeadingOnNonBlank = False

        mbShowPastDoneTasks = False
        mbShowFutureNotDoneTasks = False

        'Should ALWAYS be False
        mbShowCommentText = False
        mbShowCommentLink = False

        'Allow incoming setting to ADD sort order
        ShowTaskSortOrder = CType(uSettings.ShowTaskSortOrder, enumAccActions_ShowTaskSortOrder)

        'These functions will overwrite the setting above.
        SetupNoHyperlinks()

    End Sub

    Private Function MonthEventItem(ByVal sNewEvent As String) As String
        On Error Resume Next

        ' Example: "* 9:00AM Review<br />" followed by NewLine.
        Return $"* {sNewEvent}{cBreak}{NewLine}"
    End Function


#End Region

#Region "Html Building Functions"

    ''' <summary>
    ''' These class names must match the cStyle constants used in the spans.
    ''' </summary>
    Private Function FormatStylesMonth() As String
        On Error Resume Next

        Return $"<style>{NewLine}" &
            $".oa-monthheading {{font-weight: bold; font-size: 20pt; FONT-STYLE: normal; color: #000000; font-family: Segoe UI, Arial, Helvetica, sans-serif; text-decoration: none; line-height: normal }}{NewLine}" &
            $".oa-monthweekday {{font-weight: bold; font-size: 11pt; FONT-STYLE: normal; color: #000000; font-family: Segoe UI, Arial, Helvetica, sans-serif; text-decoration: none; line-height: normal }}{NewLine}" &
            $".oa-monthdate {{font-weight: bold; font-size: 9pt; FONT-STYLE: normal; color: #000000; font-family: Segoe UI, Arial, Helvetica, sans-serif; text-decoration: none; line-height: normal }}{NewLine}" &
            $".oa-monthevent {{font-weight: normal; font-size: 9pt; FONT-STYLE: normal; color: #000000; font-family: Segoe UI, Arial, Helvetica, sans-serif; text-decoration: none; line-height: normal }}{NewLine}" &
            $"</style>{NewLine}"

        'Leaving these styles here for now, although they should go in the css file and currently do via macro name css
    End Function

    ''' <summary>
    ''' The default 16777215 is hex FFFFFF, so formats to white.
    ''' </summary>
    Private Function myMonth_AddBodyTags(ByVal sData As String, Optional ByVal bAddFormTags As Boolean = False, Optional ByVal lBGColor As Integer = 16777215) As String
        On Error Resume Next

        Dim sStartFormTag As String = ""
        Dim sEndFormTag As String = ""
        If bAddFormTags Then
            sStartFormTag = $"<form>{NewLine}"
            sEndFormTag = $"</form>{NewLine}"
        End If

        Return $"<html>{NewLine}" &
                $"<head>{NewLine}" &
               FormatStylesMonth() &
               $"{NewLine}</head>{NewLine}" &
               $"<body leftmargin='0' topmargin='0' marginwidth='0' marginheight='0' link='black' alink='black' vlink='black' text='black' bgcolor='#{FormatColor(lBGColor)}' >{NewLine}" &
               $"<font face='Segoe UI' size='2'>{NewLine}" &
               sStartFormTag & sData & sEndFormTag &
               $"</font></body>{myNoZoomScript()}</html>"

    End Function

    ''' <summary>
    ''' Returns the weekday heading row, with names from the current culture's "dddd" format. The
    ''' reference date is a Monday, so i = 0 to 5 gives Monday to Saturday and AddDays(-1) gives
    ''' Sunday.
    ''' </summary>
    Private Function WeekdayHeadings() As String
        Dim s0 As String = ""

        'Always use standard date for this constant valueformat WinCal uses for weekday formats
        Dim sDate As Date = New Date(2005, 7, 11)  'returns Monday
        ' Monday to Friday get 14% each and Saturday 15%, which totals 85%. Sunday has no width
        ' set.
        Dim iSpan As Integer = 14
        Dim iSpan2 As Integer = 15
        Dim iDayBreak As Integer = 5

        For i As Integer = 0 To iDayBreak
            If i = iDayBreak Then iSpan = iSpan2 'this adds padding on right to Saturday.. Otherwise, eachcolumn = even width
            Dim sTemp As String = $"{cSpanStartMonthWeekday}{sDate.AddDays(i).ToString("dddd")}{cSpanEnd}"
            s0 &= $"{TableCellMonthDay(sTemp, True, mlColorOfMonthWeekdayBackground, 1, 2, , ,, iSpan)}{NewLine}"
        Next

        Dim sTemp1 As String = $"{cSpanStartMonthWeekday}{sDate.AddDays(-1).ToString("dddd")}{cSpanEnd}"
        sTemp1 = $"{TableCellMonthDay(sTemp1, True, mlColorOfMonthWeekdayBackground, 1, 2)}{NewLine}"

        ' Sunday must go in the same column that FormatMonthsPrint uses for Sunday dates.
        If MonthStartOnMonday Then
            s0 &= sTemp1
        Else
            s0 = $"{sTemp1}{s0}"
        End If

        ' Emits a centered row with height='1'.
        Return TableRowStart(,, 2, , , 1) & s0 & $"{cRowEnd}{NewLine}"

    End Function

    Private Function MonthHeading(ByVal dMonth As Date, ByVal iDaysInWeek As Integer) As String

        Dim sHeading As String = $"{cSpanStartMonthHeading}{dMonth.ToString("MMMM yyyy")}{cSpanEnd}"
        ' Spans all seven columns and is centered, with height='1'. "MMMM yyyy" follows the
        ' current culture.
        Return $"{cRowStart}{TableCellMonthDay(sHeading, True, mlColorOfMonthHeadingBackground, iDaysInWeek, 2, , , 1)}{cRowEnd}"

    End Function
#End Region

#Region "HTML and CSS Formatting"

    Private Function TableCellMonthDay(ByVal sData As String, Optional ByVal bUseBackgroundColor As Boolean = False, Optional ByVal lBackgroundColor As Integer = 0,
                                      Optional ByVal lSpan As Integer = 1, Optional ByVal lHAlign As Integer = 0, Optional ByVal lVAlign As Integer = 0,
                                      Optional ByVal lWidthInPixels As Integer = 0, Optional ByVal lHeightInPixels As Integer = 0, Optional ByVal lWidthInPercent As Integer = 0) As String
        On Error Resume Next
        Dim sBColor As String = ""
        Dim sSpan As String = ""
        Dim sHAlign As String = ""
        Dim sVAlign As String = ""
        Dim sWidth As String = ""
        Dim sHeight As String = ""

        ' A span of 1 or less emits no colspan attribute.
        If lSpan > 1 Then sSpan = $" colspan='{lSpan}' "
        If bUseBackgroundColor Then sBColor = $" bgcolor='#{FormatColor(lBackgroundColor)}' "

        ' Codes 1 and 2 select the alternatives shown. Any other value falls back to left and top.
        If lHAlign = 1 Then
            sHAlign = " align='right' "
        ElseIf lHAlign = 2 Then
            sHAlign = " align='center' "
        Else 'zero and all others
            sHAlign = " align='left' "
        End If

        If lVAlign = 1 Then
            sVAlign = " valign='bottom' "
        ElseIf lVAlign = 2 Then
            sVAlign = " valign='center' "
        Else 'zero and all others
            sVAlign = " valign='top' "
        End If

        ' A pixel width takes precedence over a percent width.
        If lWidthInPixels > 0 Then
            sWidth = $" width='{lWidthInPixels}' "
        ElseIf lWidthInPercent > 0 Then
            sWidth = $" width='{lWidthInPercent}%' "
        End If

        If lHeightInPixels > 0 Then sHeight = $" height='{lHeightInPixels}' "

        Return $"<td {sBColor}{sWidth}{sHeight}{sHAlign}{sVAlign}{sSpan} >{sData}</td>{NewLine}"

    End Function

    Private Function TableRowStart(Optional ByVal bUseBackgroundColor As Boolean = False, Optional ByVal lBackgroundColor As Integer = 0,
                                  Optional ByVal lHAlign As Integer = 0, Optional ByVal lVAlign As Integer = 0,
                                  Optional ByVal lWidthInPixels As Integer = 0, Optional ByVal lHeightInPixels As Integer = 0) As String
        'Never used to put out header with background color
        On Error Resume Next
        Dim sBColor As String = ""
        Dim sHAlign As String = ""
        Dim sVAlign As String = ""
        Dim sWidth As String = ""
        Dim sHeight As String = ""

        If bUseBackgroundColor Then sBColor = $" bgcolor='#{FormatColor(lBackgroundColor)}' "

        If lHAlign = 1 Then
            sHAlign = " align='right' "
        ElseIf lHAlign = 2 Then
            sHAlign = " align='center' "
        Else 'zero and all others
            sHAlign = " align='left' "
        End If


        If lVAlign = 1 Then
            sVAlign = " valign='bottom' "
        ElseIf lVAlign = 2 Then
            sVAlign = " valign='center' "
        Else 'zero and all others
            sVAlign = " valign='top' "
        End If

        If lWidthInPixels > 0 Then sWidth = $" width='{lWidthInPixels}' "
        If lHeightInPixels > 0 Then sHeight = $" height='{lHeightInPixels}' "

        ' Unlike the cell helpers, this adds no NewLine. Callers append the cells and cRowEnd.
        Return $"<tr {sBColor}{sWidth}{sHeight}{sHAlign}{sVAlign} >"

    End Function


#End Region

#Region "Parts of DayInfo"
    Private Function MonthDayColorsHtml(ByVal items As List(Of DayColor)) As String
        Dim str As String

        If mbShowDayColors AndAlso items?.Count > 0 Then
            Dim s0 As String = ""
            For Each uColor As DayColor In items
                ' Non-blank names are escaped. A blank name still emits an empty line break.
                Dim sThis As String = uColor.ColorName.Trim
                If sThis.Length > 0 Then sThis = HTMLReplace(sThis)
                s0 &= $"{sThis}{cBreak}{NewLine}"
            Next
            str = s0
        Else
            str = ""
        End If
        Return str
    End Function

    Private Function MonthContactLinks(ByVal links As List(Of ContactCalLink)) As String
        Dim str As String

        ' Returns empty when the flag is off or the list is null or empty.
        If mbShowContactLinks AndAlso links?.Count > 0 Then
            Dim s0 As String = ""
            For Each uLink As ContactCalLink In links
                If s0.Length = 0 Then
                    s0 = FormatNameNet(uLink)
                Else
                    s0 &= $"; {FormatNameNet(uLink)}"
                End If
            Next
            If s0.Length > 0 Then
                str = $"Contacts: {s0}"
            Else
                str = ""
            End If
        Else
            str = ""
        End If
        Return str
    End Function

    Private Function ApptStartTime(ByVal appt As DayAppt) As String
        'Will have a least one blank after appt, if any garbage does not happen.
        Dim str As String
        If mbShowStartTime Then
            ' Only the time of day is printed, so the fixed date carries no meaning. Example: hour
            ' 14, minute 5 gives "14:05", or "2:05PM" in 12-hour form. "tt" follows the current
            ' culture.
            Dim dEvent As Date = New Date(2000, 1, 1).AddHours(appt.TimeslotStartHour)
            Dim dSE As Date = dEvent.AddMinutes(appt.TimeslotStartMinute)
            If Show24HourClock Then
                str = dSE.ToString("HH:mm")
            Else
                str = dSE.ToString("h:mmtt")
            End If
        Else
            str = ""
        End If
        Return str
    End Function

    Private Function ApptEndTime(ByVal appt As DayAppt, ByVal dDate As Date) As String
        '   Month:  she does not show the end date on the first day (start date)
        '           if there is no start date, she shows all days with end date this same.
        '   Day:  Shows start and end date always.  End date = start date if only a 1 day event.
        '   WinCal GarbageTime if badformat, then go to next char and try again to extract valid time.
        '   does the wincal algorythim of dealing with start date, end date, midnight, etc.
        Dim str As String
        If mbShowEndTime Then
            Dim s As String = ""
            With appt.Appt
                ' For a multi-day event, days after the start show "start date time to end date
                ' time". The start day shows only "to end date time".
                If .EndDate.Date <> .StartDate.Date Then
                    ' dDate is compared to a date with no time part, so callers must pass a
                    ' midnight value.
                    If dDate <> .StartDate.Date Then
                        If Show24HourClock Then
                            s = $"{ .StartDate.ToString(mcShortDate)} { .StartDate.ToString("HH:mm")} "
                        Else
                            s = $"{ .StartDate.ToString(mcShortDate)} { .StartDate.ToString("h:mmtt")} "
                        End If
                    Else
                        s = ""
                    End If
                    If Show24HourClock Then
                        s &= $"to { .EndDate.ToString(mcShortDate)} { .EndDate.ToString("HH:mm")}"
                    Else
                        s &= $"to { .EndDate.ToString(mcShortDate)} { .EndDate.ToString("h:mmtt")}"
                    End If
                Else
                    ' For a same-day event, the end time is shown only when it is later than the
                    ' start.
                    If .EndDate > .StartDate Then
                        If Show24HourClock Then
                            s = $"to { .EndDate.ToString("HH:mm")}"
                        Else
                            s = $"to { .EndDate.ToString("h:mmtt")}"
                        End If

                    End If
                End If
            End With
            If s.Length > 0 Then
                str = HTMLReplace(s)
            Else
                str = ""
            End If
        Else
            str = ""
        End If

        Return str
    End Function

    Private Function MonthSubject(ByVal sSubject As String) As String
        'Will have a least one blank after subject, if subject does not happen.
        Dim str As String
        If mbShowSubject Then
            ' A blank subject prints "(No Subject)", so an appointment shown with subjects on
            ' never formats to empty.
            If String.IsNullOrWhiteSpace(sSubject) Then
                str = "(No Subject)"
            Else
                str = HTMLReplace(sSubject.Trim)
            End If
        Else
            str = ""
        End If
        Return str
    End Function

    Private Function MonthLocation(ByVal sLocation As String) As String
        'Will have a least one blank after appt, if any garbage does not happen.
        Dim str As String
        If mbShowLocation AndAlso Not String.IsNullOrWhiteSpace(sLocation) Then
            str = HTMLReplace(sLocation.Trim)
        Else
            str = ""
        End If
        Return str
    End Function

    Private Function MonthComment(ByVal sComment As String) As String
        Dim str As String
        ' SetupMonthPrint turns mbShowCommentText off, so this returns empty for month printing.
        If mbShowCommentText AndAlso Not String.IsNullOrWhiteSpace(sComment) Then
            str = HTMLReplace(sComment.Trim)
        Else
            str = ""
        End If
        Return str

        'Will see is we can return non html as in WinCal to the MD code
        '   if so we can replace all HTMLReplace with more general function like this one.
    End Function

    Private Function TaskDone(ByVal bIsStatusCompleted As Boolean) As String
        If mbShowDone AndAlso bIsStatusCompleted Then
            Return "done"
        Else
            Return ""
        End If
    End Function

    Private Function TaskDueDate(ByVal task As CalTask) As String
        Dim str As String
        ' With a null task, the null-conditional yields Nothing, and AndAlso treats that as False.
        ' An overdue task takes precedence over "Due Today".
        If mbShowDueDate AndAlso task?.IsDueDateValid Then
            If IsOverdue(task) Then
                str = HTMLReplace($"Overdue: {task.DueDate.ToString(mcShortDate)}")
            ElseIf IsDueToday(task) Then
                str = HTMLReplace("Due Today")
            Else
                str = HTMLReplace($"Due: {task.DueDate.ToString(mcShortDate)}")
            End If
        Else
            str = ""
        End If
        Return str
    End Function

    ''' <summary>
    ''' High is A and low is C. Medium is B only when ShowMediumPriority is on. The sub-priority is
    ''' added as two digits. Example: high with sub 3 gives "(A03)". Medium without
    ''' ShowMediumPriority but with the sub shown gives "(07)".
    ''' </summary>
    Private Function TaskPriority(ByVal task As CalTask) As String
        Dim str As String
        If mbShowPriority Then
            Dim s As String = ""
            If task.IsPriorityHigh Then
                s = "A"
            ElseIf task.IsPriorityLow Then
                s = "C"
            Else
                If ShowMediumPriority Then s = "B"  'medium
            End If
            If mbShowSubPriority Then s &= task.PrioritySub.ToString("00")
            If s.Length > 0 Then
                str = $"({s})"
            Else
                str = ""
            End If
        Else
            str = ""
        End If
        Return str
    End Function

    Private Function MonthAppts(ByVal items As List(Of DayAppt), ByVal dDate As Date) As String
        Dim str As String

        ' Items that format to empty are dropped. No heading line is emitted.
        If mbShowAppts AndAlso items?.Count > 0 Then
            Dim s0 As String = ""
            For Each uAppt As DayAppt In items
                Dim sAppt As String = FormatApptMonthNet(uAppt, dDate)
                If sAppt.Length > 0 Then
                    s0 &= MonthEventItem(sAppt)
                End If
            Next
            str = s0
        Else
            str = ""
        End If
        Return str
    End Function

    Private Function MonthAllDay(ByVal items As List(Of DayAppt)) As String
        Dim str As String

        If mbShowAllDayEvents AndAlso items?.Count > 0 Then
            Dim s0 As String = ""
            For Each uAppt As DayAppt In items
                Dim sAppt As String = FormatAllDayMonthNet(uAppt)
                If sAppt.Length > 0 Then
                    s0 &= MonthEventItem(sAppt)
                End If
            Next
            str = s0
        Else
            str = ""
        End If
        Return str
    End Function

    Private Function MonthTasksToDo(ByVal items As List(Of DayTask)) As String
        Dim str As String

        If mbShowTasks AndAlso items?.Count > 0 Then
            Dim s0 As String = ""
            For Each uTask As DayTask In items
                Dim sTask As String = FormatTaskMonthNet(uTask)
                If sTask.Length > 0 Then
                    s0 &= MonthEventItem(sTask)
                End If
            Next
            str = s0
        Else
            str = ""
        End If
        Return str
    End Function

    ''' <summary>
    ''' Uses the same formatter as open tasks, so priority and due date are shown here too.
    ''' </summary>
    Private Function MonthTasksDone(ByVal items As List(Of DayTask)) As String
        Dim str As String

        If mbShowDoneTasks AndAlso items?.Count > 0 Then
            Dim s0 As String = ""
            For Each uTask As DayTask In items
                Dim sTask As String = FormatTaskMonthNet(uTask)
                If sTask.Length > 0 Then
                    s0 &= MonthEventItem(sTask)
                End If
            Next
            str = s0
        Else
            str = ""
        End If
        Return str
    End Function
#End Region

End Class
End Namespace
