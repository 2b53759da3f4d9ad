' Preferences dialog that copies a user-settings object into checkboxes, combo boxes, spinners and
' option buttons, then copies the edited values back into the same object. The caller runs
' SetupForm, shows the form, reads Saved once the Save or Cancel button has hidden it, and runs
' SaveForm if the edits should be kept. Both SetupForm and SaveForm return 0 when they succeed, or
' a negative code with ErrorDescription filled when they fail. The reminder sound folder and file
' name are held in two fields shared by setup, browsing, playback, the label refresh and saving.
' Flags in AccLogin4.gFeatureStatus remove tabs during setup and make SaveForm skip writing the
' matching settings.
Namespace QUAVABEX
''' <summary>
''' The buttons hide the form rather than close it, so one instance can be set up, shown and then
''' read back by the caller.
''' </summary>
Friend Class frmPrefDisplay3
    ''' <summary>
    ''' Cleared at the start of SetupForm and SaveForm, and filled with a prefix plus
    ''' Err.Description when either of them fails.
    ''' </summary>
    Public ReadOnly Property ErrorDescription As String
        Get
            Return msErrorDescription
        End Get
    End Property
    Private msErrorDescription As String

    ''' <summary>
    ''' True only after the Save button was pressed; SetupForm and the Cancel button both reset it
    ''' to False.
    ''' </summary>
    Public ReadOnly Property Saved As Boolean
        Get
            Return mbSaved
        End Get
    End Property
    Public mbSaved As Boolean
    ''' <summary>
    ''' Reminder sound file name without its folder; SetSoundFile enables the file option only when
    ''' both this and mSoundPath are non-empty.
    ''' </summary>
    Private mSoundFile As String
    ''' <summary>
    ''' Folder of the reminder sound, without a trailing separator; btnPlayAlarm joins it to
    ''' mSoundFile with Path.Combine.
    ''' </summary>
    Private mSoundPath As String

    ''' <summary>
    ''' Loads every control from uSettings and returns 0, or -45 on error; an error jumps straight
    ''' out, so controls after the failing step keep their designer defaults.
    ''' </summary>
    Public Function SetupForm(ByRef uSettings As AccCalUserSettingsNet) As Integer
        Dim iReply As Integer
        On Error GoTo LocalError

        Dim iDurIndex As Integer
        Dim iItemIndex As Integer
        Dim iIntIndex As Integer
        Dim iMin As Integer
        Dim iTimeItem As Integer
        Dim sTimeTest As String
        Dim sSeparator As String = ""
        Dim sList As String = ""
        Dim vaList() As String = Nothing

        Me.mbSaved = False
        Me.Icon = My.Resources.ico101
        msErrorDescription = ""

        ' cboProxies is filled first because its item count later decides whether the per-column
        ' contact, category and comment options are visible.
        LoadProxies3(cboProxies, True, uSettings.DefaultCalUid, True)

        With uSettings
            chkNewApptStartTimeAlert.Checked = .NewApptStartTimeAlert
            chkShowDaysFromToday.Checked = .ShowDaysFromToday
            chkShowDaysFromJan1.Checked = .ShowDaysFromJan1

            'Assign the appt durations
            sSeparator = .ListSeparator
            sList = .ApptDurationList
            ' Empty entries, such as the one after a trailing separator, are skipped; with list
            ' "15,30,60", separator "," and ApptDuration 30, the items are 15, 30 and 60 and index
            ' 1 is selected.
            vaList = Split(sList, sSeparator)
            iMin = .ApptDuration
            With cboApptDur
                .Items.Clear()
                iDurIndex = 0
                ' When no entry matches the stored value, iDurIndex stays 0 and the first item is
                ' selected; an empty list adds nothing, so the Count check leaves the selection
                ' unset.
                For iIntIndex = 0 To UBound(vaList)
                    If vaList(iIntIndex).Length > 0 Then
                        iItemIndex = .Items.Add(vaList(iIntIndex))
                        ' Val reads only the leading number, so an entry such as "30 min" still
                        ' matches a stored value of 30.
                        If Val(vaList(iIntIndex)) = iMin Then
                            iDurIndex = iItemIndex
                        End If
                    End If
                Next
                If .Items.Count > 0 Then
                    .SelectedIndex = iDurIndex
                End If
            End With

            'assign the schedule intervals
            sSeparator = .ListSeparator
            sList = .ScheduleTimeIntervalList
            ' Filled the same way as the duration list: blank entries are skipped, the first
            ' matching value is selected, and index 0 is used when none matches.
            vaList = Split(sList, sSeparator)
            iMin = .ScheduleTimeInterval
            With cboSchedInt
                .Items.Clear()
                iDurIndex = 0
                For iIntIndex = 0 To UBound(vaList)
                    If vaList(iIntIndex).Length > 0 Then
                        iItemIndex = .Items.Add(vaList(iIntIndex))
                        If Val(vaList(iIntIndex)) = iMin Then
                            iDurIndex = iItemIndex
                        End If
                    End If
                Next
                If .Items.Count > 0 Then
                    .SelectedIndex = iDurIndex
                End If
            End With

            'assign the schedule start hour
            iTimeItem = .ScheduleStartHour
            ' The 24 items are hours 0 to 23 in order, so an item's index equals its hour and
            ' SaveForm stores SelectedIndex directly; index 8 is selected when the stored hour is
            ' outside 0 to 23.
            With cboSchedStart
                .Items.Clear()
                iDurIndex = 8
                For iIntIndex = 0 To 23
                    'put together the day and time string for this hour
                    Dim dt As DateTime
                    With uSettings
                        If .Show24HourClock = True Then
                            ' The date is fixed and serves only for formatting: "H:mm" turns hour
                            ' 13 into "13:00", while "h:mmtt" gives "1:00" followed by the
                            ' culture's PM designator.
                            dt = New DateTime(2000, 1, 1, iIntIndex, 0, 0)
                            sTimeTest = dt.ToString("H:mm")
                        Else
                            dt = New DateTime(2000, 1, 1, iIntIndex, 0, 0)
                            sTimeTest = dt.ToString("h:mmtt")
                        End If
                    End With

                    iItemIndex = .Items.Add(sTimeTest)
                    If iTimeItem = iIntIndex Then
                        iDurIndex = iItemIndex
                    End If
                Next
                If .Items.Count > 0 Then
                    .SelectedIndex = iDurIndex
                End If
            End With

            iTimeItem = .ScheduleEndHour
            With cboSchedEnd
                .Items.Clear()
                ' Items cover end hours 1 to 24, so index = hour - 1 and SaveForm adds 1 back;
                ' index 20, hour 21, is selected when the stored hour is outside 1 to 24.
                iDurIndex = 20
                For iIntIndex = 1 To 24
                    Dim dt As DateTime
                    If iIntIndex < 24 Then
                        dt = New DateTime(2000, 1, 1, iIntIndex, 0, 0)
                    Else
                        ' DateTime takes hours 0 to 23 only, so hour 24 is displayed as midnight,
                        ' "0:00" or "12:00AM".
                        dt = New DateTime(2000, 1, 1, 0, 0, 0)
                    End If

                    With uSettings
                        If .Show24HourClock = True Then
                            sTimeTest = dt.ToString("H:mm")
                        Else
                            sTimeTest = dt.ToString("h:mmtt")
                        End If
                    End With

                    iItemIndex = .Items.Add(sTimeTest)
                    If iTimeItem = iIntIndex Then
                        iDurIndex = iItemIndex
                    End If
                Next
                If .Items.Count > 0 Then
                    .SelectedIndex = iDurIndex
                End If
            End With

            'END appt stuff

            chkShow24HourClock.Checked = .Show24HourClock
            chkStartOnMonday.Checked = .StartOnMonday

            'Tasks
            chkShowAssignedEvents.Checked = .ShowAssignedEvents
            chkShowAssignedBy.Checked = .ShowAssignedBy
            chkShowCreatedBy.Checked = .ShowCreatedBy

            chkShowMediumPriority.Checked = .ShowMediumPriority
            chkShowSubPriority.Checked = .ShowSubPriority

            chkShowTodayTaskDaysBack.Checked = .ShowTodayTaskDaysBack
            spinTodayTaskDaysBackCount.Value = .TodayTaskDaysBackCount
            chkShowTodayTaskDaysAhead.Checked = .ShowTodayTaskDaysAhead
            spinTodayTaskDaysAheadCount.Value = .TodayTaskDaysAheadCount


            ' When reminders are disabled their controls are never loaded, and SaveForm checks the
            ' same flag so it does not write them.
            If AccLogin4.gFeatureStatus.IsReminderDisabled = True Then
                'Remove the tab for Reminders if the feature has been disabled.
                TabControl1.TabPages.Remove(TabReminders)
            Else
                ' Sound mode is checked as file first, then beep; any other mode selects the none
                ' option.
                If .IsReminderSoundMode_File() = True Then
                    optSound2.Checked = True
                Else
                    If .IsReminderSoundMode_Beep() = True Then
                        optSound1.Checked = True
                    Else
                        optSound0.Checked = True
                    End If
                End If

                mSoundFile = .ReminderSoundFile
                mSoundPath = .ReminderSoundPath
                ' Runs after the option buttons are set because it can move a checked file option
                ' to beep when the folder or file name is empty.
                Call SetSoundFile()

                chkNewReminderRelative.Checked = .NewReminderRelative

                ' Each list's index equals its number: days 0 to 14, hours 0 to 23 and minutes 0
                ' to 59, which lets SaveForm rebuild minutes from the SelectedIndex values.
                With cboRemDay
                    .Items.Clear()
                    .Items.Add("0 days")
                    .Items.Add("1 day")
                    For iIntIndex = 2 To 14
                        .Items.Add(iIntIndex.ToString & " days")
                    Next
                    .SelectedIndex = 0
                End With

                With cboRemHour
                    .Items.Clear()
                    .Items.Add("0 hours")
                    .Items.Add("1 hour")
                    For iIntIndex = 2 To 23
                        .Items.Add(iIntIndex.ToString & " hours")
                    Next
                    .SelectedIndex = 0
                End With

                With cboRemMin
                    .Items.Clear()
                    .Items.Add("0 minutes")
                    .Items.Add("1 minute")
                    For iIntIndex = 2 To 59
                        .Items.Add(iIntIndex.ToString & " minutes")
                    Next
                    .SelectedIndex = 0
                End With

                With cboRemBefore
                    .Items.Clear()
                    .Items.Add("before")
                    .Items.Add("after")
                    .SelectedIndex = 0
                End With
                ' NewReminderTime is in minutes, negative for before and positive for after; zero
                ' leaves "before" with all three lists at 0.
                iTimeItem = .NewReminderTime
                If iTimeItem > 0 Then
                    cboRemBefore.SelectedIndex = 1
                Else
                    iTimeItem = -iTimeItem
                End If
                ' Splits the minutes into days, hours and minutes: 1565 is 1 day (1440) with 125
                ' left, 2 hours with 5 left, then 5 minutes; days above 14 are clamped to the last
                ' item, and the remainder still fills hours and minutes.
                If iTimeItem > 0 Then
                    If iTimeItem >= (24 * 60) Then
                        iIntIndex = iTimeItem \ (24 * 60)
                        If iIntIndex >= cboRemDay.Items.Count Then
                            iIntIndex = cboRemDay.Items.Count - 1
                        End If
                        cboRemDay.SelectedIndex = iIntIndex
                        iTimeItem = iTimeItem Mod (24 * 60)
                    End If
                    If iTimeItem >= 60 Then
                        iIntIndex = iTimeItem \ 60
                        If iIntIndex >= cboRemHour.Items.Count Then
                            iIntIndex = cboRemHour.Items.Count - 1
                        End If
                        cboRemHour.SelectedIndex = iIntIndex
                        iTimeItem = iTimeItem Mod 60
                    End If
                    If iTimeItem > 0 Then
                        iIntIndex = iTimeItem
                        If iIntIndex >= cboRemMin.Items.Count Then
                            iIntIndex = cboRemMin.Items.Count - 1
                        End If
                        cboRemMin.SelectedIndex = iIntIndex
                    End If
                End If
            End If

            'default view
            If .IsDefaultViewValue_Day = True Then
                optDefaultView1.Checked = True
            ElseIf .IsDefaultViewValue_Week = True Then
                optDefaultView2.Checked = True
            ElseIf .IsDefaultViewValue_Month = True Then
                optDefaultView3.Checked = True
            ElseIf .IsDefaultViewValue_Year = True Then
                optDefaultView4.Checked = True
            ElseIf .IsDefaultViewValue_DayTaskOnly = True Then
                optDefaultView5.Checked = True
            ElseIf .IsDefaultViewValue_DayApptOnly = True Then
                optDefaultView6.Checked = True
            Else
                optDefaultView0.Checked = True
            End If

            'default cal
            If .IsDefaultCalValue_UseCalUid = True Then
                optDefaultCal1.Checked = True
            Else
                optDefaultCal0.Checked = True
            End If

            If AccLogin4.gFeatureStatus.IsCalContactDisabled = True Then
                'Remove the tab for Contacts if the feature has been disabled.
                TabControl1.TabPages.Remove(TabContacts)
            Else
                'Contacts
                chkShowContactsSeparateDay.Checked = .ShowContactsSeparateDay
                chkShowContactsSeparateWeek.Checked = .ShowContactsSeparateWeek
                chkShowContactsSeparateColumn.Checked = .ShowContactsSeparateColumn

                ' The per-column option is shown only when the proxy list holds more than one
                ' calendar; the checkbox is loaded either way.
                If cboProxies.Items.Count > 1 Then
                    chkShowContactsSeparateColumn.Visible = True
                Else
                    chkShowContactsSeparateColumn.Visible = False
                End If
            End If

            If AccLogin4.gFeatureStatus.IsCalCatDisabled = True Then
                'Remove the tab for Categories if the feature has been disabled.
                TabControl1.TabPages.Remove(TabCategories)
            Else
                'Categories
                chkShowCatsDay.Checked = .ShowCatsDay
                chkShowCatsWeek.Checked = .ShowCatsWeek
                chkShowCatsColumn.Checked = .ShowCatsColumn

                If cboProxies.Items.Count > 1 Then
                    chkShowCatsColumn.Visible = True
                Else
                    chkShowCatsColumn.Visible = False
                End If
            End If


            'comments
            If .ShowCommentDay = True Then
                cboCommentDay.SelectedIndex = 1
            Else
                cboCommentDay.SelectedIndex = 0
            End If
            If .ShowCommentWeek = True Then
                cboCommentWeek.SelectedIndex = 1
            Else
                cboCommentWeek.SelectedIndex = 0
            End If
            If .ShowCommentColumn = True Then
                cboCommentColumn.SelectedIndex = 1
            Else
                cboCommentColumn.SelectedIndex = 0
            End If

            ' The column comment choice is hidden with a single calendar, like the contact and
            ' category column options.
            If cboProxies.Items.Count > 1 Then
                cboCommentColumn.Visible = True
            Else
                cboCommentColumn.Visible = False
            End If
        End With

