' Runs a dialog that edits a new calendar appointment held in a model object passed in by the
' caller. SetupForm checks and stores the model, and SetupFormModel copies its fields into the
' controls and calls SetupApptDate to fill the date pickers and the hour and minute combos. While
' the user edits, the change handlers keep the end the same distance from the start, using
' mStartDate and mEndDate as the last accepted pair and mbIsApptDateSetup as a re-entry guard. OK
' and Save-and-Edit call SaveForm, which validates input, writes the values back into the model,
' sets Result_Save and Result_Edit for the caller, and then hides the form.
Namespace QUAVABEX
Public Class CalNewApptForm

#Region " Private Variables "
    ''' <summary>
    ''' True only after SetupApptDate has loaded the date controls. Every date handler exits while
    ''' it is False, and DoStartChanged and DoEndChanged clear it while they set controls, so the
    ''' events those changes raise do nothing.
    ''' </summary>
    Private mbIsApptDateSetup As Boolean
    ''' <summary>
    ''' Last accepted start and end. Their difference is the duration carried over when the start
    ''' moves.
    ''' </summary>
    Private mStartDate As Date
    Private mEndDate As Date
    Private mbIsModelSetup As Boolean

    ''' <summary>
    ''' Holds the failure text when SetupForm returns an error code, and is set to empty on the
    ''' normal path.
    ''' </summary>
    Public ErrorDescription As String

    ''' <summary>
    ''' Set by SetupForm. It is read when the form is set up and written by SaveForm and the close
    ''' buttons.
    ''' </summary>
    Private mModel As QUAVABEX.FormModels.CalNewAppt
    ''' <summary>
    ''' Default appointment length in minutes, kept within 0-300 by SetupForm, otherwise 30.
    ''' </summary>
    Private miDefaultDuration As Integer

#End Region

