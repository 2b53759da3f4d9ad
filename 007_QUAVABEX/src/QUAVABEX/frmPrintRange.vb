' Lets the user pick a printing date range on two linked calendars, a From and a To. SetupForm
' prepares both calendars. Each calendar change then keeps To on or after From, refreshes the
' labels and shades the chosen days. The quick-range buttons move both calendars, and those moves
' fire the Change handlers. OK checks the day count and hides the form, leaving StartDate,
' TotalDays and bSaved as the result.
Namespace QUAVABEX
Friend Class frmPrintRange
    Inherits System.Windows.Forms.Form
	Public ErrorDescription As String
	
	''' <summary>
	''' True only after OK accepts a range of 1 to 100 days, and false again after Cancel or a
	''' rejected OK.
	''' </summary>
	Public bSaved As Boolean
	
	Public StartDate As Date
	''' <summary>
	''' Counts both ends of the range, so a From and To on the same date gives 1.
	''' </summary>
	Public TotalDays As Integer
	
	''' <summary>
	''' myFormLoad runs first because it focuses both calendars on the current date, and the dDate
	''' lines that follow then replace that focus.
	''' </summary>
	Public Function SetupForm(ByVal dDate As Date, ByVal bStartOnMonday As Boolean) As Integer

        On Error Resume Next
        myFormLoad()
		
		calFrom.FocusDate = dDate
		calTo.FocusDate = dDate
		calFrom.StartOnMonday = bStartOnMonday
		calTo.StartOnMonday = bStartOnMonday
End Function

    Private Sub calFrom_Change(ByVal Sender As Object, _
                               ByVal e As System.EventArgs) Handles calFrom.Change
        On Error Resume Next
        ' If From moves past To, To is pushed forward to match, so the range is never negative.
        If calFrom.FocusDate > calTo.FocusDate Then
            calTo.FocusDate = calFrom.FocusDate
        End If
        SetLabels()
        ShadeDays()
End Sub

    Private Sub calTo_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles calTo.Change
        On Error Resume Next
        If calFrom.FocusDate > calTo.FocusDate Then
            calTo.FocusDate = calFrom.FocusDate
        End If
        SetLabels()
        ShadeDays()
End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        bSaved = False
        Me.Hide()
End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error Resume Next
        ' Reset first, so a rejected selection leaves bSaved false and the form stays open for
        ' another try.
        bSaved = False
        StartDate = calFrom.FocusDate
        ' Counts whole days with both ends included: From on the 1st and To on the 10th gives 10.
        TotalDays = DateDiff(Microsoft.VisualBasic.DateInterval.Day, calFrom.FocusDate.Date, calTo.FocusDate.Date) + 1
        If TotalDays <= 0 Then
            oaMsgBox(Me, "Please make a valid selection.")
        ElseIf TotalDays > 100 Then
            oaMsgBox(Me, "Printing is limited to " & (100).ToString & " days.")
        Else
            bSaved = True
        End If
        If bSaved Then
            Me.Hide()
        End If
End Sub

    Private Sub cmdToday_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdToday.Click
        On Error Resume Next
        Dim d As Date = Now
        calFrom.FocusDate = d
        calTo.FocusDate = d
End Sub

    Private Sub cmdDay_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdDay.Click
        On Error Resume Next
        Dim d As Date = calFrom.FocusDate
        calTo.FocusDate = d
End Sub

    Private Sub cmdMonth_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdMonth.Click
        On Error Resume Next
        Dim iYear, iMonth As Integer
        iYear = calFrom.FocusYear
        iMonth = calFrom.FocusMonth
        calFrom.FocusDate = New Date(iYear, iMonth, 1)
        ' Uses the first day of the next month minus one day to get the month's last day, so a
        ' February 2024 From gives February 1 to February 29.
        calTo.FocusDate = New Date(iYear, iMonth, 1).AddMonths(1).AddDays(-1)

    End Sub

    Private Sub cmdWeek_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdWeek.Click
        On Error Resume Next
        Dim iYear, iMonth, iDay, iWeekday As Integer
        Dim dStart As Date
        iYear = calFrom.FocusYear
        iMonth = calFrom.FocusMonth
        iDay = calFrom.FocusDay
        iWeekday = calFrom.FocusWeekday
        ' Steps back to the week's first day, treating FocusWeekday 1 as that day: the 10th with
        ' weekday 3 gives the 8th to the 14th.
        dStart = New Date(iYear, iMonth, iDay).AddDays(-iWeekday + 1)
        calFrom.FocusDate = dStart
        calTo.FocusDate = dStart.AddDays(6)
    End Sub

    Private Sub cmdWorkWeek_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdWorkWeek.Click
        On Error Resume Next
        Dim iYear, iMonth, iDay, iWeekday As Integer
        Dim dStart As Date
        iYear = calFrom.FocusYear
        iMonth = calFrom.FocusMonth
        iDay = calFrom.FocusDay
        iWeekday = calFrom.FocusWeekday
        ' Starts one day after the week's first day and runs five days, so the 10th with weekday 3
        ' gives the 9th to the 13th.
        dStart = New Date(iYear, iMonth, iDay).AddDays(-iWeekday + 2)
        calFrom.FocusDate = dStart
        calTo.FocusDate = dStart.AddDays(4)
    End Sub

    Private Sub myFormLoad()
        On Error Resume Next
        bSaved = False
        Me.Icon = My.Resources.ico101
        Dim d As Date = Now

        With calFrom
            .MinDate = New Date(1900, 1, 1)
            .MaxDate = New Date(2099, 12, 31)
            .MinDate = New Date(1900, 1, 1)
            .FocusDate = d
        End With

        With calTo
            .MinDate = New Date(1900, 1, 1)
            .MaxDate = New Date(2099, 12, 31)
            .MinDate = New Date(1900, 1, 1)
            .FocusDate = d
        End With

    End Sub

    Private Sub SetLabels()
        On Error Resume Next
        lblFrom.Text = "From: " & calFrom.FocusDate.ToString("MMMM d, yyyy")
        lblTo.Text = "To: " & calTo.FocusDate.ToString("MMMM d, yyyy")
        ' Uses the same inclusive count as cmdOK_Click but without the 1 to 100 check.
        lblTotal.Text = "Total Days Selected: " & Format(DateDiff(Microsoft.VisualBasic.DateInterval.Day, calFrom.FocusDate.Date, calTo.FocusDate.Date) + 1, "")
    End Sub

    Private Sub ShadeDays()
        On Error Resume Next
        Dim dFrom As Date = calFrom.FocusDate
        Dim dTo As Date = calTo.FocusDate
        Dim iLoop As Integer
        Dim iFromDay As Integer = calFrom.FocusDay
        Dim iFromMonth As Integer = calFrom.FocusMonth
        Dim iFromYear As Integer = calFrom.FocusYear
        Dim iToDay As Integer = calTo.FocusDay
        Dim iToMonth As Integer = calTo.FocusMonth
        Dim iToYear As Integer = calTo.FocusYear

        ' The From calendar shades from its day to the month's end, and the To calendar from day 1
        ' to its day, unless both are in the same month.
        Dim iFromStart As Integer = iFromDay
        Dim iToStart As Integer
        Dim iToEnd As Integer = iToDay
        Dim iFromEnd As Integer

        ' In the same month both calendars shade the same span: March 5 to 9 shades days 5 to 9 on
        ' each. March 28 to April 3 instead shades 28 to 31 on From and 1 to 3 on To.
        If iFromMonth = iToMonth And iFromYear = iToYear Then
            iFromEnd = iToDay
            iToStart = iFromDay
        Else
            ' Uses 31 as a bound that covers any month's length.
            iFromEnd = 31
            iToStart = 1
        End If


        Dim bChanged As Boolean
        Dim lColor As Integer = Val("&H0E8E8E8&")
        With calFrom
            bChanged = False
            For iLoop = 1 To 31
                ' Days inside the span get the shading color unless they already have it. Days
                ' outside lose any color set earlier.
                If iLoop >= iFromStart And iLoop <= iFromEnd Then
                    If Not .IsDayColorSet(iLoop) Then
                        .DayColor(iLoop) = lColor
                        bChanged = True
                    ElseIf Not .DayColor(iLoop) = lColor Then
                        .DayColor(iLoop) = lColor
                        bChanged = True
                    End If
                Else
                    If .IsDayColorSet(iLoop) Then
                        .IsDayColorSet(iLoop) = False
                        bChanged = True
                    End If
                End If
            Next
            ' Redraws only when a day's color changed, so repeated Change events with the same
            ' range cause no repaint.
            If bChanged Then
                .Refresh()
            End If
        End With
        With calTo
            bChanged = False
            For iLoop = 1 To 31
                If iLoop >= iToStart And iLoop <= iToEnd Then
                    If Not .IsDayColorSet(iLoop) Then
                        .DayColor(iLoop) = lColor
                        bChanged = True
                    ElseIf Not .DayColor(iLoop) = lColor Then
                        .DayColor(iLoop) = lColor
                        bChanged = True
                    End If
                Else
                    If .IsDayColorSet(iLoop) Then
                        .IsDayColorSet(iLoop) = False
                        bChanged = True
                    End If
                End If
            Next
            If bChanged Then
                .Refresh()
            End If
        End With

    End Sub
End Class
End Namespace
