' Lets the user pick a target date for copying or moving a task or an appointment/all day event. A
' caller first invokes one of the four SetupFor methods, which set the heading and note text and
' then hand off to GeneralSetup to configure the calendar's range and initial focus. The OK and
' Cancel handlers record the outcome in bOK, StartDate and bViewDate and only hide the form, so
' the caller can read those fields afterwards.
Namespace QUAVABEX
Partial Public Class frmActionCopy
    ' cal3.0
    Public bOK As Boolean
    Public StartDate As Date 'selected date
    Public bViewDate As Boolean 'true = display the view date

    ''' <summary>
    ''' Tasks are limited to dates from the current moment onward, while appointments may go back to
    ''' 1900; both stop at the end of 2099. The focus starts at today and moves to dFocusDate only
    ''' when its year lies in the 1900 to 2099 window, so an unset Date (year 1) leaves the focus on
    ''' today.
    ''' </summary>
    Private Sub GeneralSetup(ByVal bStartOnMonday As Boolean, ByVal bIsTask As Boolean, ByVal dFocusDate As Date)
        Icon = My.Resources.ico101
        ' The window title copies the heading, so each SetupFor method must set lblHeading before
        ' calling here.
        Text = lblHeading.Text
        lblTaskNote.Visible = bIsTask
        calDate.StartOnMonday = bStartOnMonday
        If bIsTask Then
            calDate.MinDate = Now()
        Else
            calDate.MinDate = New Date(1900, 1, 1)
        End If
        calDate.MaxDate = New Date(2099, 12, 31)
        calDate.FocusDate = Now()
        If dFocusDate.Year >= 1900 And dFocusDate.Year <= 2099 Then calDate.FocusDate = dFocusDate
    End Sub

    Public Sub SetupForCopyTask(ByVal bStartOnMonday As Boolean, ByVal dFocusDate As Date)
        lblHeading.Text = "Copy Task to"
        lblTaskNote.Text = "Tasks can only be copied to dates in the future."
        GeneralSetup(bStartOnMonday, True, dFocusDate)
    End Sub

    Public Sub SetupForMoveTask(ByVal bStartOnMonday As Boolean, ByVal dFocusDate As Date)
        lblHeading.Text = "Move Task to"
        lblTaskNote.Text = "Tasks can only be moved to dates in the future."
        GeneralSetup(bStartOnMonday, True, dFocusDate)
    End Sub

    Public Sub SetupForCopyAppt(ByVal bStartOnMonday As Boolean, ByVal dFocusDate As Date)
        lblHeading.Text = "Copy Appointment/All Day Event to"
        GeneralSetup(bStartOnMonday, False, dFocusDate)
    End Sub

    Public Sub SetupForMoveAppt(ByVal bStartOnMonday As Boolean, ByVal dFocusDate As Date)
        lblHeading.Text = "Move Appointment/All Day Event to"
        GeneralSetup(bStartOnMonday, False, dFocusDate)
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Try
            bOK = False
            Me.Hide()
        Catch ex As Exception
            oaMsgBox(Me, ex.ToString)
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Try
            ' StartDate is taken from the calendar's focus date, not a separate selection.
            ' bViewDate is reset first so that a Checked result from an earlier OK cannot carry
            ' over when the box is now unchecked.
            StartDate = calDate.FocusDate
            bViewDate = False
            If chkViewDate.CheckState = System.Windows.Forms.CheckState.Checked Then bViewDate = True
            bOK = True
            Me.Hide()
        Catch ex As Exception
            oaMsgBox(Me, ex.ToString)
        End Try
    End Sub

    Private Sub cmdToday_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdToday.Click
        Try
            calDate.FocusDate = System.DateTime.Now
        Catch
            ' We can't do anything about it if it doesn't work.
            '  We only don't want it to disrupt the program run.
        End Try
    End Sub

    Private Sub cmdTomorrow_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdTomorrow.Click
        Try
            calDate.FocusDate = System.DateTime.Now.AddDays(1)
        Catch
            ' We can't do anything about it if it doesn't work.
            '  We only don't want it to disrupt the program run.
        End Try
    End Sub
End Class
End Namespace