#Region "Appt Date, Time Methods"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Fills the pickers and combos from the given values and then records the resulting pair. The
    ''' guard is cleared first, so the change events raised while loading controls are ignored.
    ''' </summary>
    Private Sub SetupApptDate(ByVal bIsAllDay As Boolean, ByVal dStart As Date, ByVal dEnd As Date, ByVal iDefaultStartTime As Integer, ByVal iDefaultDuration As Integer, ByVal bShow24HourClock As Boolean)
        'Populate the start / end date / times for a new Appt
        'iDefaultStartTime = minutes since 12am, iDefaultDuration = # minutes

        mbIsApptDateSetup = False

        ' A start or end year outside 1900-2099 resets both start and end to now, matching the picker
        ' range set below.
        If dStart.Year < 1900 OrElse dStart.Year > 2099 OrElse dEnd.Year < 1900 OrElse dEnd.Year > 2099 Then
            'out of range
            dStart = Date.Now
            dEnd = dStart
        Else
            ' An end before the start becomes a zero-length appointment.
            If dEnd < dStart Then dEnd = dStart
        End If

        If bIsAllDay Then
            dStart = dStart.Date
            dEnd = dEnd.Date
        End If

        ' The ranges are set before Value is assigned, because a DateTimePicker throws when Value
        ' falls outside MinDate/MaxDate. The year check above keeps the assigned dates inside this
        ' range.
        dtpStartDate.MaxDate = New Date(2099, 12, 31)
        dtpEndDate.MaxDate = New Date(2099, 12, 31)

        dtpStartDate.MinDate = New Date(1900, 1, 1)
        dtpEndDate.MinDate = New Date(1900, 1, 1)

        'set the dt...values to the Date portion of dStart, dEnd
        dtpStartDate.Value = dStart.Date
        dtpEndDate.Value = dEnd.Date

        ' For all-day items the hidden time combos still get a default time, so they show sensible
        ' values when All Day is unchecked. With 540 and 30, the start shows 9 and :00 and the end
        ' shows 9 and :30.
        If bIsAllDay Then
            dStart = dStart.Date.AddMinutes(iDefaultStartTime)
            dEnd = dStart.AddMinutes(iDefaultDuration)
        End If

        LoadComboHours(cboStartHour, bShow24HourClock, dStart.Hour)
        LoadComboHours(cboEndHour, bShow24HourClock, dEnd.Hour)
        LoadComboMinutes(cboStartMinute, dStart.Minute)
        LoadComboMinutes(cboEndMinute, dEnd.Minute)
        chkIsAllDay.Checked = bIsAllDay

        cboStartHour.Visible = Not bIsAllDay
        cboStartMinute.Visible = Not bIsAllDay
        cboEndHour.Visible = Not bIsAllDay
        cboEndMinute.Visible = Not bIsAllDay
        btnStart30Add.Visible = Not bIsAllDay
        btnStart30Subtract.Visible = Not bIsAllDay
        btnEnd30Add.Visible = Not bIsAllDay
        btnEnd30Subtract.Visible = Not bIsAllDay

        ' Reads the pair back from the controls in their current mode, so the stored values match
        ' what the user sees. In all-day mode both are midnight.
        mStartDate = myGetStartDateTime()
        mEndDate = myGetEndDateTime()

        mbIsApptDateSetup = True

    End Sub

    Public Function IsAllDay() As Boolean
        Return chkIsAllDay.Checked
    End Function

    Public Function GetStartDateTime() As Date
        'return the selected start date, time values
        Return myGetStartDateTime()
    End Function

    ''' <summary>
    ''' Clamps the end to the start, so callers never get a negative length even if the controls
    ''' disagree.
    ''' </summary>
    Public Function GetEndDateTime() As Date
        'return the selected end date, time values
        'but don't let enddate be before startdate
        Dim dEnd As Date = myGetEndDateTime()
        Dim dStart As Date = myGetStartDateTime()
        If dEnd < dStart Then
            Return dStart
        Else
            Return dEnd
        End If
    End Function

    ''' <summary>
    ''' Builds the start as the picker's date plus the hour and minute combo values. In all-day mode
    ''' the combos are ignored and midnight is returned.
    ''' </summary>
    Private Function myGetStartDateTime() As Date
        Dim dt As Date

        If chkIsAllDay.Checked Then
            dt = dtpStartDate.Value
            Return dt.Date
        Else
            dt = dtpStartDate.Value
            dt = dt.Date
            dt = dt.AddHours(GetComboValue(cboStartHour))
            Return dt.AddMinutes(GetComboValue(cboStartMinute))
        End If

    End Function

    Private Function myGetEndDateTime() As Date
        Dim dt As Date
        If chkIsAllDay.Checked Then
            dt = dtpEndDate.Value
            Return dt.Date
        Else
            dt = dtpEndDate.Value
            dt = dt.Date
            dt = dt.AddHours(GetComboValue(cboEndHour))
            Return dt.AddMinutes(GetComboValue(cboEndMinute))
        End If
    End Function

    ''' <summary>
    ''' Builds 63 entries: the four quarter-hours at indexes 0-3, then :01 to :59 at index minute +
    ''' 3. The quarter values appear twice, but the iFound = -1 check keeps the earlier index. A
    ''' default of 15 selects index 1, 7 selects index 10, and a value outside 0-59 selects index 0.
    ''' </summary>
    Private Sub LoadComboMinutes(ByVal cbo As ComboBox, ByVal iDefault As Integer)
        Dim iFound As Integer = -1
        With cbo
            .Items.Clear()
            .Items.Add(New AccListBoxItem(":00", 0))
            .Items.Add(New AccListBoxItem(":15", 15))
            .Items.Add(New AccListBoxItem(":30", 30))
            .Items.Add(New AccListBoxItem(":45", 45))

            If iDefault = 0 Then iFound = 0
            If iDefault = 15 Then iFound = 1
            If iDefault = 30 Then iFound = 2
            If iDefault = 45 Then iFound = 3

            For i = 1 To 59
                .Items.Add(New AccListBoxItem(":" & i.ToString("00"), i))
                If iDefault = i AndAlso iFound = -1 Then
                    iFound = i + 3
                End If
            Next
            If iFound < 0 Then iFound = 0
            .SelectedIndex = iFound
        End With
    End Sub

    ''' <summary>
    ''' In both layouts the index of each entry equals its hour 0-23, which SetEndDate and
    ''' SetStartDate rely on when they set SelectedIndex directly. In 12-hour mode, hour 14 is
    ''' listed as "2 pm" at index 14.
    ''' </summary>
    Private Sub LoadComboHours(ByVal cbo As ComboBox, ByVal bShow24HourClock As Boolean, ByVal iDefault As Integer)
        Dim iFound As Integer = -1
        With cbo
            .Items.Clear()

            If bShow24HourClock Then
                'Show 0 - 23
                .Items.Clear()
                Dim i As Integer

                For i = 0 To 23
                    If iDefault = i Then iFound = i
                    If i < 10 Then
                        .Items.Add(New AccListBoxItem("0" & i.ToString, i))
                    Else
                        .Items.Add(New AccListBoxItem(i.ToString, i))
                    End If
                Next
            Else
                'Show 12 am - 11 pm
                .Items.Add(New AccListBoxItem("12 am", 0))
                If iDefault = 0 Then iFound = 0

                For i = 1 To 11
                    If iDefault = i Then iFound = i
                    .Items.Add(New AccListBoxItem(i.ToString & " am", i))
                Next

                .Items.Add(New AccListBoxItem("12 pm", 12))
                If iDefault = 12 Then iFound = 12

                For i = 13 To 23
                    If iDefault = i Then iFound = i
                    .Items.Add(New AccListBoxItem((i - 12).ToString & " pm", i))
                Next
            End If
            ' An hour outside 0-23 falls back to index 9, that is "09" or "9 am".
            If iFound < 0 Then iFound = 9
            .SelectedIndex = iFound
        End With
    End Sub

    ''' <summary>
    ''' Assigning the picked date raises dtpStartDate.ValueChanged, so DoStartChanged then moves the
    ''' end to keep the duration.
    ''' </summary>
    Private Sub btnStartDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartDate.Click

        If Not mbIsApptDateSetup Then Exit Sub

        Using f As New CalDatePickerForm
            f.SetupForm(dtpStartDate.Value, "Start Date", New Date(1799, 1, 1))
            f.ShowDialog(Me)
            If f.IsSelectedValid Then dtpStartDate.Value = f.SelectedDate
        End Using

    End Sub

    ''' <summary>
    ''' The current start date is passed as the picker's third argument. Assigning the result goes
    ''' through DoEndChanged, which still clamps the end to the start.
    ''' </summary>
    Private Sub btnEndDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndDate.Click

        If Not mbIsApptDateSetup Then Exit Sub

        Using f As New CalDatePickerForm
            f.SetupForm(dtpEndDate.Value, "End Date", dtpStartDate.Value)
            f.ShowDialog(Me)
            If f.IsSelectedValid Then dtpEndDate.Value = f.SelectedDate
        End Using

    End Sub

    Private Sub dtpStartDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStartDate.ValueChanged
        DoStartChanged()
    End Sub

    Private Sub dtpEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEndDate.ValueChanged
        DoEndChanged()
    End Sub

    ''' <summary>
    ''' Moves the end so the stored duration is kept. For example, 9:00-10:30 (90 minutes) with the
    ''' start moved to 11:00 gives 12:30. In all-day mode whole days are carried, so a two-day span
    ''' stays two days. The guard is cleared so SetEndDate's control changes do not re-enter
    ''' DoEndChanged.
    ''' </summary>
    Private Sub DoStartChanged()
        'the start date/time has changed:
        '  set the End to the same duration

        If Not mbIsApptDateSetup Then Exit Sub
        mbIsApptDateSetup = False

        Dim dStart As Date = myGetStartDateTime()
        Dim dEnd As Date
        If chkIsAllDay.Checked Then
            dEnd = dStart.AddDays(DateDiff(DateInterval.Day, mStartDate, mEndDate))
        Else
            dEnd = dStart.AddMinutes(DateDiff(DateInterval.Minute, mStartDate, mEndDate))
        End If

        'check range
        If dEnd < dStart OrElse dEnd.Year > 2099 OrElse dEnd.Year < 1900 Then
            dEnd = dStart
        End If

        SetEndDate(dEnd)

        ' Stores the new pair so the next start change measures the duration from here.
        mStartDate = dStart
        mEndDate = dEnd

        mbIsApptDateSetup = True
    End Sub

    ''' <summary>
    ''' Writes dEnd into the end controls after clamping it to the current start. The picker is only
    ''' assigned when its date actually differs, which avoids an extra ValueChanged.
    ''' </summary>
    Private Sub SetEndDate(ByVal dEnd As Date)
        'set the end date/time controls to dEnd

        Dim dStart As Date = myGetStartDateTime()

        'check range
        If dEnd < dStart OrElse dEnd.Year > 2099 OrElse dEnd.Year < 1900 Then
            dEnd = dStart
        End If

        If dtpEndDate.Value <> dEnd.Date Then dtpEndDate.Value = dEnd.Date

        If Not chkIsAllDay.Checked Then
            'iEndHour is value 0-23.  The hours start with 0 = 12am.
            cboEndHour.SelectedIndex = dEnd.Hour

            'the minutes start with index 0 = 00, 1 = :15, 2 = :30, 3 = :45,
            'then :01 - :59 at the minute + 3
            Select Case dEnd.Minute
                Case 0
                    cboEndMinute.SelectedIndex = 0
                Case 15
                    cboEndMinute.SelectedIndex = 1
                Case 30
                    cboEndMinute.SelectedIndex = 2
                Case 45
                    cboEndMinute.SelectedIndex = 3
                ' Other minutes sit at minute + 3, so minute 7 selects index 10, the ":07" entry.
                Case Else
                    'known minutes go from 0 - 59
                    cboEndMinute.SelectedIndex = dEnd.Minute + 3
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Same index mapping as SetEndDate but without clamping. When the guard is set, these control
    ''' changes raise events that run DoStartChanged in between.
    ''' </summary>
    Private Sub SetStartDate(ByVal dStart As Date)
        'set the start date/time controls to dStart

        If dtpStartDate.Value <> dStart.Date Then dtpStartDate.Value = dStart.Date

        If Not chkIsAllDay.Checked Then
            'iStartHour is value 0-23.  The hours start with 0 = 12am.
            cboStartHour.SelectedIndex = dStart.Hour

            'the minutes start with index 0 = 00, 1 = :15, 2 = :30, 3 = :45,
            'then :01 - :59 at the minute + 3
            Select Case dStart.Minute
                Case 0
                    cboStartMinute.SelectedIndex = 0
                Case 15
                    cboStartMinute.SelectedIndex = 1
                Case 30
                    cboStartMinute.SelectedIndex = 2
                Case 45
                    cboStartMinute.SelectedIndex = 3
                Case Else
                    'known minutes go from 0 - 59
                    cboStartMinute.SelectedIndex = dStart.Minute + 3
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Only clamps the end up to the start and never moves the start. For example, start 9:00 with
    ''' the end set to 8:00 becomes 9:00-9:00. It then stores the pair, so a later start move keeps
    ''' the new duration.
    ''' </summary>
    Private Sub DoEndChanged()
        'date or time has changed: check which set: 
        '  1) Start > End: set End = Start

        If Not mbIsApptDateSetup Then Exit Sub
        mbIsApptDateSetup = False

        Dim dStart As Date = myGetStartDateTime()
        Dim dEnd As Date = myGetEndDateTime()

        If dEnd < dStart Then
            dEnd = dStart
            SetEndDate(dEnd)
        End If

        'save as these values will be compared to the Start values 
        'when Start changes:
        mStartDate = dStart
        mEndDate = dEnd

        mbIsApptDateSetup = True
    End Sub

    Private Sub cboStart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStartMinute.SelectedIndexChanged, cboStartHour.SelectedIndexChanged
        DoStartChanged()
    End Sub

    Private Sub cboEnd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEndHour.SelectedIndexChanged, cboEndMinute.SelectedIndexChanged
        DoEndChanged()
    End Sub

    ''' <summary>
    ''' Calls DoEndChanged so the stored pair is re-read in the new mode, switching between midnight
    ''' values and timed values. It also lifts an end that has fallen before the start.
    ''' </summary>
    Private Sub chkIsAllDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsAllDay.CheckedChanged
        Dim bIsAllDay As Boolean = chkIsAllDay.Checked

        cboStartHour.Visible = Not bIsAllDay
        cboStartMinute.Visible = Not bIsAllDay
        cboEndHour.Visible = Not bIsAllDay
        cboEndMinute.Visible = Not bIsAllDay
        btnStart30Add.Visible = Not bIsAllDay
        btnStart30Subtract.Visible = Not bIsAllDay
        btnEnd30Add.Visible = Not bIsAllDay
        btnEnd30Subtract.Visible = Not bIsAllDay

        DoEndChanged()
    End Sub

    ''' <summary>
    ''' Returns the ItemData of the selected AccListBoxItem, or 0 when nothing is selected.
    ''' </summary>
    Private Function GetComboValue(ByVal cbo As ComboBox) As Integer
        If cbo.SelectedItem IsNot Nothing Then
            Return CType(cbo.SelectedItem, AccListBoxItem).ItemData
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Any exception is caught and the controls are left as they are at that point. mEndDate is
    ''' re-read because SetEndDate may have clamped the value.
    ''' </summary>
    Private Sub btnEnd30Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd30Add.Click
        Try
            If chkIsAllDay.Checked Then Exit Sub
            Dim dt As Date = myGetEndDateTime().AddMinutes(30)
            SetEndDate(dt)
            mEndDate = myGetEndDateTime()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' SetEndDate clamps a step that would pass the start. For example, start 9:00 with end 9:15
    ''' minus 30 gives 8:45, which becomes 9:00.
    ''' </summary>
    Private Sub btnEnd30Subtract_Click(sender As Object, e As EventArgs) Handles btnEnd30Subtract.Click
        Try
            If chkIsAllDay.Checked Then Exit Sub
            Dim dt As Date = myGetEndDateTime().AddMinutes(-30)
            SetEndDate(dt)
            mEndDate = myGetEndDateTime()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Moves the start by 30 minutes and the end with it, keeping the duration from the stored
    ''' pair. For example, 9:00-10:00 becomes 9:30-10:30.
    ''' </summary>
    Private Sub btnStart30Add_Click(sender As Object, e As EventArgs) Handles btnStart30Add.Click
        Try
            If chkIsAllDay.Checked Then Exit Sub
            Dim dStart As Date = myGetStartDateTime().AddMinutes(30)
            Dim dEnd As Date = dStart.AddMinutes(DateDiff(DateInterval.Minute, mStartDate, mEndDate))

            'don't allow enddate to be before startdate
            If dEnd < dStart OrElse dEnd.Year > 2099 OrElse dEnd.Year < 1900 Then
                dEnd = dStart
            End If

            SetStartDate(dStart)
            SetEndDate(dEnd)
            mStartDate = dStart
            mEndDate = dEnd
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the +30 handler. For example, 9:00-10:00 becomes 8:30-9:30, crossing into the
    ''' previous day when the start is near midnight.
    ''' </summary>
    Private Sub btnStart30Subtract_Click(sender As Object, e As EventArgs) Handles btnStart30Subtract.Click
        Try
            If chkIsAllDay.Checked Then Exit Sub
            Dim dStart As Date = myGetStartDateTime().AddMinutes(-30)
            Dim dEnd As Date = dStart.AddMinutes(DateDiff(DateInterval.Minute, mStartDate, mEndDate))

            'don't allow enddate to be before startdate
            If dEnd < dStart OrElse dEnd.Year > 2099 OrElse dEnd.Year < 1900 Then
                dEnd = dStart
            End If

            SetStartDate(dStart)
            SetEndDate(dEnd)
            mStartDate = dStart
            mEndDate = dEnd
        Catch
        End Try
    End Sub