ExitProc:
        ' Resume Next here keeps the exit path from raising, so the caller always receives iReply:
        ' 0 on success or -45 after LocalError.
        On Error Resume Next
        SetupForm = iReply
        Exit Function

LocalError:
        ' Err.Description is captured before Resume clears the Err object.
        msErrorDescription = "Unable to setup the preferences." & vbCrLf & vbCrLf & Err.Description
        iReply = -45
        Resume ExitProc
    End Function

    ''' <summary>
    ''' Refreshes the sound label and the file option from mSoundPath and mSoundFile; SetupForm and
    ''' cmdBrowse_Click call it after changing either field.
    ''' </summary>
    Private Sub SetSoundFile()
        On Error Resume Next

        Dim sFile As String = ""

        If mSoundPath.Length > 0 And mSoundFile.Length > 0 Then
            sFile = mSoundFile
            optSound2.Enabled = True

        Else
            sFile = "No Sound File Selected"
            ' A checked file option with no file behind it moves to beep, so SaveForm never stores
            ' file mode without both parts.
            If optSound2.Checked = True Then
                optSound1.Checked = True
            End If
            optSound2.Enabled = False
        End If

        lblSoundFile.Text = sFile
    End Sub


    ''' <summary>
    ''' Writes the controls back into uSettings and returns 0, or -49 on error; fields written
    ''' before a failing step keep their new values.
    ''' </summary>
    Public Function SaveForm(ByRef uSettings As AccCalUserSettingsNet) As Integer
        Dim iReply As Integer
        On Error GoTo LocalError

        Dim iMin As Integer

        msErrorDescription = ""

        With uSettings
            .NewApptStartTimeAlert = chkNewApptStartTimeAlert.Checked
            .ShowDaysFromToday = chkShowDaysFromToday.Checked
            .ShowDaysFromJan1 = chkShowDaysFromJan1.Checked

            'appt stuff
            If cboApptDur.SelectedIndex >= 0 Then
                ' The number is read from the displayed text with Val, so "30 min" stores 30;
                ' nothing is written when no item is selected.
                .ApptDuration = Val(cboApptDur.Text)
            End If
            If cboSchedInt.SelectedIndex >= 0 Then
                .ScheduleTimeInterval = Val(cboSchedInt.Text)
            End If
            If cboSchedStart.SelectedIndex >= 0 Then
                .ScheduleStartHour = cboSchedStart.SelectedIndex
            End If

            If cboSchedEnd.SelectedIndex >= 0 Then
                ' Adds back the offset used in SetupForm: the last item, index 23 and displayed as
                ' midnight, is stored as hour 24.
                .ScheduleEndHour = cboSchedEnd.SelectedIndex + 1
            End If

            .Show24HourClock = chkShow24HourClock.Checked
            .StartOnMonday = chkStartOnMonday.Checked

            .ShowAssignedEvents = chkShowAssignedEvents.Checked
            .ShowAssignedBy = chkShowAssignedBy.Checked
            .ShowCreatedBy = chkShowCreatedBy.Checked

            .ShowMediumPriority = chkShowMediumPriority.Checked
            .ShowSubPriority = chkShowSubPriority.Checked

            ' Compared against CheckState, so an indeterminate box counts as not checked.
            .ShowTodayTaskDaysBack = (chkShowTodayTaskDaysBack.CheckState = System.Windows.Forms.CheckState.Checked)
            .TodayTaskDaysBackCount = spinTodayTaskDaysBackCount.Value
            .ShowTodayTaskDaysAhead = (chkShowTodayTaskDaysAhead.CheckState = System.Windows.Forms.CheckState.Checked)
            .TodayTaskDaysAheadCount = spinTodayTaskDaysAheadCount.Value

            ' Skipped when reminders are disabled, so the stored reminder settings remain
            ' untouched.
            If AccLogin4.gFeatureStatus.IsReminderDisabled = False Then
                'only save reminders if the feature has not been disabled
                .ReminderSoundPath = mSoundPath
                .ReminderSoundFile = mSoundFile

                ' File mode is kept only while optSound2 is checked, and SetSoundFile allows that
                ' only when both folder and file name are set.
                If optSound2.Checked = True Then
                    .SetReminderSoundMode_File()
                Else
                    Select Case True
                        Case optSound1.Checked
                            .SetReminderSoundMode_Beep()
                        Case Else
                            .SetReminderSoundMode_None()
                    End Select
                End If

                .NewReminderRelative = chkNewReminderRelative.Checked

                ' Inverse of the split in SetupForm: 1 day, 2 hours and 5 minutes give 1440 + 120
                ' + 5 = 1565, stored as -1565 when "before" is chosen.
                iMin = cboRemDay.SelectedIndex * 24 * 60 + cboRemHour.SelectedIndex * 60 + cboRemMin.SelectedIndex

                If cboRemBefore.SelectedIndex = 0 Then
                    .NewReminderTime = -iMin
                Else
                    .NewReminderTime = iMin
                End If
            End If

            'default view
            If optDefaultView1.Checked = True Then
                .SetDefaultViewValue_Day()
            ElseIf optDefaultView2.Checked = True Then
                .SetDefaultViewValue_Week()
            ElseIf optDefaultView3.Checked = True Then
                .SetDefaultViewValue_Month()
            ElseIf optDefaultView4.Checked = True Then
                .SetDefaultViewValue_Year()
            ElseIf optDefaultView5.Checked = True Then
                .SetDefaultViewValue_DayTaskOnly()
            ElseIf optDefaultView6.Checked = True Then
                .SetDefaultViewValue_DayApptOnly()
            Else
                .SetDefaultViewValue_MRU()
            End If

            ' The default-calendar choice counts only when there is more than one calendar to pick
            ' from.
            If cboProxies.Items.Count > 1 Then
                'default cal
                If optDefaultCal1.Checked = True Then
                    .SetDefaultCalValue_UseCalUid()
                    ' DefaultCalUid changes only when an entry is selected; the cast expects each
                    ' proxy item to be an AccListBoxItem.
                    If cboProxies.SelectedItem IsNot Nothing Then
                        Dim oItem As AccListBoxItem = CType(cboProxies.SelectedItem, AccListBoxItem)
                        .DefaultCalUid = oItem.ItemKey
                    End If
                Else
                    .SetDefaultCalValue_MRU()
                End If
            Else
                'If there's only the user's own cal in the list, make sure that it's the first one to start in
                'since the second option isn't available to choose in this case, and this could have been turned
                'on previously when more proxy cals were in the list.
                uSettings.SetDefaultCalValue_MRU()
                uSettings.DefaultCalMRUUid = ApiCredentials.gApiUid
            End If

            ' Contact and category settings are saved only when their tabs were not removed in
            ' SetupForm.
            If AccLogin4.gFeatureStatus.IsCalContactDisabled = False Then
                'Contacts
                .ShowContactsSeparateDay = chkShowContactsSeparateDay.Checked
                .ShowContactsSeparateWeek = chkShowContactsSeparateWeek.Checked
                .ShowContactsSeparateColumn = chkShowContactsSeparateColumn.Checked
            End If

            If AccLogin4.gFeatureStatus.IsCalCatDisabled = False Then
                'Categories
                .ShowCatsDay = chkShowCatsDay.Checked
                .ShowCatsWeek = chkShowCatsWeek.Checked
                .ShowCatsColumn = chkShowCatsColumn.Checked
            End If

            ' Index 1 means shown; index 0, or -1 with nothing selected, stores False.
            Select Case cboCommentDay.SelectedIndex
                Case 1
                    .ShowCommentDay = True
                Case Else
                    .ShowCommentDay = False
            End Select

            Select Case cboCommentWeek.SelectedIndex
                Case 1
                    .ShowCommentWeek = True
                Case Else
                    .ShowCommentWeek = False
            End Select

            Select Case cboCommentColumn.SelectedIndex
                Case 1
                    .ShowCommentColumn = True
                Case Else
                    .ShowCommentColumn = False
            End Select
        End With

