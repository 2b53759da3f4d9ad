' Edits one calendar appointment held in a model object passed to SetupForm, which resets the
' model's result flags and fills the controls and private copies of its category, contact and
' reminder lists. While the dialog is open, the date pickers and the hour and minute combos are
' kept in step through a shared guard flag and the last accepted start and end, so moving the
' start carries the end and the reminder alarms with it. Sub-dialogs edit the private lists, and
' the summary tabs are rebuilt after each edit. SaveForm writes back only the fields and lists
' that differ from the model. OK, repeat, reassign, delete and cancel each leave a set of result
' flags on the model and hide the form so the caller can read them.
Namespace QUAVABEX
    Public Class CalEditApptForm
        ''' <summary>
        ''' False while SetupFormModel fills the controls and True once it has finished.
        ''' </summary>
        Dim mbIsModelSetup As Boolean
        ''' <summary>
        ''' Guard for the date and time change handlers. While it is False, DoStartChanged and
        ''' DoEndChanged do nothing, so control values set by code do not feed back into each other.
        ''' SetupApptDate, DoStartChanged and DoEndChanged clear it while they work and set it again
        ''' when they finish.
        ''' </summary>
        Dim mbIsApptDateSetup As Boolean
        ''' <summary>
        ''' Last accepted start and end. DoStartChanged and the start ±30 buttons use the gap
        ''' between these two to keep the appointment's length when the start moves.
        ''' </summary>
        Dim mStartDate As Date
        Dim mEndDate As Date

        ''' <summary>
        ''' Filled by SetupForm when it returns a non-zero code, so the caller can show why setup
        ''' failed.
        ''' </summary>
        Public ErrorDescription As String
        Dim mModel As FormModels.CalEditAppt
        ''' <summary>
        ''' Categories that can be chosen at all. When this is Nothing or empty, the categories tab
        ''' is removed and the category editor is not opened.
        ''' </summary>
        Dim mActiveCatList As List(Of FormModels.CalCatItem)
        ''' <summary>
        ''' Length in minutes used to place the hidden end time for all-day appointments. SetupForm
        ''' keeps it within 0 to 300.
        ''' </summary>
        Dim miDefaultDuration As Integer

        ''' <summary>
        ''' Working copies of the model's lists. Sub-dialogs edit these, and SaveForm compares them
        ''' with the model's lists to decide what changed.
        ''' </summary>
        Dim mCatList As List(Of FormModels.CalCatItem)
        Dim mContactList As List(Of FormModels.CalContactItem)
        Dim mReminderList As List(Of FormModels.CalReminderItem)

        ''' <summary>
        ''' Copies every model value into the controls and builds the private lists, then fills the
        ''' three list tabs from those lists. It must run after mModel, mActiveCatList and
        ''' miDefaultDuration are set, because SetupApptDate and LoadCats read them.
        ''' </summary>
        Private Sub SetupFormModel()
            mbIsModelSetup = False

            With mModel
                txtSubject.Text = .Subject
                txtLocation.Text = .Location
                txtComment.Text = .Comment
                ' 540 is passed as minutes after midnight, so the hidden time combos of an all-day
                ' item start at 9:00. The end time is that start plus the default duration.
                SetupApptDate(.IsAllDay, .StartDate, .EndDate, 540, miDefaultDuration, .Setting_Show24HourClock)
                SetupStatus()

                SetupRepeat()

                chkIsPrivate.Checked = .IsPrivate
                ' The checkbox always shows the model's value, but the model decides whether the
                ' user may change it.
                chkIsPrivate.Enabled = .CanSetIsPrivate()

                Dim s As String
                ' CreatedByDate is formatted with a day, abbreviated month name, four-digit year
                ' and a 12-hour time with an am/pm marker.
                s = "Assigned To: " & .AssignedToName & Environment.NewLine & _
                    "Assigned By: " & .AssignedByName & Environment.NewLine & _
                    "Created By: " & .CreatedByName & " on " & .CreatedByDate.ToString("dd-MMM-yyyy h:mmtt")
                txtAssign.Text = s

                ' Reassigning needs both the feature switch and permission for this appointment.
                cmdAssign.Visible = .EnableReassignOption AndAlso .CanReassign

                'Make a copy of the lists
                mCatList = New List(Of FormModels.CalCatItem)
                ' A missing list in the model gives an empty working list, not Nothing, so the
                ' loaders and the change checks can loop over it without a null test.
                If .CatList IsNot Nothing Then
                    For Each Item In .CatList
                        ' Each item goes through its Copy into a fresh instance. The working list
                        ' is a separate List object from the model's list either way, so adding or
                        ' removing entries here leaves the model's list alone until SaveForm
                        ' assigns the working list back.
                        mCatList.Add(Item.Copy(New FormModels.CalCatItem))
                    Next
                End If

                mContactList = New List(Of FormModels.CalContactItem)
                If .ContactList IsNot Nothing Then
                    For Each Item In .ContactList
                        mContactList.Add(Item.Copy(New FormModels.CalContactItem))
                    Next
                End If

                mReminderList = New List(Of FormModels.CalReminderItem)
                If .ReminderList IsNot Nothing Then
                    For Each Item In .ReminderList
                        mReminderList.Add(Item.Copy(New FormModels.CalReminderItem))
                    Next
                End If

            End With

            ' The loaders run after all three lists exist. Each one may remove its own tab when
            ' the model turns that feature off.
            LoadCats()
            LoadContacts()
            LoadReminders()

            mbIsModelSetup = True
        End Sub

        ''' <summary>
        ''' Picks one of three layouts for the repeat tab. When repeating is disabled the tab is
        ''' removed. A repeating item shows its description, with a prefix when it is a changed
        ''' single occurrence, and offers the edit button. A non-repeating item offers the button
        ''' that converts it.
        ''' </summary>
        Private Sub SetupRepeat()
            Dim oModel As FormModels.CalEditAppt

            oModel = mModel

            If oModel.IsRepeatEventDisabled Then
                TabControl1.TabPages.Remove(TabRepeat)
            ElseIf oModel.IsRepeating Then
                ' The edit button still depends on EnableRepeatOption, so a repeating item can be
                ' shown read-only.
                btnRepeatEdit.Visible = oModel.EnableRepeatOption
                btnRepeat.Visible = False

                TabRepeat.Text = "Repeat (yes)"

                btnRepeat.Visible = False

                If oModel.IsRepeatException Then
                    txtRepeat.Text = "This a modified appointment of the repeating event:" & _
                                     Environment.NewLine & Environment.NewLine & _
                                     oModel.RepeatDescription
                Else
                    txtRepeat.Text = oModel.RepeatDescription
                End If
            Else
                btnRepeat.Visible = oModel.EnableRepeatOption
                btnRepeatEdit.Visible = False

                txtRepeat.Text = "This appointment does not repeat."
            End If
        End Sub

        ''' <summary>
        ''' Rebuilds the status list so that each item carries its CalStatus value in ItemData, then
        ''' selects the entry whose value equals the model's Status. A status not in the list leaves
        ''' index 0 selected, which is the blank no-status entry.
        ''' </summary>
        Private Sub SetupStatus()
            Const mcsStatusNoStatus As String = ""
            Const mcsStatusDone As String = "Done"
            Const mcsStatusRescheduled As String = "Rescheduled"
            Const mcsStatusCanceled As String = "Canceled"
            Const mcsStatusConfirmed As String = "Confirmed"
            Const mcsStatusUnconfirmed As String = "Unconfirmed"
            Const mcsStatusNoShow As String = "No Show"

            With cboStatus
                Dim iIndex As Integer
                Dim s As String

                .Items.Clear()

                ' The order of these Add calls fixes each entry's index. Selection is made by
                ' matching ItemData, not by position, so the order only changes what the user
                ' sees.
                s = mcsStatusNoStatus : .Items.Add(New AccListBoxItem(s, CalStatus.NoStatus))
                s = mcsStatusDone : .Items.Add(New AccListBoxItem(s, CalStatus.Done))
                s = mcsStatusRescheduled : .Items.Add(New AccListBoxItem(s, CalStatus.Rescheduled))
                s = mcsStatusCanceled : .Items.Add(New AccListBoxItem(s, CalStatus.Cancelled))
                s = mcsStatusConfirmed : .Items.Add(New AccListBoxItem(s, CalStatus.Confirmed))
                s = mcsStatusUnconfirmed : .Items.Add(New AccListBoxItem(s, CalStatus.Unconfirmed))
                s = mcsStatusNoShow : .Items.Add(New AccListBoxItem(s, CalStatus.NoShow))

                .SelectedIndex = 0
                For iIndex = 0 To cboStatus.Items.Count - 1
                    Dim oItem As AccListBoxItem
                    oItem = cboStatus.Items.Item(iIndex)
                    If mModel.Status = oItem.ItemData Then
                        cboStatus.SelectedIndex = iIndex
                        Exit For
                    End If
                Next iIndex
            End With
        End Sub

        ''' <summary>
        ''' Lists every working reminder, one per line, using each item's ToString, and sets the tab
        ''' caption with singular or plural wording. For example, three reminders give the caption
        ''' "3 Reminders". It also runs again after the reminder dialog or AdjustReminders changes
        ''' the list.
        ''' </summary>
        Private Sub LoadReminders()
            Dim sList As String
            Dim iCount As Integer

            'If reminders are not enabled, then this tab should not be visible
            If mModel.IsReminderDisabled Then
                TabControl1.TabPages.Remove(TabReminders)
                Exit Sub
            End If

            sList = ""
            ' The first item is stored without a leading line break, so the text never starts with
            ' an empty line.
            For Each Item In mReminderList
                If sList.Length = 0 Then
                    sList = Item.ToString
                Else
                    sList &= Environment.NewLine & Item.ToString
                End If
                iCount += 1
            Next

            If iCount = 0 Then
                txtReminders.Text = "This appointment has no reminders."
                TabReminders.Text = "0 Reminders"
            Else
                txtReminders.Text = "The appointment has the following reminders:" & _
                                    Environment.NewLine & Environment.NewLine & _
                                    sList
                If iCount = 1 Then
                    TabReminders.Text = "1 Reminder"
                Else
                    TabReminders.Text = iCount.ToString & " Reminders"
                End If
            End If

        End Sub

        ''' <summary>
        ''' Works like LoadReminders for linked contacts and runs again after the contact dialog
        ''' reports a change.
        ''' </summary>
        Private Sub LoadContacts()
            Dim iCount%
            Dim sList As String = ""

            'If contact linking is not enabled, then this tab should not be visible
            If mModel.IsContactLinkDisabled Then
                TabControl1.TabPages.Remove(TabContacts)
                Exit Sub
            End If

            sList = ""
            For Each Item In mContactList
                If sList.Length = 0 Then
                    sList = Item.ToString
                Else
                    sList &= Environment.NewLine & Item.ToString
                End If
                iCount += 1
            Next

            If iCount = 0 Then
                txtContacts.Text = "The appointment is not linked to any contacts."
                TabContacts.Text = "0 Contacts"
            Else
                txtContacts.Text = "The appointment is linked to the following contacts:" & _
                                    Environment.NewLine & Environment.NewLine & _
                                    sList

                If iCount = 1 Then
                    TabContacts.Text = "1 Contact"
                Else
                    TabContacts.Text = iCount.ToString & " Contacts"
                End If
            End If
        End Sub

        ''' <summary>
        ''' Fills the categories tab, but counts only working categories not marked inactive, so the
        ''' caption and text can show fewer entries than mCatList holds. With two active categories
        ''' and one inactive one, the caption reads "2 Categories".
        ''' </summary>
        Private Sub LoadCats()
            Dim sList As String
            Dim iCount%

            'If Cat linking is not enabled, then this tab should not be visible
            If mModel.IsCatLinkDisabled Then
                TabControl1.TabPages.Remove(TabCats)
                Exit Sub
            End If

            ' if there are no active cats, do not show the tab.
            If mActiveCatList?.Count > 0 Then
                sList = ""

                ' Only show the cats that are active and are linked to this appt
                For Each Item In mCatList
                    If Not Item.IsInactive Then
                        If sList.Length = 0 Then
                            sList = Item.ToString
                        Else
                            sList &= Environment.NewLine & Item.ToString
                        End If
                        iCount += 1
                    End If
                Next

                If iCount = 0 Then
                    txtCats.Text = "The appointment is not on any categories."
                    TabCats.Text = "0 Categories"
                Else
                    txtCats.Text = "The appointment is in the following categories:" & _
                                    Environment.NewLine & Environment.NewLine & _
                                    sList

                    If iCount = 1 Then
                        TabCats.Text = "1 Category"
                    Else
                        TabCats.Text = iCount.ToString & " Categories"
                    End If
                End If
            Else
                ' The Contains check lets this run more than once without removing a page that is
                ' already gone.
                If TabControl1.TabPages.Contains(TabCats) Then
                    TabControl1.TabPages.Remove(TabCats)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Loads the date pickers, the time combos and the all-day controls with the guard flag
        ''' cleared, then reads the resulting start and end back from the controls into mStartDate
        ''' and mEndDate. Reading them back means the stored range matches what the user sees,
        ''' including the time dropped for all-day items.
        ''' </summary>
        Private Sub SetupApptDate(bIsAllDay As Boolean, dStart As Date, dEnd As Date, _
                                  iDefaultStartTime As Integer, _
                                  iDefaultDuration As Integer, _
                                  bShow24HourClock As Boolean)

            mbIsApptDateSetup = False

            'Set default values if there are no date values yet
            With dStart
                ' A start or end outside 1900 to 2099, such as an unset Date in year 1, is replaced
                ' with now. The end is then reset too.
                If .Year < 1900 _
                OrElse .Year > 2099 _
                OrElse dEnd.Year < 1900 _
                OrElse dEnd.Year > 2099 Then

                    dStart = DateTime.Now
                    dEnd = dStart 'default end date to the start date
                ElseIf dEnd < dStart Then
                    dEnd = dStart
                End If
            End With

            'Remove the time part for all day appointments
            If bIsAllDay Then
                dStart = dStart.Date
                dEnd = dEnd.Date
            End If

            ' Note: the date range must be set BEFORE the values are set
            ' otherwise, if you change the value to a date OUTSIDE the pre-set
            ' allowed range, then it will display an error - even though you
            ' may not want to allow them to change to that date range.
            dtpStartDate.MaxDate = New Date(2099, 12, 31)
            dtpEndDate.MaxDate = New Date(2099, 12, 31)
            dtpStartDate.MinDate = New Date(1900, 1, 1)
            dtpEndDate.MinDate = New Date(1900, 1, 1)

            ' The pickers only ever hold the date part. The time lives in the hour and minute
            ' combos, and myGetStartDateTime and myGetEndDateTime put the two back together.
            dtpStartDate.Value = dStart.Date
            dtpEndDate.Value = dEnd.Date

            ' For all-day items the time combos are hidden, but they are still loaded with default
            ' times so that unchecking all-day shows useful values. With a 30-minute default the
            ' combos show 9:00 to 9:30.
            If bIsAllDay Then
                'Override the start and end dates
                dStart = dStart.Date.AddMinutes(iDefaultStartTime)
                dEnd = dStart.AddMinutes(iDefaultDuration)
            End If

            ' Both hour layouts put hour h at index h, which SetEndDate and SetStartDate rely on
            ' when they select by dEnd.Hour or dStart.Hour.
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

            ' These are read after the all-day checkbox is set, so for all-day items the stored
            ' values are midnight of each picker date.
            mStartDate = myGetStartDateTime()
            mEndDate = myGetEndDateTime()

            mbIsApptDateSetup = True

        End Sub

        Public Function IsAllDay() As Boolean
            IsAllDay = chkIsAllDay.Checked
        End Function

        ''' <summary>
        ''' Public accessors used by SaveForm and the reminder code. The end is never returned
        ''' earlier than the start.
        ''' </summary>
        Public Function GetStartDateTime() As Date
            GetStartDateTime = myGetStartDateTime()
        End Function

        Public Function GetEndDateTime() As Date
            Dim dEnd As Date
            Dim dStart As Date

            dEnd = myGetEndDateTime()
            dStart = myGetStartDateTime()
            If dEnd < dStart Then
                GetEndDateTime = dStart
            Else
                GetEndDateTime = dEnd
            End If

        End Function

        ''' <summary>
        ''' Builds the start from the picker's date plus the hour and minute held in the selected
        ''' combo items. For example, the 2 pm item (14) with :30 gives 14:30 on the picker date.
        ''' For all-day items the combos are ignored and the result is midnight.
        ''' </summary>
        Private Function myGetStartDateTime() As Date
            Dim dDate As Date
            If chkIsAllDay.Checked Then
                dDate = dtpStartDate.Value
                myGetStartDateTime = dDate.Date
            Else
                dDate = dtpStartDate.Value
                dDate = dDate.Date
                dDate = dDate.AddHours(GetComboValue(cboStartHour))
                myGetStartDateTime = dDate.AddMinutes(GetComboValue(cboStartMinute))
            End If
        End Function

        Private Function myGetEndDateTime() As Date
            Dim dDate As Date
            If chkIsAllDay.Checked Then
                dDate = dtpEndDate.Value
                myGetEndDateTime = dDate.Date
            Else
                dDate = dtpEndDate.Value
                dDate = dDate.Date
                dDate = dDate.AddHours(GetComboValue(cboEndHour))
                myGetEndDateTime = dDate.AddMinutes(GetComboValue(cboEndMinute))
            End If
        End Function

        ''' <summary>
        ''' Fills the minute combo with :00, :15, :30 and :45 first, then every minute from :01 to
        ''' :59. This makes minute m sit at index m + 3, and the quarter-hour minutes appear twice.
        ''' A default of 15 selects index 1, because the loop only sets the index while it is still
        ''' -1. A default of 7 selects index 10. SetEndDate and SetStartDate use the same mapping.
        ''' </summary>
        Private Sub LoadComboMinutes(cbo As ComboBox, iDefault%)
            Dim iSelected As Integer = -1

            With cbo
                'Fill HH:MM min times ------------------------------
                .Items.Clear()
                .Items.Add(New AccListBoxItem(":00", 0))
                .Items.Add(New AccListBoxItem(":15", 15))
                .Items.Add(New AccListBoxItem(":30", 30))
                .Items.Add(New AccListBoxItem(":45", 45))

                If iDefault = 0 Then
                    iSelected = 0
                ElseIf iDefault = 15 Then
                    iSelected = 1
                ElseIf iDefault = 30 Then
                    iSelected = 2
                ElseIf iDefault = 45 Then
                    iSelected = 3
                End If
                Dim m As Integer
                For m = 1 To 59
                    .Items.Add(New AccListBoxItem(":" & m.ToString("00"), m))
                    If iDefault = m AndAlso iSelected = -1 Then
                        iSelected = m + 3
                    End If
                Next m

                ' A default that matches no entry falls back to :00.
                If iSelected < 0 Then
                    iSelected = 0
                End If
                .SelectedIndex = iSelected
            End With
        End Sub

        ''' <summary>
        ''' Fills hours 0 to 23 either as two-digit values or as 12 am, 1 am … 11 am, 12 pm, 1 pm …
        ''' 11 pm. Each item's ItemData is always the 24-hour value and its index equals that value.
        ''' A default outside 0 to 23 falls back to index 9, the 9 am or 09 entry.
        ''' </summary>
        Private Sub LoadComboHours(cbo As ComboBox, bShow24HourClock As Boolean, iDefault As Integer)
            Dim iSelected As Integer = -1

            With cbo
                'Fill the HH (hours) ----------------------------
                .Items.Clear()

                If bShow24HourClock Then
                    'Fill the military times
                    .Items.Clear()

                    Dim h As Integer
                    For h = 0 To 23
                        If iDefault = h Then
                            iSelected = h
                        End If
                        If h < 10 Then
                            .Items.Add(New AccListBoxItem("0" & h.ToString, h))
                        Else
                            .Items.Add(New AccListBoxItem(h.ToString, h))
                        End If
                    Next
                Else
                    'Fill the regular times
                    .Items.Add(New AccListBoxItem("12 am", 0))
                    If iDefault = 0 Then
                        iSelected = 0
                    End If
                    Dim h As Integer
                    For h = 1 To 11
                        If iDefault = h Then
                            iSelected = h
                        End If
                        .Items.Add(New AccListBoxItem(h.ToString & " am", h))
                    Next

                    .Items.Add(New AccListBoxItem("12 pm", 12))
                    If iDefault = 12 Then
                        iSelected = 12
                    End If
                    For h = 13 To 23
                        If iDefault = h Then
                            iSelected = h
                        End If
                        ' An afternoon hour shows h − 12 but keeps h as its data. For example, 15
                        ' shows as "3 pm".
                        .Items.Add(New AccListBoxItem((h - 12).ToString & " pm", h))
                    Next
                End If

                If iSelected < 0 Then
                    iSelected = 9 ' 9am
                End If
                .SelectedIndex = iSelected
            End With
        End Sub

        ''' <summary>
        ''' The button only works once the dates are set up. Assigning the chosen date to the picker
        ''' raises its ValueChanged event, which runs the normal start-change logic.
        ''' </summary>
        Private Sub btnStartDate_Click(sender As Object, e As EventArgs) Handles btnStartDate.Click
            If mbIsApptDateSetup Then
                Using frm As New CalDatePickerForm
                    frm.SetupForm(dtpStartDate.Value, "Start Date", #1/1/1799#)
                    frm.ShowDialog(Me)
                    If frm.IsSelectedValid Then
                        dtpStartDate.Value = frm.SelectedDate
                    End If
                End Using
            End If
        End Sub

        Private Sub btnEndDate_Click(sender As Object, e As EventArgs) Handles btnEndDate.Click
            If mbIsApptDateSetup Then
                Using frm As New CalDatePickerForm
                    ' The end picker dialog gets the current start date as its third argument,
                    ' where the start picker gets a fixed date.
                    frm.SetupForm(dtpEndDate.Value, "End Date", dtpStartDate.Value)
                    frm.ShowDialog(Me)
                    If frm.IsSelectedValid Then
                        dtpEndDate.Value = frm.SelectedDate
                    End If
                End Using
            End If
        End Sub

        Private Sub dtpStartDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpStartDate.ValueChanged
            DoStartChanged()
        End Sub

        Private Sub dtpEndDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpEndDate.ValueChanged
            DoEndChanged()
        End Sub

        ''' <summary>
        ''' Runs when any start control changes. It keeps the previous length by applying the gap
        ''' between mStartDate and mEndDate to the new start, in whole days for all-day items and in
        ''' minutes otherwise. For example, 10:00–11:30 moved to 14:00 gives 14:00–15:30. The guard
        ''' is cleared first, so the end-control events raised by SetEndDate do not run DoEndChanged
        ''' in between.
        ''' </summary>
        Private Sub DoStartChanged()
            If mbIsApptDateSetup Then
                mbIsApptDateSetup = False
                Dim dStart As Date
                Dim dEnd As Date

                dStart = myGetStartDateTime()
                If chkIsAllDay.Checked Then
                    dEnd = dStart.AddDays(DateDiff(DateInterval.Day, mStartDate, mEndDate))
                Else
                    dEnd = dStart.AddMinutes(DateDiff(DateInterval.Minute, mStartDate, mEndDate))
                End If

                ' An end that falls outside the pickers' allowed years, or before the start, is
                ' collapsed onto the start.
                If dEnd < dStart OrElse dEnd.Year > 2099 OrElse dEnd.Year < 1900 Then
                    dEnd = dStart
                End If

                SetEndDate(dEnd)
                ' Reminders are shifted after the end is placed and before the stored range is
                ' updated. AdjustReminders reads the new start from the controls, not from
                ' mStartDate.
                AdjustReminders()

                mStartDate = dStart
                mEndDate = dEnd
                mbIsApptDateSetup = True
            End If
        End Sub

        ''' <summary>
        ''' Moves the end controls to dEnd after clamping it to the current start and to the allowed
        ''' years. The picker is only assigned when its date really differs, which avoids an extra
        ''' ValueChanged event. In all-day mode only the date is set, and the hidden time combos
        ''' keep their values.
        ''' </summary>
        Private Sub SetEndDate(dEnd As Date)
            Dim dStart As Date = myGetStartDateTime()
            If dEnd < dStart OrElse dEnd.Year > 2099 OrElse dEnd.Year < 1900 Then
                dEnd = dStart
            End If

            If dtpEndDate.Value <> dEnd.Date Then
                dtpEndDate.Value = dEnd.Date
            End If

            If Not chkIsAllDay.Checked Then
                'Set end times
                cboEndHour.SelectedIndex = dEnd.Hour
                Select Case CInt(dEnd.Minute)
                    Case 0
                        cboEndMinute.SelectedIndex = 0
                    Case 15
                        cboEndMinute.SelectedIndex = 1
                    Case 30
                        cboEndMinute.SelectedIndex = 2
                    Case 45
                        cboEndMinute.SelectedIndex = 3
                    Case Else
                        cboEndMinute.SelectedIndex = CInt(dEnd.Minute + 3)
                End Select
            End If
        End Sub

        ''' <summary>
        ''' Mirrors SetEndDate for the start controls but does no clamping. Callers do their own
        ''' range checks before calling it.
        ''' </summary>
        Private Sub SetStartDate(dStart As Date)
            With dStart
                If dtpStartDate.Value <> dStart.Date Then
                    dtpStartDate.Value = dStart.Date
                End If

                If Not chkIsAllDay.Checked Then
                    'Set start times
                    cboStartHour.SelectedIndex = dStart.Hour
                    Select Case CInt(dStart.Minute)
                        Case 0
                            cboStartMinute.SelectedIndex = 0
                        Case 15
                            cboStartMinute.SelectedIndex = 1
                        Case 30
                            cboStartMinute.SelectedIndex = 2
                        Case 45
                            cboStartMinute.SelectedIndex = 3
                        Case Else
                            cboStartMinute.SelectedIndex = CInt(dStart.Minute + 3)
                    End Select
                End If
            End With
        End Sub

        ''' <summary>
        ''' Runs when any end control or the all-day checkbox changes. It only pulls an end that is
        ''' before the start up to the start, then records both as the new accepted range. The new
        ''' gap between them becomes the length that later start moves keep.
        ''' </summary>
        Private Sub DoEndChanged()
            If mbIsApptDateSetup Then
                mbIsApptDateSetup = False
                Dim dStart As Date
                Dim dEnd As Date

                dStart = myGetStartDateTime()
                dEnd = myGetEndDateTime()
                If dEnd < dStart Then
                    dEnd = dStart
                    SetEndDate(dEnd)
                End If

                mStartDate = dStart
                mEndDate = dEnd
                mbIsApptDateSetup = True
            End If
        End Sub

        Private Sub cboStart_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStartHour.SelectedIndexChanged, cboStartMinute.SelectedIndexChanged
            DoStartChanged()
        End Sub

        Private Sub cboEnd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEndHour.SelectedIndexChanged, cboEndMinute.SelectedIndexChanged
            DoEndChanged()
        End Sub

        ''' <summary>
        ''' Hiding the time controls changes what myGetStartDateTime and myGetEndDateTime return,
        ''' because all-day mode ignores the combos. DoEndChanged then records the range again. The
        ''' combos keep their selections, so unchecking brings back the earlier times.
        ''' </summary>
        Private Sub chkIsAllDay2_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsAllDay.CheckedChanged
            Dim bEnabled As Boolean

            bEnabled = chkIsAllDay.Checked
            cboStartHour.Visible = Not bEnabled
            cboStartMinute.Visible = Not bEnabled
            cboEndHour.Visible = Not bEnabled
            cboEndMinute.Visible = Not bEnabled
            btnStart30Add.Visible = Not bEnabled
            btnStart30Subtract.Visible = Not bEnabled
            btnEnd30Add.Visible = Not bEnabled
            btnEnd30Subtract.Visible = Not bEnabled

            DoEndChanged()
        End Sub

        ''' <summary>
        ''' Returns the ItemData of the selected entry, which for the hour and minute combos is the
        ''' hour or minute number. With no selection it returns 0, which adds nothing to the date.
        ''' </summary>
        Private Function GetComboValue(cbo As ComboBox) As Integer
            If cbo.SelectedItem IsNot Nothing Then
                GetComboValue = CType(cbo.SelectedItem, AccListBoxItem).ItemData
            Else
                GetComboValue = 0
            End If
        End Function

        ''' <summary>
        ''' Keeps each reminder at the same distance from the appointment when the start moves. The
        ''' alarm is shifted by the minutes between the reminder's stored appointment start and the
        ''' new start. For example, an alarm at 9:45 for a 10:00 start becomes 10:15 when the start
        ''' moves to 10:30. A shifted alarm earlier than the current minute is set to the current
        ''' minute. Any error inside is skipped and the method goes on.
        ''' </summary>
        Private Sub AdjustReminders()
            On Error Resume Next
            If (mReminderList IsNot Nothing) Then
                Dim bIsChanged As Boolean
                Dim dNow As Date
                Dim dStart As Date

                dNow = Date.Now
                'Round the date to exclude milliseconds and seconds
                dNow = dNow.Date.AddHours(dNow.Hour).AddMinutes(dNow.Minute)

                dStart = GetStartDateTime()

                For Each oReminder In mReminderList
                    ' The all-day and timed flags are refreshed on every reminder, even those
                    ' whose start has not moved.
                    oReminder.IsAllDay = chkIsAllDay.Checked
                    oReminder.IsAppt = Not oReminder.IsAllDay
                    If oReminder.ApptStartDate <> dStart Then
                        Dim dNewReminder As Date

                        dNewReminder = oReminder.AlarmDate.AddMinutes(DateDiff(DateInterval.Minute, oReminder.ApptStartDate, dStart))
                        'Make sure the reminder date is NOT before now
                        If dNewReminder < dNow Then
                            dNewReminder = dNow
                        End If
                        oReminder.AlarmDate = dNewReminder
                        oReminder.ApptStartDate = dStart
                        bIsChanged = True
                    End If
                Next

                ' The tab text is rebuilt only when some alarm moved, so that it shows the new
                ' times.
                If bIsChanged Then
                    LoadReminders()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Adds 30 minutes to the end of a timed appointment. SetEndDate keeps it from going before
        ''' the start, and the stored end is read back from the controls. The change events that
        ''' SetEndDate raises also run DoEndChanged, because the guard is not cleared here.
        ''' </summary>
        Private Sub btnEnd30Add_Click(sender As Object, e As EventArgs) Handles btnEnd30Add.Click
            Try
                If Not chkIsAllDay.Checked Then
                    Dim dEnd As Date
                    dEnd = myGetEndDateTime().AddMinutes(30)
                    SetEndDate(dEnd)
                    mEndDate = myGetEndDateTime()
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Same as the +30 end button but moves the end earlier. A result before the start becomes
        ''' the start, so a 30-minute appointment shrinks to zero length rather than flipping.
        ''' </summary>
        Private Sub btnEnd30Subtract_Click(sender As Object, e As EventArgs) Handles btnEnd30Subtract.Click
            Try
                If Not chkIsAllDay.Checked Then
                    Dim dEnd As Date
                    dEnd = myGetEndDateTime().AddMinutes(-30)
                    SetEndDate(dEnd)
                    mEndDate = myGetEndDateTime()
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Moves the start of a timed appointment 30 minutes later and keeps the current length, so
        ''' 10:00–11:00 becomes 10:30–11:30. The guard is not cleared, so SetStartDate's control
        ''' changes also run DoStartChanged. The explicit SetEndDate, AdjustReminders and
        ''' stored-range updates that follow use the same length.
        ''' </summary>
        Private Sub btnStart30Add_Click(sender As Object, e As EventArgs) Handles btnStart30Add.Click
            Try
                If Not chkIsAllDay.Checked Then
                    Dim dStart As Date
                    Dim dEnd As Date

                    dStart = myGetStartDateTime().AddMinutes(30)
                    dEnd = dStart.AddMinutes(DateDiff(DateInterval.Minute, mStartDate, mEndDate))

                    If dEnd < dStart OrElse dEnd.Year > 2099 OrElse dEnd.Year < 1900 Then
                        dEnd = dStart
                    End If

                    SetStartDate(dStart)
                    SetEndDate(dEnd)
                    AdjustReminders()
                    mStartDate = dStart
                    mEndDate = dEnd
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Same as the +30 start button but moves the start 30 minutes earlier, so 10:00–11:00
        ''' becomes 9:30–10:30.
        ''' </summary>
        Private Sub btnStart30Subtract_Click(sender As Object, e As EventArgs) Handles btnStart30Subtract.Click
            Try
                If Not chkIsAllDay.Checked Then
                    Dim dStart As Date
                    Dim dEnd As Date

                    dStart = myGetStartDateTime().AddMinutes(-30)
                    dEnd = dStart.AddMinutes(DateDiff(DateInterval.Minute, mStartDate, mEndDate))

                    If dEnd < dStart OrElse dEnd.Year > 2099 OrElse dEnd.Year < 1900 Then
                        dEnd = dStart
                    End If

                    SetStartDate(dStart)
                    SetEndDate(dEnd)
                    AdjustReminders()
                    mStartDate = dStart
                    mEndDate = dEnd
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Entry point the caller uses before showing the dialog. It returns 0 on success, or -102
        ''' with ErrorDescription filled when the model is Nothing or setup throws. All result flags
        ''' on the model are cleared before the controls are filled, so a model reused from an
        ''' earlier edit does not carry old outcomes.
        ''' </summary>
        Public Function SetupForm(Model As FormModels.CalEditAppt, ActiveCatList As List(Of FormModels.CalCatItem)) As Integer
            Try

                ErrorDescription = ""

                If Model Is Nothing Then
                    ErrorDescription = "Appt Model is not set"
                    Return -102
                End If

                Me.Icon = My.Resources.ico101
                mModel = Model
                mActiveCatList = ActiveCatList

                ' Initialize the calling object
                mModel.Result_Save = False
                mModel.Result_Reassign = False
                mModel.Result_RepeatNew = False
                mModel.Result_RepeatDelete = False
                mModel.Result_RepeatEditEndDate = False
                mModel.Result_RepeatUndo = False
                mModel.Result_Delete = False
                mModel.Result_IsChangedAppt = False
                mModel.Result_IsChangedCats = False
                mModel.Result_IsChangedContacts = False
                mModel.Result_IsChangedReminders = False

                'Set the default duration time
                If mModel.Setting_DefaultDuration >= 0 AndAlso mModel.Setting_DefaultDuration <= 300 Then
                    miDefaultDuration = mModel.Setting_DefaultDuration
                Else
                    miDefaultDuration = 30
                End If

                SetupFormModel()
                Return 0

            Catch ex As Exception
                ErrorDescription = "Unable to setup form" & Environment.NewLine & ex.ToString
                Return -102
            End Try
        End Function

        ''' <summary>
        ''' Converts a non-repeating item into a repeating one. After the user confirms, pending
        ''' edits are saved through SaveForm. Result_RepeatNew is set and the form hidden only when
        ''' that save returns 0, so a failed save, such as a missing subject, leaves the dialog
        ''' open.
        ''' </summary>
        Private Sub btnRepeat_Click(Sender As Object, e As EventArgs) Handles btnRepeat.Click
            Try
                If mModel.IsRepeating Then
                    oaMsgBox(Me, "This calendar item already repeats.")
                    btnRepeat.Visible = False
                Else
                    ' Repeating
                    If ShowMsgBoxOkCancelSmall(Me, "" & Environment.NewLine & "Convert this item to a repeating event." & Environment.NewLine & _
                                               Environment.NewLine & "Any changes to the appointment will be saved now.", "Repeat Event", False, False, False) Then
                        If SaveForm() = 0 Then
                            mModel.Result_RepeatNew = True
                            Me.Hide()
                        End If
                    End If
                End If

            Catch nEx As Exception
                oaMsgBox(Me, "Unable to save the selections." & Environment.NewLine & Environment.NewLine & nEx.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' Reassignment saves pending edits first, like the repeat button, and is refused for
        ''' repeating events. The reassignment itself is left to the caller through Result_Reassign.
        ''' </summary>
        Private Sub cmdAssign_Click(Sender As Object, e As EventArgs) Handles cmdAssign.Click
            Try
                If mModel.IsRepeating Then
                    oaMsgBox(Me, "You can't change the assignment of a repeating event.")
                Else
                    If ShowMsgBoxOkCancelSmall(Me, "" & Environment.NewLine & "Any changes to the appointment will be saved now.", "Reassign", False, False, False) Then
                        If SaveForm() = 0 Then
                            mModel.Result_Reassign = True
                            Me.Hide()
                        End If
                    End If
                End If
            Catch nEx As Exception
                oaMsgBox(Me, "Unable to save the selections." & Environment.NewLine & Environment.NewLine & nEx.ToString)
            End Try
        End Sub


        ''' <summary>
        ''' On confirmation only Result_Delete is left True and every save and change flag is
        ''' cleared, so the caller sees a pure delete even if fields were edited. Declining puts
        ''' focus back on the subject box.
        ''' </summary>
        Private Sub cmdDelete_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDelete.Click
            Try
                If ShowMsgBoxYesNoSmall(Me, "" & Environment.NewLine & "Are you sure you want to DELETE this appointment?", "Delete", True, False, False, False) Then
                    mModel.Result_Delete = True
                    mModel.Result_Reassign = False
                    mModel.Result_RepeatNew = False
                    mModel.Result_RepeatDelete = False
                    mModel.Result_RepeatEditEndDate = False
                    mModel.Result_RepeatUndo = False
                    mModel.Result_Save = False

                    mModel.Result_IsChangedAppt = False
                    mModel.Result_IsChangedContacts = False
                    mModel.Result_IsChangedCats = False
                    mModel.Result_IsChangedReminders = False

                    Me.Hide()
                Else
                    txtSubject.Focus()
                End If
            Catch nEx As Exception
                oaMsgBox(Me, "Unable to delete" & Environment.NewLine & Environment.NewLine & nEx.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' The category dialog receives both the active list and the working list. Only mCatList is
        ''' refreshed on the tab afterwards. Nothing is written to the model until SaveForm.
        ''' </summary>
        Private Sub cmdEditCats_Click(Sender As Object, e As EventArgs) Handles cmdEditCats.Click
            Try
                If mActiveCatList?.Count > 0 Then
                    Using frm As New CalCatSelectForm()
                        If frm.SetupForm(mActiveCatList, mCatList) = 0 Then
                            frm.ShowDialog(Me)
                            If frm.IsChanged Then
                                LoadCats()
                            End If
                        Else
                            oaMsgBox(Me, frm.ErrorDescription)
                        End If
                    End Using
                End If
            Catch nEx As Exception
                oaMsgBox(Me, "Unable to edit cats" & Environment.NewLine & Environment.NewLine & nEx.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' The contact dialog edits mContactList directly. A setup failure reported by that dialog
        ''' is shown using its own ErrorDescription.
        ''' </summary>
        Private Sub cmdEditContacts_Click(Sender As Object, e As EventArgs) Handles cmdEditContacts.Click
            Try
                Using oForm As New CalContactSelectForm
                    If oForm.SetupForm(mContactList) = 0 Then
                        oForm.ShowDialog(Me)

                        If oForm.IsChanged Then
                            LoadContacts()
                        End If
                    Else
                        oaMsgBox(Me, oForm.ErrorDescription)
                    End If
                End Using
            Catch nEx As Exception
                oaMsgBox(Me, "Unable to edit contacts" & Environment.NewLine & Environment.NewLine & nEx.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' Prepares a template reminder for the reminder dialog. An all-day item's start is
        ''' midnight, so its alarm lands 12 hours before, at noon of the previous day. A timed item
        ''' adds the user's NewReminderTime minutes to the start. The dialog gets the working list
        ''' together with this template.
        ''' </summary>
        Private Sub btnReminders_Click(sender As Object, e As EventArgs) Handles btnReminders.Click
            Try
                Dim oNew As New FormModels.CalReminderItem
                With oNew
                    .IsNew = True
                    .ReminderID = ""
                    .IsTask = False
                    .IsAllDay = chkIsAllDay.Checked
                    .IsAppt = Not .IsAllDay
                    .ApptStartDate = GetStartDateTime()
                    .MyUid = ApiCredentials.gApiUid
                    .OwnerUid = mModel.AssignedToUid
                    .OwnerName = mModel.AssignedToName
                    If .IsAllDay Then
                        .AlarmDate = .ApptStartDate.AddHours(-12)
                    Else
                        .AlarmDate = .ApptStartDate.AddMinutes(gCalUserSettings.NewReminderTime)
                    End If
                    .IsDisplayRelative = gCalUserSettings.NewReminderRelative
                End With

                Using oForm As New CalReminderListForm
                    oForm.SetupForm(mReminderList, oNew)
                    oForm.ShowDialog(Me)
                    If oForm.IsChanged Then
                        LoadReminders()
                    End If
                End Using
            Catch nEx As Exception
                oaMsgBox(Me, "Unable to edit reminders" & Environment.NewLine & Environment.NewLine & nEx.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' Clears every result flag so that the caller treats the dialog as doing nothing, then
        ''' hides the form. Hiding rather than closing leaves the model readable after ShowDialog
        ''' returns.
        ''' </summary>
        Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
            mModel.Result_Delete = False
            mModel.Result_Reassign = False
            mModel.Result_RepeatNew = False
            mModel.Result_RepeatDelete = False
            mModel.Result_RepeatEditEndDate = False
            mModel.Result_RepeatUndo = False
            mModel.Result_Save = False

            mModel.Result_IsChangedAppt = False
            mModel.Result_IsChangedContacts = False
            mModel.Result_IsChangedCats = False
            mModel.Result_IsChangedReminders = False

            Me.Hide()
        End Sub

        ''' <summary>
        ''' The form stays open when SaveForm reports a problem, such as a blank subject. The
        ''' message has already been shown by SaveForm.
        ''' </summary>
        Private Sub cmdOK_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdOK.Click
            Try
                If SaveForm() = 0 Then
                    Me.Hide()
                End If

            Catch nEx As Exception
                oaMsgBox(Me, "Unable to save the selections." & Environment.NewLine & Environment.NewLine & nEx.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' Validates the inputs and copies changes into the model. It returns 0 on success, -101
        ''' for a blank subject and -102 when an exception is caught. Any message is shown here, so
        ''' callers only test the code. Result_Save ends True only when the appointment fields or
        ''' one of the lists actually changed.
        ''' </summary>
        Private Function SaveForm() As Integer
            Dim iResult% = 0
            Dim sMsg As String = ""

            Try
                mModel.Result_Save = False

                Dim sSubject$

                ' Tabs and line breaks in the subject and location become spaces and the text is
                ' trimmed. A subject of only whitespace is therefore rejected. The comment only
                ' has its tabs replaced, so its line breaks are kept.
                sSubject = txtSubject.Text.Replace(vbTab, " ").Replace(Chr(13) & Chr(10), " ").Replace(Chr(13), " ").Replace(Chr(10), " ").Trim
                If sSubject.Length = 0 Then
                    iResult = -101
                    sMsg = "You must enter a subject."
                End If

                'If the subject, location or comment has changed, auto-save the data
                If iResult = 0 Then
                    Dim sLocation As String, sComment As String, bIsAllDay As Boolean, dStart As Date, _
                        dEnd As Date, bIsPrivate As Boolean, iStatus%

                    sLocation = txtLocation.Text.Replace(vbTab, " ").Replace(Chr(13) & Chr(10), " ").Replace(Chr(13), " ").Replace(Chr(10), " ").Trim
                    sComment = txtComment.Text.Replace(vbTab, " ").Trim
                    bIsAllDay = IsAllDay()
                    dStart = GetStartDateTime()
                    dEnd = GetEndDateTime()
                    bIsPrivate = chkIsPrivate.Checked
                    iStatus = GetStatus()

                    With mModel
                        ' The model is only touched when at least one field differs, so saving an
                        ' unchanged appointment leaves Result_IsChangedAppt False. Dates are
                        ' compared after GetEndDateTime's clamp, so an end that would be before
                        ' the start is saved as the start.
                        If sSubject.Equals(.Subject) AndAlso sLocation.Equals(.Location) AndAlso _
                        sComment.Equals(.Comment) AndAlso bIsAllDay = .IsAllDay AndAlso dStart = .StartDate _
                        AndAlso dEnd = .EndDate AndAlso bIsPrivate = .IsPrivate AndAlso iStatus = .Status Then
                            'do nothing - no change
                        Else
                            .Subject = sSubject
                            .Location = sLocation
                            .Comment = sComment
                            .IsAllDay = bIsAllDay
                            .StartDate = dStart
                            .EndDate = dEnd
                            .IsPrivate = bIsPrivate
                            .Status = iStatus
                            .Result_IsChangedAppt = True
                            .Result_Save = True
                        End If

                        ' save the lists that were modified
                        If CatsChanged() Then
                            .Result_IsChangedCats = True
                            .Result_Save = True
                            ' The working list object itself is handed to the model, so the model
                            ' and the form share it from then on.
                            .CatList = mCatList
                        End If

                        If ContactsChanged() Then
                            .Result_IsChangedContacts = True
                            .Result_Save = True
                            .ContactList = mContactList
                        End If

                        If RemindersChanged() Then
                            .Result_IsChangedReminders = True
                            .Result_Save = True
                            .ReminderList = mReminderList
                        End If

                    End With
                End If

            Catch nEx As Exception
                sMsg = "Unable to save the selections." & Environment.NewLine & Environment.NewLine & nEx.ToString
                iResult = -102
            End Try

            If Not String.IsNullOrWhiteSpace(sMsg) Then
                oaMsgBox(Me, sMsg)
            End If

            Return iResult
        End Function

        ''' <summary>
        ''' Returns the CalStatus value stored with the selected entry, or NoStatus when nothing is
        ''' selected.
        ''' </summary>
        Private Function GetStatus() As Integer
            If cboStatus.SelectedItem IsNot Nothing Then
                GetStatus = CType(cboStatus.SelectedItem, AccListBoxItem).ItemData
            Else
                GetStatus = CalStatus.NoStatus
            End If
        End Function

        ''' <summary>
        ''' Reports a change when the list sizes differ, treating Nothing and empty as size 0, or
        ''' when a working category's CalCatID is missing from the model's list. For example,
        ''' swapping one category for another keeps the size but fails the lookup.
        ''' </summary>
        Private Function CatsChanged() As Boolean
            Dim ctThis%
            Dim ctModel%

            If mCatList?.Count > 0 Then
                ctThis = mCatList.Count
            End If
            If mModel.CatList?.Count > 0 Then
                ctModel = mModel.CatList.Count
            End If
            If ctThis <> ctModel Then
                Return True
            ElseIf ctThis > 0 Then
                ' Lengths are the same, look for a changed item
                For Each oItem In mCatList
                    If mModel.CatList.Find(Function(p) p.CalCatID.Equals(oItem.CalCatID)) Is Nothing Then
                        Return True
                    End If
                Next
            End If
            Return False
        End Function

        ''' <summary>
        ''' Same comparison as CatsChanged, matching contacts by EntryID.
        ''' </summary>
        Private Function ContactsChanged() As Boolean
            Dim ctThis%
            Dim ctModel%

            If mContactList?.Count > 0 Then ctThis = mContactList.Count
            If mModel.ContactList?.Count > 0 Then ctModel = mModel.ContactList.Count

            If ctThis <> ctModel Then
                Return True
            ElseIf ctThis > 0 Then
                ' Lengths are the same, look for a changed item
                For Each oItem In mContactList
                    If mModel.ContactList.Find(Function(p) p.EntryID.Equals(oItem.EntryID)) Is Nothing Then
                        Return True
                    End If
                Next
            End If
            Return False
        End Function

        ''' <summary>
        ''' Beyond size and matching by ReminderID, any working reminder marked IsNew counts as a
        ''' change. So does a changed alarm time or IsDisplayRelative setting. This catches alarms
        ''' moved by AdjustReminders even when no reminder was added or removed.
        ''' </summary>
        Private Function RemindersChanged() As Boolean
            Dim ctThis%
            Dim ctModel%

            If mReminderList?.Count > 0 Then ctThis = mReminderList.Count
            If mModel.ReminderList?.Count > 0 Then ctModel = mModel.ReminderList.Count
            If ctThis <> ctModel Then
                Return True
            ElseIf ctThis > 0 Then
                ' Lengths are the same, look for a changed item
                For Each oItem In mReminderList
                    If oItem.IsNew Then
                        Return True
                    Else
                        Dim oModelItem As FormModels.CalReminderItem = mModel.ReminderList.Find(Function(p) p.ReminderID.Equals(oItem.ReminderID))
                        If oModelItem Is Nothing OrElse oModelItem.AlarmDate <> oItem.AlarmDate _
                           OrElse oModelItem.IsDisplayRelative <> oItem.IsDisplayRelative Then

                            Return True
                        End If
                    End If
                Next
            End If
            Return False
        End Function

        ''' <summary>
        ''' Opens the repeat options dialog for a repeating item and reads its choices after it
        ''' closes. Delete and undo-repeat save without asking. Editing the end date asks first, and
        ''' choosing nothing does nothing. The repeat flags are set and the form hidden only after
        ''' SaveForm returns 0, so the caller gets the saved fields together with the requested
        ''' repeat action.
        ''' </summary>
        Private Sub btnRepeatEdit_Click(sender As Object, e As EventArgs) Handles btnRepeatEdit.Click
            Dim bIsEditEndDate As Boolean
            Dim bIsDelete As Boolean
            Dim bIsUndo As Boolean
            Dim bSaveFirst As Boolean
            Try
                If Not mModel.IsRepeating Then
                    oaMsgBox(Me, "This is not a repeating event.")
                    btnRepeatEdit.Visible = False
                Else
                    ' Repeating
                    Using frm As New CalRepeatOpenForm
                        frm.ShowDialog(Me)
                        bIsEditEndDate = frm.DoEditEndDate
                        bIsDelete = frm.DoDelete
                        bIsUndo = frm.DoUndoRepeat

                    End Using
                    If bIsDelete OrElse bIsUndo Then
                        ' No message box
                        bSaveFirst = True
                    ElseIf bIsEditEndDate Then
                        bSaveFirst = ShowMsgBoxOkCancelSmall(Me, "" & Environment.NewLine & "Any changes to the appointment will be saved now.", "Edit Repeat Days", False, False, False)
                    End If

                    If bSaveFirst Then
                        If SaveForm() = 0 Then
                            mModel.Result_RepeatDelete = bIsDelete
                            mModel.Result_RepeatUndo = bIsUndo
                            mModel.Result_RepeatEditEndDate = bIsEditEndDate
                            Me.Hide()
                        End If
                    End If
                End If

            Catch nEx As Exception
                oaMsgBox(Me, "Unable to save the selections." & Environment.NewLine & Environment.NewLine & nEx.ToString)
            End Try
        End Sub

    End Class
End Namespace