#End Region


#Region "Form Model"

    ''' <summary>
    ''' Copies the model into the controls. 540 minutes after midnight is 9:00, the default time for
    ''' the hidden all-day combos.
    ''' </summary>
    Private Sub SetupFormModel()

        mbIsModelSetup = False

        With mModel
            'fields
            'Subject, Location, Comment
            txtSubject.Text = .Subject
            txtLocation.Text = .Location
            txtComment.Text = .Comment

            'Advanced
            'IsAllDay,Start,End
            SetupApptDate(.IsAllDay, .StartDate, .EndDate, 540, miDefaultDuration, .Setting_Show24HourClock)

            chkIsPrivate.Checked = .IsPrivate

            chkContact.Visible = .IsContactValid
            If .IsContactValid Then
                'link to contact 
                chkContact.Checked = .IsContactLinked
                ' Fills the checkbox's existing text pattern with the contact name using
                ' String.Format.
                chkContact.Text = String.Format(chkContact.Text, .ContactName)
            End If

        End With

        'load Assign To
        LoadAssignTo()

        mbIsModelSetup = True

    End Sub

    ''' <summary>
    ''' Selects the first user whose UserID equals AssignedToUid, or falls back to the first entry
    ''' when none matches.
    ''' </summary>
    Private Sub LoadAssignTo()
        'load the users and select the one the appt is assigned to

        Dim iAssignedTo As Integer = -1
        cboAssign.Items.Clear()

        For Each item In mModel.UserNames
            If iAssignedTo < 0 AndAlso item.UserID.Equals(mModel.AssignedToUid) Then
                'the selected user:
                iAssignedTo = cboAssign.Items.Count
            End If
            cboAssign.Items.Add(New AccListBoxItem(item.FormatUserName(), item.UserID))
        Next

        If iAssignedTo < 0 Then iAssignedTo = 0
        cboAssign.SelectedIndex = iAssignedTo
    End Sub