ExitProc:
        ' As in SetupForm, the exit path cannot raise and returns 0 or, after LocalError, -49.
        On Error Resume Next
        SaveForm = iReply
        Exit Function

LocalError:
        msErrorDescription = "Unable to save the preferences." & vbCrLf & vbCrLf & Err.Description
        iReply = -49
        Resume ExitProc
    End Function

    ''' <summary>
    ''' Clamps typed duration text to 0 to 720 and rewrites the box with the clean number: "900"
    ''' becomes "720", non-numeric text becomes "0", and " 45 " becomes "45".
    ''' </summary>
    Private Sub cboApptDur_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboApptDur.Validating
        ' Cancel is copied and written back unchanged, so this check corrects the text but never
        ' keeps focus in the box.
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error Resume Next

        ' Val returns a Double and the assignment to Integer rounds it, so fractional text is
        ' replaced by a whole number.
        Dim lVal As Integer = Val(Trim(cboApptDur.Text))
        If lVal > 720 Then
            lVal = 720
        ElseIf lVal < 0 Then
            lVal = 0
        End If

        If cboApptDur.Text <> lVal.ToString() Then
            cboApptDur.Text = lVal.ToString()
        End If

        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Lets the user pick a reminder sound; after OK it stores the folder and the name separately,
    ''' refreshes the label and selects file mode when SetSoundFile has enabled it.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
        On Error GoTo LocalErr

        Dim sMsg As String = ""
        Dim sRet As String = ""
        Dim iIndex As Integer
        Dim bResult As Boolean

        Dim frmDlg As New OpenFileDialog
        With frmDlg
            .Title = "Reminder Sound File"
            .Multiselect = False
            ' Opens at the Windows media folder until a sound folder has been chosen, then at that
            ' folder.
            If Me.mSoundPath.Length = 0 Then
                .InitialDirectory = "c:\Windows\Media\"
            Else
                .InitialDirectory = Me.mSoundPath
            End If
            .FileName = Me.mSoundFile
            .Filter = "Sound Files (*.wav)|*.wav|All Files (*.*)|*.*"
            bResult = (.ShowDialog(Me) = Windows.Forms.DialogResult.OK)
            If bResult = True Then
                sRet = .FileName
                ' Path and file are kept apart, split at the last folder separator. A name with no
                ' folder leaves the previous choice as it was.
                iIndex = sRet.LastIndexOfAny({IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar})
                If iIndex >= 0 Then
                    Me.mSoundPath = sRet.Substring(0, iIndex)
                    Me.mSoundFile = sRet.Substring(iIndex + 1)
                End If
                Call SetSoundFile()
                ' Checked only when SetSoundFile enabled the option, which it does only when both
                ' the folder and the name are non-empty.
                If optSound2.Enabled = True Then optSound2.Checked = True
            End If

        End With

ExitProc:
        On Error Resume Next
        frmDlg = Nothing
        ' sMsg is set only by LocalErr, so a message box appears only when opening the dialog
        ' failed.
        If sMsg.Length > 0 Then
            oaMsgBox(Me, sMsg)
        End If
        Exit Sub

LocalErr:
        sMsg = "Unable to display File Open dialog: " & Err.Description
        Resume ExitProc
    End Sub


    ''' <summary>
    ''' Clears the saved flag and hides the form; the caller sees Saved as False and should not call
    ''' SaveForm.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        mbSaved = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Sets the flag and hides the form; settings are written only when the caller then runs
    ''' SaveForm.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error Resume Next
        mbSaved = True
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Plays the current sound file with SoundPlayer, whose Play loads and plays it without
    ''' blocking; with Resume Next, a missing or unreadable file produces no message.
    ''' </summary>
    Private Sub btnPlayAlarm_Click(ByVal Sender As System.Object, ByVal e As EventArgs) Handles btnPlayAlarm.Click
        On Error Resume Next
        Dim sPlayer As New System.Media.SoundPlayer
        With sPlayer
            .SoundLocation = System.IO.Path.Combine(Me.mSoundPath, Me.mSoundFile)
            .Play()
        End With
    End Sub
End Class
End Namespace
