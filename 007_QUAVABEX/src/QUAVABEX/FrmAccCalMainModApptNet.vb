Imports OaApiClient
Imports OaApiClient.CalEdit
Imports OaApiClient.CalItemAppt
Imports OaApiClient.CalOpts
Imports DorvaZa
Imports DorvaZa.CalEdit
Imports DorvaZa.CalItemAppt
Imports OaApiModels.CalOpts

Namespace QUAVABEX
''' <summary>
''' Appointment actions behind the calendar form. Every public function here returns 0 on success or
''' a non-zero code. Each catches all exceptions itself and shows errors in a message box rather
''' than throwing. Each takes the calendar busy flag at the start and hands the saved value back to
''' CalBusyOff after the Try, so that happens on both the success and the exception path.
''' </summary>
Public Module FrmAccCalMainModApptNet

    ''' <summary>
    ''' ENContract: Do a new appointment or todo. 
    ''' Use helper cAccCalNewApptHelper.vb which may do Edit if desired by user
    ''' </summary>
    ''' <param name="dStartDate">Date to do a new appt on
    ''' If sEntryID contains a job-name then start date possible will be adjusted to job's earliest possible date.</param>
    ''' <param name="bIsAllDay">True = is an All Day event.
    ''' False = is a normal appt.</param>
    ''' <param name="iShowIndex">Where to do -1 = unknown team index so look it up.</param>
    ''' <param name="sAssignTo">Who to assign the new appt to</param>
    ''' <param name="sEntryID">For a pre-selected Job from the found-Jobs searching, cAccIdentList.sEntryID if applicable, else "".
    ''' EntryID is client-entry.EntryID for a Client, Job or Team item.
    ''' If sEntryID contains a job-name then start date possible will be adjusted to job's earliest possible date.</param>
    ''' <returns>0 = good
    ''' Non-zero = bad (see sErrMsg for details)</returns>
    Public Function NewApptNet(mainform As frmAccCalMain,
                            dStartDate As Date,
                            bIsAllDay As Boolean,
                            Optional iShowIndex As Integer = -1,
                            Optional sAssignTo As String = "",
                            Optional sEntryID As String = Nothing) As Integer

        'Note: re sEntryID, it may have already come as validated (with a job-name with date) from calling proc frmCalendar.FormatListViewNewAppt().
        'However it may not have been (called from a method such as context menu new appt in month view) so validate it here anyway.

        Dim iErr As Integer = 0

        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.

        ' NewApptNet can chain into EditApptNet, which can chain into ReassignApptNet. Each of
        ' these takes and hands back the busy flag on its own, so the nested calls run while this
        ' one still holds it.
        Try
            ' A start date before year 1900, including an unset Date, skips everything and returns
            ' 0 with no message.
            If dStartDate.Year >= 1900 Then
                'Hide Web Categories radio button.
                mainform.rbWebCat.Visible = False

                'Ensure it is the main cal threads so that date-change in subsequent Edit Appt from Save&Reassign will work OK.
                'Note: It may already be activated in which case does nothing.  So lets try it.
                mainform.Activate()

                ' The team index must be resolved before sAssignTo, since the default assignee is
                ' read from msShowUids at that index.
                If iShowIndex < 0 Then iShowIndex = mainform.DefaultShowIndex()
                ' Only an empty string selects the team default. The check reads Length, so the
                ' argument is expected to be non-Nothing.
                If sAssignTo.Length = 0 Then sAssignTo = mainform.msShowUids(iShowIndex)

                'Re timezone they are entering in local time.
                Dim dSaveFocusDate As Date = mainform.calTrio.FocusDate

                ' The focus date is read before the helper opens its dialog, so the reload below
                ' uses the date shown before the new item was entered.
                Dim cNew As New CalNewApptHelper

                ' The helper's own error code is passed through unchanged as this function's
                ' result. On failure nothing is reloaded or edited.
                iErr = cNew.NewAppt(mainform,
                                    bIsAllDay,
                                    dStartDate,
                                    sAssignTo,
                                    "",
                                    "",
                                    sEntryID,
                                    AccCalGlobalsNet.gCalUserSettings.Show24HourClock,
                                    AccCalGlobalsNet.gCalUserSettings.ApptDuration,
                                    AccCalGlobalsNet.gCalUserSettings.NewApptStartTimeAlert)
                If iErr <> 0 Then
                    mMainCal2.oaMsgBox(mainform, cNew.ErrorDescription)

                ElseIf cNew.IsSaved Then

                    'Update for any changes: My appt, new appt belonging to another user or whatver.
                    If mainform.IsDateInView(cNew.StartDate) Then _
                        mainform.LoadData(dSaveFocusDate, True, False, False, False, False, False, False, False, False, False, False, False)

                    'Remain in Edit mode after a Save, so go straight to Edit Appt.
                    If cNew.DoEdit Then
                        ' The edit starts only after the reload above. Its result replaces iErr,
                        ' so a failed edit is reported even though the new item was already saved.
                        iErr = EditApptNet(mainform, cNew.ApptID, iShowIndex)
                    End If

                End If
            End If

        Catch ex As Exception
            ' -101 marks an exception caught here. Non-zero codes from helpers keep their own
            ' values.
            iErr = -101
            mMainCal2.oaMsgBox(mainform, "Error in NewApptNet" & Environment.NewLine & ex.ToString)
        End Try

        ' Reached on success, on a helper error and after the Catch.
        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

    ''' <summary>
    ''' ENContract: Edit an appointment or todo. 
    ''' Use helper cAccCalEditApptHelper.vb.
    ''' </summary>
    ''' <param name="iShowIndex">Where to do -1 = unknown team index so look it up.</param>
    ''' <returns>0 = good
    ''' Non-zero = bad (see sErrMsg for details)</returns>
    Public Function EditApptNet(mainform As frmAccCalMain,
                             ByVal sApptID As String,
                             Optional iShowIndex As Integer = -1) As Integer

        ' No initial value is needed because EditAppt or the Catch always assigns it.
        Dim iErr As Integer

        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.

        Try
            'Re timezone they are entering in local time.

            'Hide Web Categories radio button.
            mainform.rbWebCat.Visible = False

            'Ensure it is the main cal threads so that date-change in subsequent Edit Appt from Save&Reassign will work OK.
            'Note: It may already be activated in which case does nothing.  So lets try it.
            mainform.Activate()

            If iShowIndex < 0 Then iShowIndex = mainform.DefaultShowIndex()

            ' Captured before the edit dialog, so the reload uses the focus date from before any
            ' date change made while editing.
            Dim dSaveFocusDate As Date = mainform.calTrio.FocusDate

            Dim cEdit As New CalEditApptHelper
            iErr = cEdit.EditAppt(
                    mainform, sApptID,
                    True, True,
                    AccCalGlobalsNet.gCalUserSettings.Show24HourClock, AccCalGlobalsNet.gCalUserSettings.ApptDuration)

            ' On success the view reloads when the item was saved or deleted, or when its old or
            ' new start date is in view. A visible date is therefore refreshed even when nothing
            ' was saved.
            If iErr <> 0 Then
                mMainCal2.oaMsgBox(mainform, cEdit.ErrorDescription)
            Else
                'Update for any changes: My appt, existing appt belonging to another user or whatver.  Saved or Deleted.
                If cEdit.IsSaved OrElse cEdit.IsDeleted OrElse
                    mainform.IsDateInView(cEdit.NewStartDate) OrElse
                    mainform.IsDateInView(cEdit.OldStartDate) Then _
                    mainform.LoadData(dSaveFocusDate, True, False, False, False, False, False, False, False, False, False, False, False)

                ' Only the first requested follow-up runs, in this order: reassign, new repeat,
                ' delete repeat, change repeat end date, undo repeat. Its result replaces iErr.
                If cEdit.DoReassign Then
                    'Reassign the appt (calls helper, asks user etc).
                    iErr = ReassignApptNet(mainform, sApptID, Nothing, iShowIndex)

                ElseIf cEdit.DoRepeatNew Then
                    'Repeat the appt.
                    iErr = FrmAccCalMainModApptNet2.RepeatApptNet(mainform, sApptID)

                ElseIf cEdit.DoRepeatDelete Then
                    'Delete the Repeat (asks user first, does LoadData13 at end).
                    iErr = RepeatApptDeleteNet(mainform, cEdit.RepeatID, True, True)

                ElseIf cEdit.DoRepeatEditEndDate Then
                    'Edit the Repeat's end date.
                    iErr = RepeatApptEditStopDateNet(mainform, cEdit.RepeatID, True)

                ElseIf cEdit.DoRepeatUndo Then
                    'Undo the Repeat (asks user first, does LoadData13 at end).
                    iErr = RepeatApptUndoNet(mainform, cEdit.RepeatID, True, True)

                End If

            End If
        Catch ex As Exception
            iErr = -101
            mMainCal2.oaMsgBox(mainform, "Error in EditApptNet" & Environment.NewLine & ex.ToString)
        End Try

        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

    ''' <summary>
    ''' Delete an appointment.
    ''' </summary>
    ''' <returns>0 = good
    ''' Non-zero = bad (see sErrMsg for details)</returns>
    Public Function DeleteApptNet(mainform As frmAccCalMain,
                            ByVal sApptID As String,
                            Optional bAskFirst As Boolean = True,
                            Optional bRefreshScreen As Boolean = True) As Integer

        'Delete an appointment.
        'NOTE: Does NOT checkout the Appt to edit.

        Dim iErr As Integer = 0
        ' Filled either by DeleteAppt when it returns Nothing or by the Catch. It is shown once,
        ' after the cursor is restored.
        Dim sErrMsg As String = ""

        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.

        Dim bDoWaitCursor As Boolean = False
        Dim bDeleted As Boolean = False

        Try
            'Users can always delete their appointments.  Any delete of others appointments is protected by preventing these others
            'being visible unless they have given permission.

            Dim bDoConfirmation As Boolean
            ' With bAskFirst False the item is deleted without asking.
            If bAskFirst Then
                bDoConfirmation = modMsgBox.ShowMsgBoxYesNoSmall(mainform,
                    Environment.NewLine & "Are you sure you want to DELETE the calendar item?",
                    "Delete Item", True, False, False, False)
            Else
                bDoConfirmation = True
            End If

            If bDoConfirmation Then

                ' Cursor.Current can be Nothing, hence the check. The wait cursor is set only when
                ' the default cursor is showing. bDoWaitCursor records that this call set it, so
                ' only this call puts the default back and a wait cursor set by a caller is left
                ' in place.
                If Cursor.Current IsNot Nothing AndAlso Cursor.Current.Equals(Cursors.Default) Then
                    'Set wait cursor if not already set.
                    bDoWaitCursor = True
                    Cursor.Current = Cursors.WaitCursor
                End If

                'We are deleting.
                'Call front-end deletion of appt. All done.
                Dim cAppt As DorvaZa.CalEdit.DeleteApptResult = ApiCalEditApptDelete.DeleteAppt(sApptID, sErrMsg)

                ' A Nothing result means the call failed and sErrMsg already holds the reason.
                If cAppt Is Nothing Then
                    'sErrMsg set.
                    iErr = -101

                Else
                    'Appt was deleted if saw value as True, else false. No error.
                    bDeleted = cAppt.IsDeleted
                End If

                ' If the server reports IsDeleted as False, the function still returns 0, shows no
                ' message and does not reload.
                If iErr = 0 Then
                    If bDeleted Then
                        'Success on delete.  Update code. 
                        If bRefreshScreen Then
                            ' With bRefreshScreen False the reload is left to the caller.
                            mainform.LoadData(mainform.calTrio.FocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                        End If
                    End If

                End If

            End If

        Catch ex As Exception
            iErr = -101
            sErrMsg = "Error in DeleteApptNet" & Environment.NewLine & ex.ToString
        End Try

        ' The cursor is restored before the message box, so the box is not shown under a wait
        ' cursor.
        If bDoWaitCursor Then Cursor.Current = Cursors.Default
        If Not String.IsNullOrWhiteSpace(sErrMsg) Then mMainCal2.oaMsgBox(mainform, sErrMsg)
        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

    ''' <summary>
    ''' ENContract: Copy appointment info to clipboard in multi-line format.
    ''' LTInstrux: pass ID of Appt to copy.
    ''' LTOutput: copied to Windows "paste" clipboard in entirety.
    ''' LTLogic: Gets entry detail.
    ''' </summary>
    ''' <param name="mainform"></param>
    ''' <param name="sApptID">The ID of the Appt to copy info from.</param>
    ''' <returns></returns>
    Public Function CopyApptToClipboardNet(mainform As frmAccCalMain,
                            ByVal sApptID As String) As Integer

        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim iErr As Integer = 0
        Dim sErrMsg As String = ""
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.

        Dim bDoWaitCursor As Boolean = False
        Try
            If Cursor.Current IsNot Nothing AndAlso Cursor.Current.Equals(Cursors.Default) Then
                'Set wait cursor if not already set.
                bDoWaitCursor = True
                Cursor.Current = Cursors.WaitCursor
            End If

            ' Stays Nothing unless a result came back without PermissionDenied.
            Dim sText As String = Nothing

            'Build the request to format the appt as text.
            Dim aReq = New DorvaZa.CalItemAppt.FormatAsTextRequest
            With aReq
                ' Every request in this module carries the session aid and sid and the local
                ' Windows time zone Id.
                .aid = ApiCredentials.gApiAid
                .sid = ApiCredentials.gApiSid
                .tzid = TimeZoneInfo.Local.Id
                .ApptID = sApptID
            End With

            'Format the items as text.
            Dim cFormat As New OaApiClient.CalItemAppt.FormatAsText(ApiHttpClient.gApiHttpClient)
            ' A non-zero DoAction result is turned into an exception, so it takes the same Catch
            ' path and message as any other failure.
            If cFormat.DoAction(aReq) <> 0 Then
                Throw New Exception(cFormat.HttpError.Message)
            End If
            Dim cResObj As DorvaZa.CalItemAppt.FormatAsTextResult = cFormat.ResultObject
            ' A missing result or PermissionDenied leaves sText as Nothing. The function then
            ' returns 0, copies nothing and shows no message.
            If cResObj IsNot Nothing AndAlso Not cResObj.PermissionDenied Then sText = cResObj.FormattedText

            If sText IsNot Nothing Then
                ' Clear runs only when there is text to place, so a denied request leaves the
                ' clipboard as it was.
                My.Computer.Clipboard.Clear()
                'use SetText with a string for best compatibility.
                My.Computer.Clipboard.SetText(sText)
            End If


        Catch ex As Exception
            iErr = -101
            sErrMsg = "Error in CopyApptToClipboardNet" & Environment.NewLine & ex.ToString
        End Try

        If bDoWaitCursor Then Cursor.Current = Cursors.Default
        If Not String.IsNullOrWhiteSpace(sErrMsg) Then mMainCal2.oaMsgBox(mainform, sErrMsg)
        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

    '''<summary>
    ''' ENContract: Set appt's status to one of the accapi statuses (see OaApiModels.EnumCalLib.ApptStatus)
    ''' ENInstruct: Set iStatus to one of the accapi statuses above.
    ''' LTOutput: .Status has new status value.
    ''' </summary>
    '''<param name="mainform"></param>
    ''' <returns>0 = good
    ''' Non-zero = bad (see sErrMsg for details)</returns>
    Public Function SetApptStatusNet(mainform As frmAccCalMain, ByVal sApptID As String, ByVal iStatus As Integer) As Integer

        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim iErr As Integer = 0
        Dim sErrMsg As String = ""
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.
        Dim bDoWaitCursor As Boolean = False
        Dim bDid As Boolean = False
        Try
            If Cursor.Current IsNot Nothing AndAlso Cursor.Current.Equals(Cursors.Default) Then
                'Set wait cursor if not already set.
                bDoWaitCursor = True
                Cursor.Current = Cursors.WaitCursor
            End If

            'Build the update request.
            Dim aReq = New DorvaZa.CalItemAppt.UpdateRequest
            With aReq
                .aid = ApiCredentials.gApiAid
                .sid = ApiCredentials.gApiSid
                .tzid = TimeZoneInfo.Local.Id
                .ApptID = sApptID

                'Set status.
                .SetStatus = True
                ' iStatus is sent as given, with no range check. It should be one of the
                ' ApptStatus values named in the summary. SetStatus is set in the same request.
                .Status = iStatus
            End With

            'Call front-end update of appt. All done.
            Dim cUpdate As New OaApiClient.CalItemAppt.Update(ApiHttpClient.gApiHttpClient)
            If cUpdate.DoAction(aReq) <> 0 Then
                Throw New Exception(cUpdate.HttpError.Message)
            End If
            Dim cResObj As DorvaZa.CalItemAppt.UpdateResult = cUpdate.ResultObject
            If cResObj IsNot Nothing Then bDid = cResObj.IsSaved


            ' An IsSaved value of False returns 0 with no reload and no message.
            If bDid Then
                'Status was set OK.

                'Update for any changes
                mainform.LoadData(mainform.calTrio.FocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
            End If

        Catch ex As Exception
            iErr = -101
            sErrMsg = "Error in SetApptStatusNet" & Environment.NewLine & ex.ToString
        End Try

        If bDoWaitCursor Then Cursor.Current = Cursors.Default
        If Not String.IsNullOrWhiteSpace(sErrMsg) Then mMainCal2.oaMsgBox(mainform, sErrMsg)
        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

    ''' <summary>
    ''' ENContract: Move current appointment to another date.
    ''' </summary>
    ''' <param name="mainform"></param>
    ''' <param name="sApptID">The Appt to move.</param>
    ''' <param name="bDoCopy">If in Copy mode then True else False for Move.</param>
    ''' <returns>0 = good
    ''' Non-zero = bad (see sErrMsg for details)</returns>
    Public Function MoveApptNet(mainform As frmAccCalMain, ByVal sApptID As String, ByVal bDoCopy As Boolean) As Integer
        'Shows frmActionCopy to select new date.
        'Code here saves data to new date or cancels.

        Dim iErr As Integer = 0
        Dim sErrMsg As String = ""

        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.

        Dim bDidOK As Boolean
        ' Holds a Date despite its prefix. It is read just before any change to FocusDate.
        Dim bSaveFocusDate As Date
        Dim bViewDate As Boolean
        Dim dNewStartDate As Date
        Dim bDid As Boolean = False   'All appts
        Dim bRefreshNeeded As Boolean = False
        Try
            'Create record using special form for Action on appt.
            Using iForm As New frmActionCopy
                ' Copy and move share one dialog and one request. bDoCopy picks the setup here and
                ' is sent as IsCopy.
                If bDoCopy Then
                    iForm.SetupForCopyAppt(AccCalGlobalsNet.gCalUserSettings.StartOnMonday, mainform.calTrio.FocusDate)
                Else
                    iForm.SetupForMoveAppt(AccCalGlobalsNet.gCalUserSettings.StartOnMonday, mainform.calTrio.FocusDate)
                End If

                'Set normal cursor for if stops at a breakpoint.
                Cursor.Current = Cursors.Default
                ' The dialog is modal with mainform as owner. The cursor is set to default before
                ' it opens and to wait after it closes, so the dialog shows a normal pointer.
                iForm.ShowDialog(mainform)
                'Set wait cursor if not already set.
                Cursor.Current = Cursors.WaitCursor

                'Get results.
                bDidOK = iForm.bOK
                ' Results are read inside the Using block because the form is disposed at End
                ' Using.
                dNewStartDate = iForm.StartDate
                bViewDate = iForm.bViewDate
            End Using

            ' iErr is still 0 here. A cancelled dialog returns 0 without sending any request.
            If iErr = 0 And bDidOK Then
                'MWDB
                Dim aNewReq As New DorvaZa.CalItemAppt.MoveRequest
                With aNewReq
                    .aid = ApiCredentials.gApiAid
                    .sid = ApiCredentials.gApiSid
                    .tzid = TimeZoneInfo.Local.Id
                    .ApptID = sApptID
                    .IsCopy = bDoCopy
                    ' Only the date part is sent and UseNewTime is False, so the request carries a
                    ' new date but no new time of day.
                    .NewStartDate = ApiDateHelper.NoTimezoneDateOnly(dNewStartDate)
                    .UseNewTime = False
                End With

                'Call front-end move of appt. All done.
                Dim cMove As New OaApiClient.CalItemAppt.Move(ApiHttpClient.gApiHttpClient)
                If cMove.DoAction(aNewReq) <> 0 Then
                    Throw New Exception(cMove.HttpError.Message)
                End If
                Dim cResObj As DorvaZa.CalItemAppt.MoveResult = cMove.ResultObject
                If cResObj IsNot Nothing Then bDid = cResObj.IsSaved

                If bDid Then
                    'OK so determine if screen reload is needed.
                    bSaveFocusDate = mainform.calTrio.FocusDate
                    'Do ViewDate update here not in LoadData according to other method used.
                    If bViewDate Then
                        ' When the new date is already in view, the display reloads now. Otherwise
                        ' FocusDate moves to the new date and the reload is left to the scroll
                        ' handling.
                        If mainform.IsDateInView(dNewStartDate) Then
                            'Reload needed now as scrolled not needed.
                            bRefreshNeeded = True
                        Else
                            'Move scrolls and later LoadData will be successful in updating display.
                            mainform.calTrio.FocusDate = dNewStartDate

                            'Else scroll needed to move display, reload is done by scroll procs.  No reload needed now.
                        End If
                    Else
                        'Dates are the same, reload now.
                        bRefreshNeeded = True
                    End If
                    ' bSaveFocusDate still equals FocusDate here. FocusDate is changed only on the
                    ' branch that leaves bRefreshNeeded False.
                    If bRefreshNeeded Then mainform.LoadData(bSaveFocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                End If

            End If

        Catch ex As Exception
            iErr = -101
            sErrMsg = "Error in MoveApptNet" & Environment.NewLine & ex.ToString
        End Try

        'We are done.
        If Not String.IsNullOrWhiteSpace(sErrMsg) Then mMainCal2.oaMsgBox(mainform, sErrMsg)
        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

    ''' <summary>
    ''' ENContract: Move appointment to another date/time without any prompting.
    ''' </summary>
    ''' <param name="mainform"></param>
    ''' <param name="sApptID">The Appt to move.</param>
    ''' <param name="dNewStartDate">New start date [and time].</param> 
    ''' <param name="bWithTime">If True move start date and time and is allowed to go on a different date.
    ''' If False, move start date only with time=00:00.</param>
    ''' <param name="bDoCopy">If in Copy mode then True else False for Move.</param>
    ''' <returns>0 = good
    ''' Non-zero = bad (see sErrMsg for details)</returns>
    Public Function MoveApptNoPromptNet(mainform As frmAccCalMain, ByVal sApptID As String,
                  ByVal dNewStartDate As Date,
                  ByVal bWithTime As Boolean,
                  ByVal bDoCopy As Boolean) As Integer


        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim iErr As Integer = 0
        Dim sErrMsg As String = ""
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.
        Dim bDid As Boolean = False   'All appts
        Try
            ' An invalid or null GUID skips the move and returns 0. "B" as caller makes the helper
            ' show a message for an invalid GUID instead of a debug stop.
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sApptID, "B") Then
                'MWDB
                Dim aNewReq As New DorvaZa.CalItemAppt.MoveRequest
                With aNewReq
                    .aid = ApiCredentials.gApiAid
                    .sid = ApiCredentials.gApiSid
                    .tzid = TimeZoneInfo.Local.Id
                    .ApptID = sApptID
                    .IsCopy = bDoCopy
                    ' Set to date and time first. The date-only value replaces it below when
                    ' bWithTime is False, so NewStartDate matches UseNewTime.
                    .NewStartDate = ApiDateHelper.NoTimezoneDateTime(dNewStartDate)
                    .UseNewTime = bWithTime
                End With
                ' Must come after the With block, or the date-and-time value would overwrite it.
                If Not bWithTime Then aNewReq.NewStartDate = ApiDateHelper.NoTimezoneDateOnly(dNewStartDate)

                'Call front-end move of appt. All done.
                Dim cMove As New OaApiClient.CalItemAppt.Move(ApiHttpClient.gApiHttpClient)
                If cMove.DoAction(aNewReq) <> 0 Then
                    Throw New Exception(cMove.HttpError.Message)
                End If
                Dim cResObj As DorvaZa.CalItemAppt.MoveResult = cMove.ResultObject
                If cResObj IsNot Nothing Then bDid = cResObj.IsSaved

                If bDid Then
                    'Update for change.
                    Dim dSaveFocusDate As Date = mainform.calTrio.FocusDate
                    mainform.LoadData(dSaveFocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                End If

            End If

        Catch ex As Exception
            iErr = -101
            sErrMsg = "Error in MoveApptNoPromptNet" & Environment.NewLine & ex.ToString
        End Try

        'We are done.
        If Not String.IsNullOrWhiteSpace(sErrMsg) Then mMainCal2.oaMsgBox(mainform, sErrMsg)
        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

    ''' <summary>
    ''' ENContract: Update "Contacts" box info:
    ''' link the Contact (EntryID) to the Appt in db.
    ''' </summary>
    ''' <param name="mainform">or other so can have UI dialogs.</param>
    ''' <returns>0 = good
    ''' Non-zero = bad (see sErrMsg for details)</returns>
    Public Function AddContactToApptNet(mainform As frmAccCalMain, ByVal sApptID As String, ByVal sEntryID As String) As Integer

        Dim iErr As Integer = 0
        Dim sErrMsg As String = ""
        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.
        Dim bDid As Boolean = False   'All appts
        ' The appointment and the contact must both be valid, non-null GUIDs. Otherwise nothing is
        ' linked and 0 is returned.
        Try
            '"B" as sCaller so don't do debug stop for null GUID and show useful msgbox if invalid GUID.
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sApptID, "B") AndAlso
                    AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                'MWDB
                Dim aNewReq As New DorvaZa.CalItemAppt.ContactLinkRequest
                With aNewReq
                    .aid = ApiCredentials.gApiAid
                    .sid = ApiCredentials.gApiSid
                    .tzid = TimeZoneInfo.Local.Id
                    .ApptID = sApptID
                    .EntryID = sEntryID
                    ' False asks for a link to be made, not removed.
                    .DoDelete = False
                End With

                'Call front-end update of appt. All done.
                Dim cLink As New OaApiClient.CalItemAppt.ContactLink(ApiHttpClient.gApiHttpClient)
                If cLink.DoAction(aNewReq) <> 0 Then
                    Throw New Exception(cLink.HttpError.Message)
                End If
                Dim cResObj As DorvaZa.CalItemAppt.ContactLinkResult = cLink.ResultObject
                If cResObj IsNot Nothing Then bDid = cResObj.IsSaved


                If bDid Then
                    'Update for change.
                    Dim dSaveFocusDate As Date = mainform.calTrio.FocusDate
                    mainform.LoadData(dSaveFocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                End If

            End If

        Catch ex As Exception
            iErr = -101
            sErrMsg = "Error in AddContactToApptNet" & Environment.NewLine & ex.ToString
        End Try

        If Not String.IsNullOrWhiteSpace(sErrMsg) Then mMainCal2.oaMsgBox(mainform, sErrMsg)
        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

    ''' <summary>
    ''' ENContract: Do a reassign of an appointment. 
    ''' Use helper cAccCalReassignApptHelper.vb.
    ''' </summary>
    ''' <param name="sNewAssignToUid">Who to assign the copy appt to.
    ''' If Nothing then shows Copy modal to obtain target user by default. 
    ''' Non-null if called by CalAutomationAtCopy prior to opening the appt.
    ''' </param>
    ''' <param name="iShowIndex">Where to do -1 = unknown team index so look it up.</param>
    ''' <returns>0 = good
    ''' Non-zero = bad (see sErrMsg for details)</returns>
    Public Function ReassignApptNet(mainform As frmAccCalMain,
                                    ByVal sApptID As String,
                                    Optional sNewAssignToUid As String = Nothing,
                                    Optional iShowIndex As Integer = -1) As Integer

        Dim iErr As Integer

        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.

        Try
            'Hide Web Categories radio button.
            mainform.rbWebCat.Visible = False

            'Ensure it is the main cal threads so that date-change in subsequent Edit Appt from Save&Reassign will work OK.
            'Note: It may already be activated in which case does nothing.  So lets try it.
            mainform.Activate()

            If iShowIndex < 0 Then iShowIndex = mainform.DefaultShowIndex()
            Dim dSaveFocusDate As Date = mainform.calTrio.FocusDate

            '18Sep20: [QUAVABEX, Copy and Move Appts] don't check Reassign permission.  
            Dim cCopy As New CalReassignApptHelper
            ' With sNewAssignToUid as Nothing, the helper asks for the target user.
            iErr = cCopy.ReassignAppt(mainform, sApptID, sNewAssignToUid)

            If iErr <> 0 Then
                mMainCal2.oaMsgBox(mainform, cCopy.ErrorDescription)
            Else
                'Update for any changes: My appt, existing appt belonging to another user or whatever and new copy appt.
                If cCopy.IsSaved Then _
                    mainform.LoadData(dSaveFocusDate, True, False, False, False, False, False, False, False, False, False, False, False)

                '0) Edit new appt if option enabled from the Save & Reassign.
                If cCopy.DoEdit Then
                    '1) Normal appt case (also repeat with only one item selected and reassign request done).
                    If cCopy.IsCopied Then
                        ' When the helper made a copy, the copy is opened for editing; otherwise
                        ' the original ID is opened.
                        iErr = EditApptNet(mainform, cCopy.CopyApptID, iShowIndex)
                    Else
                        iErr = EditApptNet(mainform, sApptID, iShowIndex)
                    End If
                End If
            End If

        Catch ex As Exception
            iErr = -101
            mMainCal2.oaMsgBox(mainform, "Error in ReassignApptNet" & Environment.NewLine & ex.ToString)
        End Try

        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

    ''' <summary>
    ''' Delete a repeating appointment.
    ''' Front-end version.
    ''' </summary>
    ''' <param name="mainform"></param>
    ''' <param name="sRepeatID">ID of the repeating event.</param>
    ''' <param name="bAskFirst"></param>
    ''' <param name="bRefreshScreen">If True refresh the screen display of the appointment entry.</param>
    ''' <returns>0 = good
    ''' Non-zero = bad (see sErrMsg for details)</returns>
    Public Function RepeatApptDeleteNet(mainform As frmAccCalMain,
                                        ByVal sRepeatID As String,
                                        Optional bAskFirst As Boolean = True,
                                        Optional bRefreshScreen As Boolean = True) As Integer

        Dim iErr As Integer = 0
        Dim sErrMsg As String = ""
        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.
        Dim bDoWaitCursor As Boolean = False
        Dim bSaveDeleted As Boolean = False  'Appt was deleted if saw value as True, else false.
        Try

            'Users can always delete their appointments.  Any delete of others appointments is protected by preventing these others
            'being visible unless they have given permission.

            Dim bDoConfirmation As Boolean
            If bAskFirst Then
                bDoConfirmation = mMainCal2.oaMsgBoxYesNo(mainform,
                                "Are you sure you want to delete the repeating event now?",
                                "Delete Repeating Event", True)
            Else
                bDoConfirmation = True
            End If

            If bDoConfirmation Then

                If Cursor.Current IsNot Nothing AndAlso Cursor.Current.Equals(Cursors.Default) Then
                    'Set wait cursor if not already set.
                    bDoWaitCursor = True
                    Cursor.Current = Cursors.WaitCursor
                End If

                'We are deleting.
                Dim aReq = New DorvaZa.CalRepeat.DeleteRequest
                With aReq
                    .aid = ApiCredentials.gApiAid
                    .sid = ApiCredentials.gApiSid
                    .tzid = TimeZoneInfo.Local.Id
                    .RepeatID = sRepeatID
                End With

                'Call front-end deletion of repeat.
                Dim cDelete As New OaApiClient.CalRepeat.Delete(ApiHttpClient.gApiHttpClient)
                ' Unlike most functions here, a failed DoAction does not throw. It sets -101 and a
                ' message holding the HTTP error, so the user sees "Unable to do the delete."
                ' rather than an exception trace.
                If cDelete.DoAction(aReq) <> 0 Then
                    sErrMsg = "Unable to do the delete." &
                                                        Environment.NewLine & Environment.NewLine & cDelete.HttpError.Message
                    iErr = -101
                Else
                    ' An IsSaved value of False returns 0 with no reload and no message.
                    bSaveDeleted = cDelete.ResultObject.IsSaved
                End If

                If iErr = 0 Then
                    If bSaveDeleted Then
                        If bRefreshScreen Then
                            'Success on delete.  Update code. 
                            mainform.LoadData(mainform.calTrio.FocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            iErr = -101
            sErrMsg = "Error in RepeatApptDeleteNet" & Environment.NewLine & ex.ToString
        End Try

        If bDoWaitCursor Then Cursor.Current = Cursors.Default
        If Not String.IsNullOrWhiteSpace(sErrMsg) Then mMainCal2.oaMsgBox(mainform, sErrMsg)
        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

    ''' <summary>
    ''' Undo (delete) the repeating item(s), leaving the original item.
    ''' </summary>
    ''' <param name="mainform"></param>
    ''' <param name="sRepeatID">ID of the repeating event.</param>
    ''' <param name="bAskFirst"></param>
    ''' <param name="bRefreshScreen">If True refresh the screen display of the appointment entry.</param>
    ''' <returns>0 = good
    ''' Non-zero = bad (see sErrMsg for details)</returns>
    Public Function RepeatApptUndoNet(mainform As frmAccCalMain,
                                      ByVal sRepeatID As String,
                                      Optional bAskFirst As Boolean = True,
                                      Optional bRefreshScreen As Boolean = True) As Integer

        Dim iErr As Integer = 0
        Dim sErrMsg As String = ""
        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.
        Dim bDoWaitCursor As Boolean = False
        Dim bSaveDeleted As Boolean = False  'Appt was Undo if saw value as True, else false.
        Try

            'Users can always delete their appointments.  Any delete of others appointments is protected by preventing these others
            'being visible unless they have given permission.

            Dim bDoConfirmation As Boolean
            If bAskFirst Then
                bDoConfirmation = mMainCal2.oaMsgBoxYesNo(mainform,
                                "Are you sure you want to undo the repeating event now?",
                                "Undo Repeating Event", True)
            Else
                bDoConfirmation = True
            End If

            If bDoConfirmation Then

                If Cursor.Current IsNot Nothing AndAlso Cursor.Current.Equals(Cursors.Default) Then
                    'Set wait cursor if not already set.
                    bDoWaitCursor = True
                    Cursor.Current = Cursors.WaitCursor
                End If

                'We are undoing.
                Dim aReq = New DorvaZa.CalRepeat.UndoRequest
                With aReq
                    .aid = ApiCredentials.gApiAid
                    .sid = ApiCredentials.gApiSid
                    .tzid = TimeZoneInfo.Local.Id
                    .RepeatID = sRepeatID
                End With

                'Call front-end undo of repeat.
                Dim cUndo As New OaApiClient.CalRepeat.Undo(ApiHttpClient.gApiHttpClient)
                ' Same pattern as the repeat delete: a failed call sets -101 and a short message
                ' instead of throwing.
                If cUndo.DoAction(aReq) <> 0 Then
                    sErrMsg = "Unable to do the undo." &
                                                        Environment.NewLine & Environment.NewLine & cUndo.HttpError.Message
                    iErr = -101
                Else
                    ' IsSaved True means the undo went through. False returns 0 with no reload and
                    ' no message.
                    bSaveDeleted = cUndo.ResultObject.IsSaved
                End If

                If iErr = 0 Then
                    If bSaveDeleted Then
                        If bRefreshScreen Then
                            'Success on undo.  Update code. 
                            mainform.LoadData(mainform.calTrio.FocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            iErr = -101
            sErrMsg = "Error in RepeatApptUndoNet" & Environment.NewLine & ex.ToString
        End Try

        If bDoWaitCursor Then Cursor.Current = Cursors.Default
        If Not String.IsNullOrWhiteSpace(sErrMsg) Then mMainCal2.oaMsgBox(mainform, sErrMsg)
        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

    ''' <summary>
    ''' ENContract: Edit the Repeating End-date.
    ''' 21Dec24: Add option to not refresh screen, called by Auto-Repeat thread.
    ''' </summary>
    ''' <param name="bRefreshScreen">If True refresh the screen display of the appointment entry.</param>
    ''' <returns>0 = good
    ''' Non-zero = bad (see sErrMsg for details)
    ''' </returns>
    Public Function RepeatApptEditStopDateNet(mainform As frmAccCalMain,
                                              ByVal sRepeatID As String,
                                              Optional bRefreshScreen As Boolean = True) As Integer

        Dim iErr As Integer
        Dim sErrMsg As String = ""
        'NOTE: calling proc should get bCalBusyOn for performance.
        'However do it here at start as new appt code may need to LoadData13 at any time so keep it here.
        Dim bSaveBusy As Boolean = mMainCal2.bCalBusyOn()   'Set frmCalendar.mbIsBusy = True.
        Dim bDoWaitCursor As Boolean = False
        Dim bDidOK As Boolean = False   'All appts
        Try

            Dim cEdit As New CalRepeatApptEditStopDateHelper
            ' The user's week-start setting is passed to the helper.
            iErr = cEdit.EditStopDate(mainform, sRepeatID, AccCalGlobalsNet.gCalUserSettings.StartOnMonday)

            If iErr <> 0 Then
                ' A helper error keeps the helper's code and description, and is shown at the end
                ' in the same way as a caught exception.
                sErrMsg = cEdit.ErrorDescription
            Else
                'Success:
                bDidOK = cEdit.IsSaved
            End If


            'Show returned results.
            If iErr = 0 Then
                If bDidOK Then
                    'Appt was saved OK.

                    If bRefreshScreen Then
                        'Success. Update display.
                        mainform.LoadData(mainform.calTrio.FocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                    End If

                End If

            End If

        Catch ex As Exception
            iErr = -101
            sErrMsg = "Error in RepeatApptEditStopDateNet" & Environment.NewLine & ex.ToString
        End Try


        If bDoWaitCursor Then Cursor.Current = Cursors.Default
        If Not String.IsNullOrWhiteSpace(sErrMsg) Then mMainCal2.oaMsgBox(mainform, sErrMsg)
        mMainCal2.CalBusyOff(bSaveBusy)

        Return iErr
    End Function

End Module
End Namespace