#End Region


#Region "Form Commands"

    ''' <summary>
    ''' Returns -101 when the model is Nothing and -102 when an exception is caught, with the text
    ''' in ErrorDescription. On success control reaches End Function, so the Integer default of 0 is
    ''' returned.
    ''' </summary>
    Public Function SetupForm(ByVal model As FormModels.CalNewAppt) As Integer

        Try
            If model Is Nothing Then
                ErrorDescription = "Model is not set"
                Return -101
            End If

            Me.Icon = My.Resources.ico101
            ErrorDescription = ""

            mModel = model
            ' Both result flags start False, so a dialog closed without saving reports nothing to
            ' save.
            mModel.Result_Save = False
            mModel.Result_Edit = False

            If mModel.Setting_DefaultDuration >= 0 AndAlso mModel.Setting_DefaultDuration <= 300 Then
                miDefaultDuration = mModel.Setting_DefaultDuration
            Else
                miDefaultDuration = 30
            End If

            SetupFormModel()

        Catch ex As Exception
            ErrorDescription = ex.ToString
            Return -102
        End Try

    End Function

    ''' <summary>
    ''' Hides rather than disposing, so the caller can still read the model after the dialog ends.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        'Close the form without checking for changes
        mModel.Result_Save = False
        mModel.Result_Edit = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Only a SaveForm result of 0 closes the dialog. Result_Edit stays False, which sets it apart
    ''' from Save-and-Edit.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Try

            mModel.Result_Edit = False
            If SaveForm() = 0 Then
                'then form is saved: close form now
                Me.Hide()
            Else
                'Cannot save: error message already displayed.
                'keep form open
            End If

        Catch ex As Exception
            oaMsgBox(Me, "Unable to save the selections." & System.Environment.NewLine & System.Environment.NewLine & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same as OK, except that Result_Edit is set True only after a successful save.
    ''' </summary>
    Private Sub btnSaveEdit_Click(sender As Object, e As EventArgs) Handles btnSaveEdit.Click
        'save and close form.
        'CalObjectEprop.vb will load the calendar event into the edit calendar window.

        Try

            mModel.Result_Edit = False
            If SaveForm() = 0 Then
                'then form is saved: close form now
                mModel.Result_Edit = True
                Me.Hide()
            Else
                'Cannot save: error message already displayed.
                '   keep form open
            End If

        Catch ex As Exception
            oaMsgBox(Me, "Unable to save the selections." & System.Environment.NewLine & System.Environment.NewLine & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' iResult starts at 0. An empty subject or a declined start-time prompt gives -101, and no
    ''' assignee or an exception gives -102. The model is written, and Result_Save set True, only
    ''' when every check passes. An exception message is shown once at the end.
    ''' </summary>
    Private Function SaveForm() As Integer
        'save the selections to the calling object.
        'return: 0 = saved
        'return <> 0: cannot save: message already displayed 

        Dim iResult As Integer
        Dim sMsg As String = ""

        Try
            'Assume that user does not want to Save the changes:
            mModel.Result_Save = False

            'Check for empty subject and warn user
            Dim sSubject As String = txtSubject.Text.Replace(vbTab, " ").Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Trim

            If sSubject.Length = 0 Then
                iResult = -101
                modMsgBox.ShowMsgBoxSmall(Me, System.Environment.NewLine & "You must enter a subject.", "Save", False, False)
            ElseIf cboAssign.SelectedItem Is Nothing Then
                'ensure that someone is assigned
                iResult = -102
                modMsgBox.ShowMsgBoxSmall(Me, System.Environment.NewLine & "You must select 'Assign To'.", "Save", False, False)
            End If

            'Warn if user did not change the Start Time
            If iResult = 0 AndAlso mModel.Setting_NewApptStartTimeAlert AndAlso Not chkIsAllDay.Checked AndAlso
                mModel.StartDate = GetStartDateTime() Then
                'Start appt time is the same
                Dim sMsg2 As String = System.Environment.NewLine & "You did not change the Start Time." &
                                   System.Environment.NewLine & System.Environment.NewLine &
                                   "Do you want to save it anyway?"
                If Not modMsgBox.ShowMsgBoxYesNoSmall(Me, sMsg2, "Save", False, False, False, False) Then
                    'user does not want to save
                    iResult = -101
                End If
            End If

            If iResult = 0 Then
                'Populate:
                Dim sLocation As String = txtLocation.Text.Replace(vbTab, " ").Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Trim

                ' Comments keep their line breaks. Only tabs are replaced.
                Dim sComment As String = txtComment.Text.Replace(vbTab, " ").Trim

                Dim bIsAllDay As Boolean = Me.IsAllDay
                Dim dStart As Date = GetStartDateTime()
                ' The clamped end is used, so the saved end is never before the saved start.
                Dim dEnd As Date = GetEndDateTime()
                Dim bIsPrivate As Boolean = chkIsPrivate.Checked
                Dim bIsContactLinked As Boolean = GetContact()
                Dim sAssignedToUid As String = GetAssignTo()

                With mModel
                    .AssignedToUid = sAssignedToUid

                    'fields
                    .Subject = sSubject
                    .Location = sLocation
                    .Comment = sComment

                    'Advanced
                    .IsAllDay = bIsAllDay
                    .StartDate = dStart
                    .EndDate = dEnd
                    .IsPrivate = bIsPrivate
                    .IsContactLinked = bIsContactLinked
                End With

                mModel.Result_Save = True
            End If

        Catch ex As Exception
            ' The message is stored rather than shown here, so the display below runs once for
            ' every exit path.
            sMsg = "Unable to save the selections." & System.Environment.NewLine & System.Environment.NewLine & ex.ToString
            iResult = -102
        End Try

        'An error occurred: Display only once after all exit points:
        If Not String.IsNullOrWhiteSpace(sMsg) Then
            oaMsgBox(Me, sMsg)
        End If

        Return iResult

    End Function

#End Region


#Region "SaveForm Helpers"

    ''' <summary>
    ''' A link is only reported when the model has a valid contact, because chkContact is hidden
    ''' otherwise.
    ''' </summary>
    Private Function GetContact() As Boolean
        'Set to True if Contact is Valid and the chkContact is checked
        If mModel.IsContactValid Then
            Return chkContact.Checked
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' SaveForm only reaches this after checking that cboAssign.SelectedItem is not Nothing.
    ''' </summary>
    Private Function GetAssignTo() As String
        'return the selected cboAssign value as ItemKey
        Return CType(cboAssign.SelectedItem, AccListBoxItem).ItemKey
    End Function

#End Region


End Class
End Namespace
