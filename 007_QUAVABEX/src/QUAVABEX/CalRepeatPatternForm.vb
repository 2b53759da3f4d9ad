' Lets the user edit the repeat pattern of a calendar event held in a FormModels.CalRepeatPattern:
' the frequency (daily, weekly, monthly or yearly), its interval and day choices, and how the
' series ends. The caller runs SetupForm first. It checks the dates and fills placeholder text and
' combo boxes with defaults taken from the start date, and CopyModelToForm then overlays the
' model's saved values. On OK, CopyFormToModel writes the controls back into the same model
' object, and a CalRepeatPatternCalculator counts the resulting dates so the user can confirm
' them. The form hides rather than closes, so the caller can still read IsSaved and the updated
' model.
Imports DorvaZa

Namespace QUAVABEX
Public Class CalRepeatPatternForm
    ''' <summary>
    ''' True only after the user confirms in cmdOK_Click. SetupForm, Cancel and the start of
    ''' cmdOK_Click each reset it to False.
    ''' </summary>
    Public IsSaved As Boolean
    Public ErrorDescription As String

    ''' <summary>
    ''' Set only when SetupForm receives a non-null model. The copy methods and cmdOK_Click read and
    ''' write it without checking, so SetupForm must succeed before the form is shown.
    ''' </summary>
    Private mModel As FormModels.CalRepeatPattern

    ''' <summary>
    ''' Returns 0 on success, -22 when no model is given, and -23 when the start year, or a stop
    ''' year below the model's maximum stop date, is outside 1900-2099. ErrorDescription holds the reason.
    ''' </summary>
    Public Function SetupForm(Model As FormModels.CalRepeatPattern) As Integer
        ' Starts at 0, so any path that sets no error code returns success.
        Dim iRtn As Integer
        Dim dStartDate As Date
        Dim dStopDate As Date

        Try
            ' Initialize
            IsSaved = False
            ErrorDescription = ""
            Me.Icon = My.Resources.ico101

            ' Check parameters
            If Model Is Nothing Then
                iRtn = -22
                ErrorDescription = "No repeat appointment item is given."
            Else
                mModel = Model

                ' These local dates only drive the calendar display. The model's own StopDate is
                ' not changed here.
                dStartDate = mModel.StartDate
                dStopDate = mModel.StopDate

                If dStartDate.Year < 1900 OrElse dStartDate.Year > 2099 Then
                    iRtn = -23
                    ErrorDescription = "The Start Date for the repeat event is invalid: " & dStartDate.ToString("MMM d, yyyy")
                ElseIf dStopDate >= mModel.StopDateMax Then
                    ' A stop date at the model's maximum means no end date or an end by count, so
                    ' the calendar shows the start date instead.
                    dStopDate = dStartDate
                ElseIf dStopDate.Year < 1900 OrElse dStopDate.Year > 2099 Then
                    iRtn = -23
                    ErrorDescription = "The Stop Date for the repeat event is invalid: " & dStopDate.ToString("MMM d, yyyy")
                ElseIf dStopDate < dStartDate Then
                    dStopDate = dStartDate
                End If
            End If

            If iRtn = 0 Then
                ' Format the form
                Cal.MinDate = New Date(1900, 1, 1)
                Cal.MaxDate = New Date(2099, 12, 31)
                Cal.FocusDate = Now.Date
                Cal.MinDate = dStartDate
                Cal.FocusDate = dStopDate
                Cal.StartOnMonday = mModel.Setting_StartOnMonday

                ' Replace variables with descriptors
                optYearAbsolute.Text = optYearAbsolute.Text.Replace("ddd", dStartDate.Day.ToString)
                optYearAbsolute.Text = optYearAbsolute.Text.Replace("mmm", dStartDate.ToString("MMMM"))
                lblYearRel.Text = lblYearRel.Text.Replace("mmm", dStartDate.ToString("MMMM"))
                optMonthAbsolute.Text = optMonthAbsolute.Text.Replace("ddd", dStartDate.Day.ToString)
                fraEndDate.Text = fraEndDate.Text.Replace("ddd", dStartDate.ToString("ddd MMM d, yyyy"))

                ' Setup the comboboxes
                SetupRelWkInMonth(cboMonthRelWkInMonth, dStartDate)
                SetupRelDayOfWeek(cboMonthRelDayOfWeek, dStartDate)
                SetupRelWkInMonth(cboYearRelWkInMonth, dStartDate)
                SetupRelDayOfWeek(cboYearRelDayOfWeek, dStartDate)

                ' Setup the checkboxes by day with defaults
                SetupCheckboxDayDefault(dStartDate)

                ' Initialize
                optMonthAbsolute.Checked = True
                optYearAbsolute.Checked = True

                ' Some controls are only visible if enabled in the setting
                chkReminderDate.Visible = mModel.Setting_EnableReminderOption

                ' Initialize Form
                CopyModelToForm()
            End If

        Catch ex As Exception
            iRtn = -1
            ErrorDescription = "Unable to setup form RepeatAppt. " & ex.ToString
        End Try

        Return iRtn
    End Function
    ''' <summary>
    ''' Fills the week-of-month choices and preselects the week that the given date falls in.
    ''' </summary>
    Private Sub SetupRelWkInMonth(ByRef cbo As ComboBox, dDefault As Date)
        Dim iWeek As Integer

        With cbo
            .Items.Clear()
            .Items.Add(New AccListBoxItem("1st", DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum.First))
            .Items.Add(New AccListBoxItem("2nd", DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum.Second))
            .Items.Add(New AccListBoxItem("3rd", DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum.Third))
            .Items.Add(New AccListBoxItem("4th", DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum.Fourth))
            .Items.Add(New AccListBoxItem("last", DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum.Last))

            ' For day 15, (15 - 1) \ 7 = 2 selects "3rd". Days 29 to 31 give 4, which selects
            ' "last". The clamp keeps the index within the five items.
            iWeek = (dDefault.Day - 1) \ 7
            If iWeek < 0 Then
                iWeek = 0
            ElseIf iWeek > 4 Then
                iWeek = 4
            End If
            .SelectedIndex = iWeek
        End With
    End Sub
    Private Sub SetupRelDayOfWeek(ByRef cbo As ComboBox, dDefault As Date)
        With cbo
            .Items.Clear()
            .Items.Add(New AccListBoxItem("day", DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Day))
            .Items.Add(New AccListBoxItem("weekday", DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Weekday))
            .Items.Add(New AccListBoxItem("weekend day", DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.WeekendDay))
            .Items.Add(New AccListBoxItem("Sunday", DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Sunday))
            .Items.Add(New AccListBoxItem("Monday", DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Monday))
            .Items.Add(New AccListBoxItem("Tueday", DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Tuesday))
            .Items.Add(New AccListBoxItem("Wednesday", DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Wednesday))
            .Items.Add(New AccListBoxItem("Thurday", DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Thursday))
            .Items.Add(New AccListBoxItem("Friday", DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Friday))
            .Items.Add(New AccListBoxItem("Saturday", DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Saturday))

            ' Weekday returns 1 for Sunday through 7 for Saturday. Adding 2 skips the three group
            ' entries at indexes 0 to 2, so Sunday maps to index 3 and Saturday to index 9.
            .SelectedIndex = Weekday(dDefault, FirstDayOfWeek.Sunday) + 2
        End With
    End Sub
    ''' <summary>
    ''' Checks and locks the box for the start date's weekday, so a weekly pattern cannot drop the
    ''' day the series begins on. The other boxes are left as they are.
    ''' </summary>
    Private Sub SetupCheckboxDayDefault(startdate As Date)
        ' The Microsoft weekday function returns: 1 = Sun, 2 = Mon...7 = Sat
        Select Case Weekday(startdate, FirstDayOfWeek.Sunday)
            Case 1
                chkDaySun.Checked = True
                chkDaySun.Enabled = False

            Case 2
                chkDayMon.Checked = True
                chkDayMon.Enabled = False

            Case 3
                chkDayTue.Checked = True
                chkDayTue.Enabled = False

            Case 4
                chkDayWed.Checked = True
                chkDayWed.Enabled = False

            Case 5
                chkDayThu.Checked = True
                chkDayThu.Enabled = False

            Case 6
                chkDayFri.Checked = True
                chkDayFri.Enabled = False

            Case 7
                chkDaySat.Checked = True
                chkDaySat.Enabled = False

        End Select
    End Sub
    Private Sub CopyModelToForm()
        With mModel
            ' Enable/disable form items
            If .Setting_UpdateEndDateOnly Then
                ' Disable frequency options
                optFrequencyDay.Enabled = False
                optFrequencyWeek.Enabled = False
                optFrequencyMonth.Enabled = False
                optFrequencyYear.Enabled = False
            End If


            If .IsFrequency_Weekly Then
                ' Frequency
                optFrequencyWeek.Enabled = True
                optFrequencyWeek.Checked = True
                spinIntervalWeek.Value = .Interval
                ' Days of the week
                chkDaySun.Checked = .OnSunday
                chkDayMon.Checked = .OnMonday
                chkDayTue.Checked = .OnTuesday
                chkDayWed.Checked = .OnWednesday
                chkDayThu.Checked = .OnThursday
                chkDayFri.Checked = .OnFriday
                chkDaySat.Checked = .OnSaturday
                ' Runs again after the model's day flags are copied, so the start day stays
                ' checked and locked even if those flags left it off.
                SetupCheckboxDayDefault(.StartDate)
                If .Setting_UpdateEndDateOnly Then
                    spinIntervalWeek.Enabled = False
                    chkDaySun.Enabled = False
                    chkDayMon.Enabled = False
                    chkDayTue.Enabled = False
                    chkDayWed.Enabled = False
                    chkDayThu.Enabled = False
                    chkDayFri.Enabled = False
                    chkDaySat.Enabled = False
                End If

            ElseIf .IsFrequency_Monthly Then
                optFrequencyMonth.Enabled = True
                optFrequencyMonth.Checked = True
                spinIntervalMonth.Value = .Interval
                ' When the model is not relative, the absolute option set in SetupForm stays
                ' checked and the combos keep their start-date defaults.
                If .IsRelative Then
                    optMonthRelative.Checked = True
                    SetComboIndex(cboMonthRelWkInMonth, .RelWkInMonth)
                    SetComboIndex(cboMonthRelDayOfWeek, .RelDayOfWeek)
                End If
                If .Setting_UpdateEndDateOnly Then
                    optMonthAbsolute.Enabled = False
                    optMonthRelative.Enabled = False
                    spinIntervalMonth.Enabled = False
                    cboMonthRelWkInMonth.Enabled = False
                    cboMonthRelDayOfWeek.Enabled = False
                End If

            ElseIf .IsFrequency_Yearly Then
                optFrequencyYear.Enabled = True
                optFrequencyYear.Checked = True
                ' Yearly has no interval control, and CopyFormToModel always writes an interval of
                ' 1.
                If .IsRelative Then
                    optYearRelative.Checked = True
                    SetComboIndex(cboYearRelWkInMonth, .RelWkInMonth)
                    SetComboIndex(cboYearRelDayOfWeek, .RelDayOfWeek)
                End If
                If .Setting_UpdateEndDateOnly Then
                    optYearAbsolute.Enabled = False
                    optYearRelative.Enabled = False
                    cboYearRelWkInMonth.Enabled = False
                    cboYearRelDayOfWeek.Enabled = False
                End If

            Else
                ' Must be daily
                optFrequencyDay.Enabled = True
                optFrequencyDay.Checked = True
                spinIntervalDay.Value = .Interval
                If .Setting_UpdateEndDateOnly Then
                    spinIntervalDay.Enabled = False
                End If
            End If
            ' Called directly because CheckedChanged fires only on a change. If the chosen option
            ' was already checked, no event would show its frame.
            SetFrequenceyVisibility()

            ' Ending date and occurrences
            spinOccurCount.Maximum = .RepeatCountMax
            ' A positive OccurCount takes priority over the stop date. This decodes the same pairs
            ' that CopyFormToModel writes, where a count is stored together with StopDateMax.
            If .OccurCount > 0 Then
                spinOccurCount.Value = .OccurCount
                optEndCount.Checked = True
            ' A stop date before the model's maximum and in 2099 or earlier means the series ends
            ' by date. Otherwise it is shown as having no end date.
            ElseIf .StopDate < .StopDateMax AndAlso .StopDate.Year <= 2099 Then
                Cal.FocusDate = If(.StopDate < .StartDate, .StartDate, .StopDate).Date
                optEndByDate.Checked = True
            Else
                optEndNone.Checked = True
            End If

        End With
    End Sub
    ''' <summary>
    ''' Selects the first item whose ItemData equals the value, for example the item built from
    ''' RelWkInMonth_Enum.Third. If nothing matches, the current selection is kept.
    ''' </summary>
    Private Sub SetComboIndex(cbo As ComboBox, iValue As Integer)
        With cbo
            For i = 0 To .Items.Count - 1
                If CType(.Items(i), AccListBoxItem).ItemData = iValue Then
                    .SelectedIndex = i
                    Exit For
                End If
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Writes the control state into mModel. Only the chosen frequency's fields are assigned here.
    ''' </summary>
    Private Sub CopyFormToModel()
        With mModel
            If optFrequencyWeek.Checked Then
                .SetFrequency_Weekly()
                .Interval = CInt(spinIntervalWeek.Value)
                .OnSunday = chkDaySun.Checked
                .OnMonday = chkDayMon.Checked
                .OnTuesday = chkDayTue.Checked
                .OnWednesday = chkDayWed.Checked
                .OnThursday = chkDayThu.Checked
                .OnFriday = chkDayFri.Checked
                .OnSaturday = chkDaySat.Checked

            ElseIf optFrequencyMonth.Checked Then
                .SetFrequency_Monthly()
                .Interval = CInt(spinIntervalMonth.Value)
                .IsRelative = optMonthRelative.Checked
                If .IsRelative Then
                    ' SelectedItem is set here because the setup routines always give these combos
                    ' a SelectedIndex.
                    .RelWkInMonth = CType(CType(cboMonthRelWkInMonth.SelectedItem, AccListBoxItem).ItemData, DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum)
                    .RelDayOfWeek = CType(CType(cboMonthRelDayOfWeek.SelectedItem, AccListBoxItem).ItemData, DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum)
                End If

            ElseIf optFrequencyYear.Checked Then
                .SetFrequency_Yearly()
                .Interval = 1
                .IsRelative = optYearRelative.Checked
                If .IsRelative Then
                    .RelWkInMonth = CType(CType(cboYearRelWkInMonth.SelectedItem, AccListBoxItem).ItemData, DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum)
                    .RelDayOfWeek = CType(CType(cboYearRelDayOfWeek.SelectedItem, AccListBoxItem).ItemData, DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum)
                End If

            Else
                ' Must be daily
                .SetFrequency_Daily()
                .Interval = CInt(spinIntervalDay.Value)
            End If

            ' End Date and Repeat count
            If optEndNone.Checked Then
                .OccurCount = 0
                .StopDate = .StopDateMax
            ElseIf optEndCount.Checked Then
                .OccurCount = CInt(spinOccurCount.Value)
                .StopDate = .StopDateMax
            Else
                .OccurCount = 0
                ' The end date is the calendar's FocusDate. SetupForm and CopyModelToForm start it
                ' at the stop date, or at the start date when the stop date is earlier.
                .StopDate = Cal.FocusDate
            End If

            ' Create Reminders when making repeated appointments
            ' This value is only used for making repeat all day events
            .OptionReminder = chkReminderDate.Checked
        End With
    End Sub
    ''' <summary>
    ''' Any click on the calendar switches to ending by date, since the focused date then becomes
    ''' StopDate.
    ''' </summary>
    Private Sub Cal_Click(Sender As Object, e As EventArgs) Handles Cal.Click
        ' Assume user wants to end by date when clicks on the calendar
        optEndByDate.Checked = True
    End Sub
    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        IsSaved = False
        ' Hides instead of closing, so the caller still holds the instance and reads IsSaved as
        ' False.
        Me.Hide()
    End Sub
    Private Sub optFrequency_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optFrequencyYear.CheckedChanged, optFrequencyWeek.CheckedChanged, optFrequencyMonth.CheckedChanged, optFrequencyDay.CheckedChanged
        SetFrequenceyVisibility()
    End Sub
    ''' <summary>
    ''' Shows only the detail frame of the checked frequency. Both CopyModelToForm and the option
    ''' handler call it.
    ''' </summary>
    Private Sub SetFrequenceyVisibility()
        fraRepeatDay.Visible = optFrequencyDay.Checked
        fraRepeatWeek.Visible = optFrequencyWeek.Checked
        fraRepeatMonth.Visible = optFrequencyMonth.Checked
        fraRepeatYear.Visible = optFrequencyYear.Checked
    End Sub
    ''' <summary>
    ''' CopyFormToModel runs before validation, so mModel holds the form's values even when the
    ''' calculation fails or the user declines. Only IsSaved tells the caller whether to use them.
    ''' </summary>
    Private Sub cmdOK_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdOK.Click
        Dim sAlert As String
        Dim sTitle As String
        Dim sMsg As String

        Try
            ' Initialize
            sAlert = ""
            IsSaved = False

            ' Copy form to model
            CopyFormToModel()

            ' Validate the selections by calculating the repeate dates
            Dim calc As New FormModels.CalRepeatPatternCalculator

            ' A nonzero result means the dates could not be calculated. The alert is shown below
            ' and the form stays open.
            If calc.CalculateDates(mModel) <> 0 Then
                sAlert = "Unable to calculate the repeat event dates." & Environment.NewLine & calc.ErrorDescription

            Else
                ' Interpret calculated values
                sTitle = "Repeat Event"
                ' Overflow is tested before the count, so too many dates always gets the overflow
                ' question.
                If calc.RepeatOverflow Then
                    ' The maximum number of records weere made
                    sMsg = Environment.NewLine & "Your selections result in more than " & calc.RepeatCountMax.ToString & " instances of the item." & Environment.NewLine & Environment.NewLine & "Continue anyway?"
                    IsSaved = ShowMsgBoxYesNoSmall(Me, sMsg, sTitle, False, False, False, False)

                ElseIf calc.RepeatCount = 1 Then
                    ' Only one event is to be made
                    sMsg = Environment.NewLine & "Your selections result in only one instance of the item. It does not repeat." & Environment.NewLine & Environment.NewLine & "Continue anyway?"
                    IsSaved = ShowMsgBoxYesNoSmall(Me, sMsg, sTitle, True, False, False, False)

                ElseIf calc.RepeatCount < 1 Then
                    ' No events would be made
                    sMsg = Environment.NewLine & "Your selections result in no instances being made. Change your selections or select 'Cancel.'"
                    ' With no dates, only a message is shown. IsSaved stays False and the form
                    ' remains open for changes.
                    ShowMsgBoxSmall(Me, sMsg, sTitle, False, False)

                Else
                    sMsg = Environment.NewLine & "Are you sure you want to make " & calc.RepeatCount.ToString & " instances of the item?"
                    IsSaved = ShowMsgBoxYesNoSmall(Me, sMsg, sTitle, False, False, False, False)
                End If

                ' When confirmed, StopDate is reset to the last calculated date at index
                ' RepeatCount - 1, so five dates use index 4. A series that ends by count or has
                ' no end thus also gets a real stop date.
                If IsSaved Then
                    ' Reset the stop date based on the number of events
                    mModel.StopDate = calc.RepeatDates(calc.RepeatCount - 1)
                End If
            End If
            calc = Nothing

        Catch ex As Exception
            IsSaved = False
            sAlert = ex.ToString
        End Try

        ' If the user declines a confirmation, the form stays open with no alert. An exception
        ' arrives here with IsSaved False and its text shown.
        If IsSaved Then
            Me.Hide()
        ElseIf sAlert.Length > 0 Then
            oaMsgBox(Me, sAlert)
        End If
    End Sub

End Class
End Namespace
