' A date-picker dialog in which the caller runs SetupForm before showing the form and reads the
' public fields after it hides. SetupForm clears IsSelectedValid, so closing the form without a
' choice leaves it False. Each click handler stores a date in SelectedDate, sets IsSelectedValid
' to True and hides the form. Dates are kept within 1900 to 2099.
Namespace QUAVABEX
Public Class CalDatePickerForm

    Public IsSelectedValid As Boolean
    Public SelectedDate As Date
    Private mCustomDate As Date

    ''' <summary>
    ''' The default custom date is before 1900, so the custom button stays hidden unless the caller
    ''' supplies a date in range.
    ''' </summary>
    Public Sub SetupForm(dDate As Date, Optional sTitle As String = "", Optional dCustomDate As Date = #1/1/1799#)
        Me.IsSelectedValid = False
        If Not String.IsNullOrWhiteSpace(sTitle) Then Me.Text = sTitle.Trim
        If dCustomDate.Year >= 1900 AndAlso dCustomDate.Year <= 2099 Then
            Me.mCustomDate = dCustomDate.Date
            Me.btnCustom.Text = Me.mCustomDate.ToString("MMM d yyyy")
            Me.btnCustom.Visible = True
        Else
            Me.btnCustom.Visible = False
        End If
        With calDate
            .MinDate = #1/1/1900#
            .MaxDate = #12/31/2099#
            .MinDate = #1/1/1900#

            ' Out-of-range dates fall back to today, so FocusDate stays inside the MinDate and
            ' MaxDate limits.
            If Not (dDate.Year >= 1900 AndAlso dDate.Year <= 2099) Then dDate = Now
            .FocusDate = dDate.Date
        End With
    End Sub

    Private Sub calDate_Click(Sender As Object, e As EventArgs) Handles calDate.Click
        ' Any error skips to the next line, so the form still hides even if reading the date
        ' fails.
        On Error Resume Next
        Me.SelectedDate = Me.calDate.FocusDate
        Me.IsSelectedValid = True
        Hide()
    End Sub


    Private Sub cmdToday_Click(Sender As Object, e As EventArgs) Handles cmdToday.Click
        On Error Resume Next
        Me.SelectedDate = Now.Date
        Me.IsSelectedValid = True
        Hide()
    End Sub

    Private Sub cmdTomorrow_Click(Sender As Object, e As EventArgs) Handles cmdTomorrow.Click
        On Error Resume Next
        Me.SelectedDate = Now.AddDays(1).Date
        Me.IsSelectedValid = True
        Hide()
    End Sub

    Private Sub cmdOneWeek_Click(Sender As Object, e As EventArgs) Handles cmdOneWeek.Click
        On Error Resume Next
        ' Counts from the focused calendar date, not from today.
        Me.SelectedDate = Me.calDate.FocusDate.AddDays(7).Date
        Me.IsSelectedValid = True
        Hide()
    End Sub

    Private Sub cmdOneMonth_Click(Sender As Object, e As EventArgs) Handles cmdOneMonth.Click
        On Error Resume Next
        ' AddMonths clamps to the month's end, so a focus of Jan 31 gives the last day of
        ' February.
        Me.SelectedDate = Me.calDate.FocusDate.Date.AddMonths(1).Date
        Me.IsSelectedValid = True
        Hide()
    End Sub

    Private Sub cmdMonday_Click(Sender As Object, e As EventArgs) Handles cmdMonday.Click
        On Error Resume Next
        ' Starts from tomorrow, so clicking on a Monday picks the Monday seven days later.
        Dim dTmp As Date = Now.Date.AddDays(1).Date
        Do While dTmp.DayOfWeek <> DayOfWeek.Monday
            dTmp = dTmp.Date.AddDays(1)
        Loop
        Me.SelectedDate = dTmp
        Me.IsSelectedValid = True
        Hide()
    End Sub

    Private Sub btnCustom_Click(Sender As Object, e As EventArgs) Handles btnCustom.Click
        On Error Resume Next
        Me.SelectedDate = Me.mCustomDate

        Me.IsSelectedValid = True
        Hide()
    End Sub

End Class
End Namespace
