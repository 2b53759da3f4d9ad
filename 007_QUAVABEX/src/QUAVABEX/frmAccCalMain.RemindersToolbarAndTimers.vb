Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Windows.Forms.ImageList
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Collections.Generic
Imports DorvaZa
Imports DorvaZa.CalView

Namespace QUAVABEX
Partial Public Class frmAccCalMain
    Inherits System.Windows.Forms.Form

    ' Data we loaded via API from web server, indexed by administrator nbr (0=the logged in admin, others align to their array indexes)

    ' Toolstrip item to trigger log off by program. (i.e. minimize to tray)

    ' Label on toolstrip to show log off countdown timer.

#Region " Reminder Server "

    ' Object to handle the reminder popup logic.

    ' Start the reminder popup server.
    ' Call only after user is successfully logged in.
    ' This will construct then start the reminder thread.
    Public Sub StartReminders()

        ' When reminders are disabled, mReminderServer stays Nothing and none of its event
        ' handlers is ever hooked.
        If Not gFeatureStatus.IsReminderDisabled Then

            mReminderServer = New AccReminderServer

            With mReminderServer

                ' The owner and the popup settings are set before StartServer, so the first popups
                ' already use them.
                .OwnerUid = ApiCredentials.gApiUid

                ' Set cal view options global settings needed for popups.
                mySetReminderSettings(gCalUserSettings)

                .StartServer()

            End With

        End If

    End Sub

    ' Stop the reminder popup server.
    ' This will shutdown the reminder thread.
    Public Sub StopReminders()

        ' Ignore errors in case already terminated.
        On Error Resume Next

        ' If the reminder server is running, or likely was
        ' running from a previous instance of this form
        ' instance, kill it.

        If mReminderServer IsNot Nothing Then

            ' StopServer runs before the field is cleared. Setting a WithEvents field to Nothing
            ' also unhooks its handlers.
            mReminderServer.StopServer()

            mReminderServer = Nothing
        End If

    End Sub

    ' Handle the dismiss all event from the reminder server
    Private Shadows Sub mReminderServer_DismissAll(Sender As Object, e As ReminderDismissAllEventArgs) Handles mReminderServer.DismissAll

        ' Force to UI thread.
        If Me.InvokeRequired Then

            ' BeginInvoke queues this same handler on the UI thread with the same arguments and
            ' returns at once. The reminder thread does not wait for the work.
            Me.BeginInvoke(New EventHandler(Of ReminderDismissAllEventArgs)(AddressOf mReminderServer_DismissAll), Sender, e)
            Exit Sub

        End If

        ' Dismiss all appt and tasks.

        If myReminderDismissAll(e) <> 0 Then

            ' Error message.

            mReminderServer.ShowMessage(msReminderMessage)
        End If

    End Sub

    ' Handle the dismiss AND OPEN item event from the reminder server.
    ' i.e. user clicked "OK" or something. Dismiss the item and open it.

    Private Sub mReminderServer_DismissAndOpenItem(Sender As Object, e As ReminderItemEventArgs) Handles mReminderServer.DismissAndOpenItem

        ' Force to UI thread.
        If Me.InvokeRequired Then

            ' Queued on the UI thread so the server call, the reload and the editor all run there.
            Me.BeginInvoke(New EventHandler(Of ReminderItemEventArgs)(AddressOf mReminderServer_DismissAndOpenItem), Sender, e)
            Exit Sub

        End If

        With e
            ' Validate the IDs. This will handle the cases in
            ' which other QUAVABEX program items run our OAMobile/Reminder.aspx
            ' to delete pushpin reminders which may not be in our collection.

            If AccGuidHelper.IsValidGuid(.ItemID, "B") AndAlso AccGuidHelper.IsValidGuid(.ReminderID, "B") Then

                ' Appointment, Allday, or Task.

                If IsAppStatusBusy Then

                    ' A view is already open. Reminders will not disturb.
                    myReminderShowBusyMessage()

                Else

                    ' Anything that is neither an appointment nor an all-day item is handled as a
                    ' task.
                    If .IsAppt Or .IsAllDay Then

                        ' Dismiss the appointment reminder and open the appointment.

                        If myReminderDismissAppt(.ReminderID, .ItemID, False) = 0 Then

                            ' Only show once. If snoozed again, we wait for the
                            ' snooze timer to expire again to alert user.

                            mReminderServer.RemoveReminderID(.ReminderID)

                            ' Let client view control what to do.
                            mReminderServer.SendFormToBack()

                            ' Show it in case user leaves the form.
                            If IsDateInView(.StartDate) Then

                                ' The reload runs only when the item's date is already in view.
                                ' The dismiss was called with reload off, so there is at most one
                                ' reload.
                                LoadData(.StartDate, True, False, False, False, False, False, False, False, False, False, False, False)

                            End If

                            ' Edit the appointment.
                            EditApptNet(Me, .ItemID, -1)

                        Else

                            ' Show error message.
                            mReminderServer.ShowMessage(msReminderMessage)
                        End If

                    Else

                        ' Dismiss the task reminder and open task.

                        If myReminderDismissTask(.ReminderID, .ItemID, False) = 0 Then

                            ' Only show once. If snoozed again, we wait for the
                            ' snooze timer to expire again to alert user.

                            mReminderServer.RemoveReminderID(.ReminderID)

                            ' Let client view control what to do.
                            mReminderServer.SendFormToBack()

                            ' Show it in case user leaves the form.
                            If IsDateInView(Now.Date) Then

                                ' Tasks are reloaded against today's date, not the item's start
                                ' date.
                                LoadData(Now.Date, True, False, False, False, False, False, False, False, False, False, False, False)

                            End If

                            ' Edit the task.
                            EditTaskNet(Me, .ItemID, -1)

                        Else

                            ' Show error message.
                            mReminderServer.ShowMessage(msReminderMessage)
                        End If

                    End If
                End If

            Else

                ' Remove the reminder ID from reminders, and ignore this request.
                mReminderServer.RemoveReminderID(.ReminderID)

            End If
        End With

    End Sub

    ' Handle the dismiss item event from the reminder server
    Private Sub mReminderServer_DismissItem(Sender As Object, e As ReminderItemEventArgs) Handles mReminderServer.DismissItem

        ' Force to UI thread.
        If Me.InvokeRequired Then

            Me.BeginInvoke(New EventHandler(Of ReminderItemEventArgs)(AddressOf mReminderServer_DismissItem), Sender, e)
            Exit Sub

        End If

        With e
            ' Validate the IDs. This will handle the cases in
            ' which other QUAVABEX program items run our OAMobile/Reminder.aspx
            ' to delete pushpin reminders which may not be in our collection.

            If AccGuidHelper.IsValidGuid(.ItemID, "B") AndAlso AccGuidHelper.IsValidGuid(.ReminderID, "B") Then

                ' Appointment, Allday, or Task.
                If .IsAppt Or .IsAllDay Then

                    ' Dismiss the appointment reminder.

                    If myReminderDismissAppt(.ReminderID, .ItemID, True) = 0 Then

                        ' The ID is removed only after the server accepts the dismiss. On failure
                        ' it stays in the list and the message is shown.
                        mReminderServer.RemoveReminderID(.ReminderID)

                    Else

                        ' Show error message.
                        mReminderServer.ShowMessage(msReminderMessage)
                    End If

                Else

                    ' Dismiss the task reminder.

                    If myReminderDismissTask(.ReminderID, .ItemID, True) = 0 Then

                        mReminderServer.RemoveReminderID(.ReminderID)

                    Else

                        ' Show error message.
                        mReminderServer.ShowMessage(msReminderMessage)
                    End If

                End If
            Else

                ' Remove the reminder ID from reminders, and ignore this request.
                mReminderServer.RemoveReminderID(.ReminderID)

            End If
        End With

    End Sub

    ' Handle the open item event from the reminder server.
    ' i.e. user clicked shortcut like Ctrl-Enter in notification popup.
    ' Open the item.

    Private Sub mReminderServer_OpenItem(Sender As Object, e As ReminderItemEventArgs) Handles mReminderServer.OpenItem

        ' Force to UI thread.
        If Me.InvokeRequired Then

            Me.BeginInvoke(New EventHandler(Of ReminderItemEventArgs)(AddressOf mReminderServer_OpenItem), Sender, e)
            Exit Sub

        End If

        With e

            ' Validate the IDs. This will handle the cases in
            ' which other QUAVABEX program items run our OAMobile/Reminder.aspx
            ' to delete pushpin reminders which may not be in our collection.

            If AccGuidHelper.IsValidGuid(.ItemID, "B") AndAlso AccGuidHelper.IsValidGuid(.ReminderID, "B") Then

                ' Appointment, Allday, or Task.

                If IsAppStatusBusy Then

                    ' A view is already open. Reminders will not disturb.
                    myReminderShowBusyMessage()

                Else

                    ' Let client view control what to do.
                    mReminderServer.SendFormToBack()

                    ' Opening does not dismiss and does not remove the reminder ID, so the
                    ' reminder stays in the server's list.
                    If .IsAppt Or .IsAllDay Then


                        ' Show it in case user leaves the form.
                        If IsDateInView(.StartDate) Then

                            LoadData(.StartDate, True, False, False, False, False, False, False, False, False, False, False, False)

                        End If

                        ' Edit the appointment.
                        EditApptNet(Me, .ItemID, -1)
                    Else

                        ' Show it in case user leaves the form.
                        If IsDateInView(Now.Date) Then

                            LoadData(Now.Date, True, False, False, False, False, False, False, False, False, False, False, False)

                        End If

                        ' Edit the task.
                        EditTaskNet(Me, .ItemID, -1)


                    End If

                End If
            Else

                ' Remove the reminder ID from reminders, and ignore this request.
                mReminderServer.RemoveReminderID(.ReminderID)

            End If
        End With

    End Sub

    ' Handle the snooze item event from the reminder server.
    ' Set a new alarm time based on snooze minutes or days.

    Private Sub mReminderServer_SnoozeItem(Sender As Object, e As ReminderItemEventArgs) Handles mReminderServer.SnoozeItem

        ' Force to UI thread.
        If Me.InvokeRequired Then

            Me.BeginInvoke(New EventHandler(Of ReminderItemEventArgs)(AddressOf mReminderServer_SnoozeItem), Sender, e)
            Exit Sub

        End If

        ' Only the reminder ID is checked, because the snooze requests never use ItemID.
        With e

            ' Validate the IDs. This will handle the cases in
            ' which other QUAVABEX program items run our OAMobile/Reminder.aspx
            ' to delete pushpin reminders which may not be in our collection.

            If AccGuidHelper.IsValidGuid(.ReminderID, "B") Then

                ' Appointment, Allday, or Task.

                If .IsAppt OrElse .IsAllDay Then

                    ' Set new reminder time on the appointment reminder.

                    If myReminderSnoozeAppt(e) = 0 Then

                        ' After a successful snooze the local entry is removed. The new alarm time
                        ' now lives on the server.
                        mReminderServer.RemoveReminderID(.ReminderID)

                    Else

                        ' Show error message.
                        mReminderServer.ShowMessage(msReminderMessage)
                    End If

                Else

                    ' Set new reminder time on the task reminder.

                    If myReminderSnoozeTask(e) = 0 Then

                        mReminderServer.RemoveReminderID(.ReminderID)

                    Else

                        ' Show error message.
                        mReminderServer.ShowMessage(msReminderMessage)
                    End If

                End If
            Else

                ' Remove the reminder ID from reminders, and ignore this request.
                mReminderServer.RemoveReminderID(.ReminderID)

            End If
        End With

    End Sub

    Private Sub myReminderShowBusyMessage()
        ' Remind user to close the calendar view shown.
        ' Calendar is focused, and reminder notification occurred.
        On Error Resume Next

        ' On Error Resume Next covers the case where the server is already gone.
        mReminderServer.ShowMessage("Please close the open calendar form and try again.")
    End Sub

    ' Dismiss all reminders in the list sent by the server.
    ' Return 0 if successful or an error code.

    Private Function myReminderDismissAll(e As ReminderDismissAllEventArgs) As Integer
        ' Any runtime error jumps to L1. L1 sets a negative code and resumes at L0, so the message
        ' prefix and return value are built in one place.
        On Error GoTo L1
        Dim Ret As Integer

        Dim sSep As String = e.Separator

        Dim bIsAppts As Boolean = False
        Dim bIsTasks As Boolean = False

        Dim asApptIDs() As String = Nothing
        Dim asApptRemIDs() As String = Nothing

        Dim asTaskIDs() As String = Nothing
        Dim asTaskRemIDs() As String = Nothing

        Dim i As Integer
        Dim iMax As Integer

        msReminderMessage = ""

        If Ret = 0 Then
            If sSep.Length = 0 Then

                msReminderMessage = "Invalid Separator"

                Ret = -121

            End If
        End If

        If Ret = 0 Then
            If e.ApptIDs.Length > 0 Then

                ' Have appointments.
                bIsAppts = True

                ' The item IDs and reminder IDs are parallel lists joined by the same separator.
                ' Index i pairs an item with its reminder. Example: "a;b" and "r1;r2" pair a with
                ' r1 and b with r2.
                asApptIDs = Split(e.ApptIDs, sSep)

                asApptRemIDs = Split(e.ApptReminderIDs, sSep)

                ' A count mismatch stops the run before anything is dismissed, so no pair is sent
                ' out of step.
                If asApptIDs.Length <> asApptRemIDs.Length Then

                    msReminderMessage = "Mismatch in Appointment IDs and Reminder IDs"

                    Ret = -122

                End If

            End If
        End If

        If Ret = 0 Then
            If e.TaskIDs.Length > 0 Then

                ' Have tasks.
                bIsTasks = True

                asTaskIDs = Split(e.TaskIDs, sSep)

                asTaskRemIDs = Split(e.TaskReminderIDs, sSep)

                If asTaskIDs.Length <> asTaskRemIDs.Length Then

                    msReminderMessage = "Mismatch in Task IDs and Reminder IDs"

                    Ret = -123

                End If
            End If
        End If

        If Ret = 0 Then
            If bIsAppts Then

                iMax = asApptIDs.Length - 1

                ' The loop stops at the first failure. Reminders already dismissed stay dismissed
                ' and stay removed from the list. If an appointment fails, no task is attempted.
                For i = 0 To iMax

                    ' The reload flag is False here, so the view reloads once at the end and not
                    ' once per item.
                    Ret = myReminderDismissAppt(asApptRemIDs(i), asApptIDs(i), False)

                    If Ret = 0 Then

                        mReminderServer.RemoveReminderID(asApptRemIDs(i))

                    Else

                        ' Errored. Stop.
                        Exit For
                    End If
                Next
            End If
        End If

        If Ret = 0 Then
            If bIsTasks Then

                iMax = asTaskIDs.Length - 1

                For i = 0 To iMax

                    Ret = myReminderDismissTask(asTaskRemIDs(i), asTaskIDs(i), False)

                    If Ret = 0 Then

                        mReminderServer.RemoveReminderID(asTaskRemIDs(i))

                    Else

                        ' Errored. Stop.
                        Exit For
                    End If
                Next
            End If
        End If

        If Ret = 0 Then
            If bIsAppts = True OrElse bIsTasks = True Then

                If mShowMode = mcShow_Day OrElse mShowMode = mcShow_Column OrElse mShowMode = mcShow_Week Then
                    LoadData(calTrio.FocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                End If

            End If
        End If


L0:
        On Error Resume Next
        If Ret <> 0 Then

            ' This prefix is added on top of the one from the inner dismiss call. Example: "Unable
            ' to dismiss all reminders. Unable to dismiss the appointment. " followed by the
            ' server message.
            msReminderMessage = "Unable to dismiss all reminders. " & msReminderMessage

        End If

        myReminderDismissAll = Ret
        Exit Function

L1:
        ' Error occurred. Show error.

        msReminderMessage = Err.Description
        ' Each helper has its own catch code. Dismiss-all and appointment dismiss use -991, task
        ' dismiss uses -992, and the snoozes use -994 and -995. Server failures are -101.
        Ret = -991
        Resume L0


    End Function

    ' Dismiss an appointment reminder.
    ' Return 0 if successful or an error code.

    Private Function myReminderDismissAppt(ReminderID As String, ItemID As String, DoReload As Boolean) As Integer
        On Error GoTo L1
        Dim Ret As Integer

        msReminderMessage = ""

        ' If DoReload = True, load changes into screen.

        If AccGuidHelper.IsValidGuidAndNotNullGuid(ReminderID, "B") Then

            Dim moDismissReminderRequest As New CalItemAppt.DismissReminderRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = System.TimeZoneInfo.Local.Id,
                .ReminderID = ReminderID
                }
            Dim DisApptReq As DorvaZa.CalItemAppt.DismissReminderRequest = moDismissReminderRequest

            Dim moDismissReminder As New OaApiClient.CalItemAppt.DismissReminder(ApiHttpClient.gApiHttpClient)
            ' A nonzero DoAction result means the call failed, and HttpError holds the text shown
            ' to the user.
            If moDismissReminder.DoAction(DisApptReq) <> 0 Then

                ' Error in call to server.
                msReminderMessage = moDismissReminder.HttpError.Message
                Ret = -101

            End If

            If Ret = 0 Then

                If DoReload Then

                    ' Only show modes 0, 4 and 1 reload here. Other modes keep their current data.
                    If mShowMode = mcShow_Day OrElse mShowMode = mcShow_Column OrElse mShowMode = mcShow_Week Then
                        LoadData(calTrio.FocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                    End If

                End If

            End If
        End If

L0:
        On Error Resume Next
        If Ret <> 0 Then

            msReminderMessage = "Unable to dismiss the appointment. " & msReminderMessage

        End If

        myReminderDismissAppt = Ret
        Exit Function

L1:
        ' Error occurred. Show error.

        msReminderMessage = Err.Description
        Ret = -991
        Resume L0


    End Function

    ' Dismiss a task reminder.

    Private Function myReminderDismissTask(ReminderID As String, ItemID As String, DoReload As Boolean) As Integer
        On Error GoTo L1
        Dim Ret As Integer

        msReminderMessage = ""

        ' If DoReload = True, load changes into screen.

        If AccGuidHelper.IsValidGuidAndNotNullGuid(ReminderID, "B") Then
            Dim moDismissReminderRequest As New CalItemTask.DismissReminderRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = System.TimeZoneInfo.Local.Id,
                .ReminderID = ReminderID
                }
            Dim DisTaskReq As DorvaZa.CalItemTask.DismissReminderRequest = moDismissReminderRequest

            Dim moDismissReminder As New OaApiClient.CalItemTask.DismissReminder(ApiHttpClient.gApiHttpClient)
            If moDismissReminder.DoAction(DisTaskReq) <> 0 Then

                ' Error in call to server.
                msReminderMessage = moDismissReminder.HttpError.Message
                Ret = -101

            End If

            If Ret = 0 Then

                If DoReload Then

                    If mShowMode = mcShow_Day OrElse mShowMode = mcShow_Column OrElse mShowMode = mcShow_Week Then
                        LoadData(calTrio.FocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                    End If

                End If

            End If
        End If

L0:
        On Error Resume Next
        If Ret <> 0 Then

            msReminderMessage = "Unable to dismiss the task. " & msReminderMessage

        End If

        myReminderDismissTask = Ret
        Exit Function

L1:
        ' Error occurred. Show error.

        msReminderMessage = Err.Description
        Ret = -992
        Resume L0

    End Function

    ' Snooze an appointment reminder.

    Private Function myReminderSnoozeAppt(e As ReminderItemEventArgs) As Integer
        On Error GoTo L1
        Dim Ret As Integer

        Dim sReminderID As String
        Dim iSnoozeMins As Integer
        Dim iSnoozeDays As Integer

        Dim dRemindTime As DateTime

        msReminderMessage = ""

        ' With Now reads the clock once, so .Date, .Hour and .Minute come from the same instant.
        ' Seconds are dropped. Example: at 14:37:45 a 10 minute snooze gives 14:47:00, and 2 days
        ' gives 14:37:00 two days later. AddMinutes rolls over the hour and day, so 23:55 plus 10
        ' minutes gives 00:05 the next day. If both minutes and days are positive, only the
        ' minutes are used.
        With e

            sReminderID = .ReminderID
            iSnoozeMins = .SnoozeMinutes
            iSnoozeDays = .SnoozeDays

            ' Zero or negative values in both fields are rejected before any server call. A snooze
            ' needs at least one positive amount.
            If iSnoozeMins <= 0 AndAlso iSnoozeDays <= 0 Then

                Ret = -554
                msReminderMessage = "Invalid snooze time specified."

            ElseIf Not AccGuidHelper.IsValidGuidAndNotNullGuid(sReminderID, "B") Then

                Ret = -556
                msReminderMessage = "Invalid snooze ReminderID."

            Else
                ' NO Errors.

                With Now

                    ' Remove seconds and milliseconds.

                    If iSnoozeMins > 0 Then

                        ' Snooze for so many minutes from now.

                        dRemindTime = .Date.AddHours(.Hour).AddMinutes(.Minute + iSnoozeMins)

                    ElseIf iSnoozeDays > 0 Then

                        ' Snooze until same time next day(s).

                        dRemindTime = .Date.AddDays(iSnoozeDays).AddHours(.Hour).AddMinutes(.Minute)

                    End If
                End With

                ' Set reminder time.
                Dim moSnoozeReminderRequest As New CalItemAppt.SnoozeReminderRequest With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = System.TimeZoneInfo.Local.Id,
                    .ReminderID = sReminderID,
                    .NewAlarmDate = DorvaZa.ApiDateHelper.NoTimezoneDateTime(dRemindTime)
                    }
                Dim SnzApptReq As DorvaZa.CalItemAppt.SnoozeReminderRequest = moSnoozeReminderRequest

                Dim moSnoozeReminder As New OaApiClient.CalItemAppt.SnoozeReminder(ApiHttpClient.gApiHttpClient)
                If moSnoozeReminder.DoAction(SnzApptReq) <> 0 Then

                    ' Error in call to server.
                    msReminderMessage = moSnoozeReminder.HttpError.Message
                    Ret = -101

                End If

            End If
        End With

L0:
        On Error Resume Next
        If Ret <> 0 Then

            msReminderMessage = "Unable to snooze the appointment. " & msReminderMessage

        End If

        myReminderSnoozeAppt = Ret
        Exit Function

L1:
        ' Error occurred. Show error.

        msReminderMessage = Err.Description
        Ret = -994
        Resume L0

    End Function

    ' Snooze a task reminder.

    Private Function myReminderSnoozeTask(e As ReminderItemEventArgs) As Integer
        On Error GoTo L1
        Dim Ret As Integer

        Dim sReminderID As String
        Dim iSnoozeMins As Integer
        Dim iSnoozeDays As Integer

        Dim dRemindTime As DateTime

        msReminderMessage = ""

        ' Same time rule as for appointments. The clock is read once, seconds are dropped, and
        ' minutes take priority over days. Example: 09:58:30 plus 5 minutes gives 10:03:00.
        With e
            sReminderID = .ReminderID
            iSnoozeMins = .SnoozeMinutes
            iSnoozeDays = .SnoozeDays

            If iSnoozeMins <= 0 AndAlso iSnoozeDays <= 0 Then

                Ret = -555
                msReminderMessage = "Invalid snooze time specified."

            ElseIf Not AccGuidHelper.IsValidGuidAndNotNullGuid(sReminderID, "B") Then

                Ret = -556
                msReminderMessage = "Invalid snooze ReminderID."

            Else
                ' NO Errors.

                With Now

                    ' Remove seconds and milliseconds.

                    If iSnoozeMins > 0 Then

                        ' Snooze for so many minutes from now.

                        dRemindTime = .Date.AddHours(.Hour).AddMinutes(.Minute + iSnoozeMins)

                    ElseIf iSnoozeDays > 0 Then

                        ' Snooze until same time next day(s).

                        dRemindTime = .Date.AddDays(iSnoozeDays).AddHours(.Hour).AddMinutes(.Minute)

                    End If
                End With

                ' Set reminder time.
                Dim moSnoozeReminderRequest As New CalItemTask.SnoozeReminderRequest With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = System.TimeZoneInfo.Local.Id,
                    .ReminderID = sReminderID,
                    .NewAlarmDate = DorvaZa.ApiDateHelper.NoTimezoneDateTime(dRemindTime)
                    }
                Dim SnzTaskReq As DorvaZa.CalItemTask.SnoozeReminderRequest = moSnoozeReminderRequest

                Dim moSnoozeReminder As New OaApiClient.CalItemTask.SnoozeReminder(ApiHttpClient.gApiHttpClient)
                If moSnoozeReminder.DoAction(SnzTaskReq) <> 0 Then

                    ' Error in call to server.
                    msReminderMessage = moSnoozeReminder.HttpError.Message
                    Ret = -101

                End If

            End If
        End With

L0:
        On Error Resume Next
        If Ret <> 0 Then

            msReminderMessage = "Unable to snooze the task. " & msReminderMessage

        End If

        myReminderSnoozeTask = Ret
        Exit Function

L1:
        ' Error occurred. Show error.

        msReminderMessage = Err.Description
        Ret = -995
        Resume L0

    End Function

#End Region

#Region " My Size Screen "

    Private Sub mySizeToolStrip(pToolStrip As ToolStrip)
        ' Set size of toolstrip controls.

        ' Throw the exception, so we can handle it in mySizeScreen()

        Dim oSizeButton As Drawing.Size

        Try
            If mbSizeIsBig Then

                ' When big, both the image size and the button size grow by the adjust constant.
                ' Example: normal 16 and 23 become 26 and 33.
                pToolStrip.ImageScalingSize = New Drawing.Size(miSizeNormal_Toolbar + miSizeAdjust_Toolbar,
                                                               miSizeNormal_Toolbar + miSizeAdjust_Toolbar)
                oSizeButton = New Drawing.Size(miSizeNormal_ToolButton + miSizeAdjust_Toolbar,
                                               miSizeNormal_ToolButton + miSizeAdjust_Toolbar)

            Else

                pToolStrip.ImageScalingSize = New Drawing.Size(miSizeNormal_Toolbar, miSizeNormal_Toolbar)
                oSizeButton = New Drawing.Size(miSizeNormal_ToolButton, miSizeNormal_ToolButton)

            End If

            ' Only buttons and drop-down buttons are resized. Separators, labels and other items
            ' keep their size.
            For Each ob As Object In pToolStrip.Items
                If TypeOf ob Is ToolStripButton Then
                    DirectCast(ob, ToolStripButton).Size = oSizeButton

                ElseIf TypeOf ob Is ToolStripDropDownButton Then
                    DirectCast(ob, ToolStripDropDownButton).Size = oSizeButton
                End If
            Next

        Catch ex As Exception
            ' Rethrown so the caller reports the failure in a single message.
            Throw
        End Try

    End Sub

    Private Sub mySizeScreen()
        Try

            ' Size the toolstrip.

            mySizeToolStrip(Toolbar1)

            ' Size the menustrip font.
            Dim ofont As System.Drawing.Font
            If mbSizeIsBig Then
                ' The menu keeps its font family and changes only the point size: 11 when big, 9
                ' otherwise.
                ofont = New Drawing.Font(MainMenu1.Font.FontFamily, 11)
            Else
                ofont = New Drawing.Font(MainMenu1.Font.FontFamily, 9)
            End If

            MainMenu1.Font = ofont
        Catch ex As Exception
            mMainCal2.oaMsgBox(Me, "Unable to resize: " & ex.ToString)
        End Try
    End Sub

    Private Sub tsbTouchScreen_Click(sender As Object, e As EventArgs) Handles tsbTouchScreen.Click
        ' Each click flips between normal and big sizes and applies the change at once.
        mbSizeIsBig = Not mbSizeIsBig
        mySizeScreen()
    End Sub

#End Region

#Region " Toolbar "

    Private Sub tsbNewTask_Click(sender As Object, e As EventArgs) Handles tsbNewTask.Click
        NewTaskNet(Me, calTrio.FocusDate, -1, "", Nothing)
    End Sub

    Private Sub tsbNewAppt_Click(sender As Object, e As EventArgs) Handles tsbNewAppt.Click
        ' New timed appointments start at 09:00 on the focused date. All-day items below take the
        ' focused date as it is.
        NewApptNet(Me, calTrio.FocusDate.Date.AddHours(9), False, -1, "", Nothing)
    End Sub

    Private Sub tsbNewAllDay_Click(sender As Object, e As EventArgs) Handles tsbNewAllDay.Click
        NewApptNet(Me, calTrio.FocusDate, True, -1, "", Nothing)
    End Sub

    Private Sub tsbPrintDay_Click(sender As Object, e As EventArgs) Handles tsbPrintDay.Click
        PrintDateRange(Me, True)
    End Sub

    Private Sub tsbViewDay_Click(sender As Object, e As EventArgs) Handles tsbViewDay.Click
        GotoDayViewAll()
    End Sub

    Private Sub tsbViewWeek_Click(sender As Object, e As EventArgs) Handles tsbViewWeek.Click
        GotoWeekView()
    End Sub

    Private Sub tsbViewMonth_Click(sender As Object, e As EventArgs) Handles tsbViewMonth.Click
        GotoMonthView()
    End Sub

    Private Sub tsbViewYear_Click(sender As Object, e As EventArgs) Handles tsbViewYear.Click
        GotoYearView()
    End Sub

    Private Sub tsbPhoneBook_Click(sender As Object, e As EventArgs) Handles tsbPhoneBook.Click
        MyShowPhoneBook(False)
    End Sub

    Private Sub tsbCategory_Click(sender As Object, e As EventArgs) Handles tsbCategory.Click

        ' The button toggles the panel. A second click hides it without recomputing its position.
        If Me.rbWebCat.Visible Then

            Me.rbWebCat.Visible = False

        Else

            ' Find top left of toolstrip item.
            Dim X As Integer
            Dim oIt As Object
            X = 0

            ' X is the item's left edge in form coordinates: the toolbar's Left plus the widths of
            ' the buttons and separators before tsbCategory. Other item types such as drop-down
            ' buttons or labels are not counted. Example: Left 0, three 23 px buttons and a 6 px
            ' separator give X = 75.
            X = Toolbar1.Left
            For Each oIt In Toolbar1.Items
                ' This is a reference comparison, so the loop stops at this exact button instance.
                If oIt Is CType(tsbCategory, Object) Then
                    Exit For
                Else
                    If TypeOf oIt Is ToolStripButton Then
                        Dim oTSB As ToolStripButton = CType(oIt, ToolStripButton)
                        X = X + oTSB.Width
                    ElseIf TypeOf oIt Is ToolStripSeparator Then
                        Dim oTSS As ToolStripSeparator = CType(oIt, ToolStripSeparator)
                        X = X + oTSS.Width
                    End If
                End If
            Next

            With rbWebCat
                ' The panel opens directly under the toolbar, aligned with the category button, at
                ' a fixed 300 px width.
                .Top = Toolbar1.Top + Toolbar1.Height
                .Left = X
                .Width = 300

                ' Ok to show it.
                ShowCalCats(DefaultShowIndex())

                ' Set to visible.
                .Visible = True
                ' BringToFront keeps the panel above the calendar controls it overlaps.
                .BringToFront()

            End With

        End If


    End Sub

    Private Sub tsbSwitchScreen_Click(sender As Object, e As EventArgs) Handles tsbSwitchScreen.Click
        ' Send windows keys to switch screens.
        Try
            ' Any failure while sending the keys is ignored.
            KeyboardSend.SwitchScreens()
        Catch
        End Try
    End Sub

#End Region

#Region " Validate Session Using Async "

    ' Call on login.

    Public Sub StartValidateSession()
        Try

            mValidateSession = New AccSessionValidateControl

            ' The shutoff toolstrip and label are passed in so the validator can show the log off
            ' countdown on this form.
            mValidateSession.StartValidateSession(Me, Me.toolstripShutoff, Me.tslShutoff,
                                                  gSessionWeb.SessionID,
                                                  gSessionWeb.AccountID,
                                                  gSessionWeb.UserID,
                                                  gSessionWeb.IsQuavabexAccount)
        Catch

        End Try
    End Sub

    Public Sub StopValidateSession()
        Try

            If mValidateSession IsNot Nothing Then
                ' Stopped before the reference is dropped. Errors are ignored, so a second stop is
                ' harmless.
                mValidateSession.StopValidateSession()
                mValidateSession = Nothing
            End If
        Catch

        End Try
    End Sub

#End Region

#Region " Midnight Timer "

    Public Sub SetMidnightTimer()
        Try

            ' Stop any current timer.
            timerMidnight.Enabled = False

            ' Set timer to trigger at Midnight + x seconds

            Dim dNow As DateTime = DateTime.Now

            ' This may be off since daylight savings switch, so check
            ' when it triggers next time.

            Dim iMS As Integer = CInt((dNow.AddDays(1).Date - dNow).TotalMilliseconds)

            ' Add 10 seconds after midnight.

            iMS = iMS + 10000

            ' iMS is the time left until the next local midnight plus 10 s. It drops below 20 s
            ' only when fewer than 10 s remain before midnight. Example: at 23:59:55 it is 5,000 +
            ' 10,000 = 15,000, so 20,000 is used and the tick lands at 00:00:15. At 10:00:00 it is
            ' 50,400,000 + 10,000 = 50,410,000. A full day is about 86.4 million ms, so the value
            ' fits in an Integer.
            If iMS < 20000 Then

                ' Min after today's midnight is 20s.

                timerMidnight.Interval = 20000

            Else

                ' Each time timer fires, check when next midnight is.
                ' could be off due to daylight savings switch.

                timerMidnight.Interval = iMS

            End If

            ' Start the timer.
            timerMidnight.Enabled = True
        Catch

        End Try

    End Sub

    Private Sub timerMidnight_Tick(sender As Object, e As EventArgs) Handles timerMidnight.Tick
        ' Any exception is swallowed. If it happens before SetMidnightTimer, the timer stays
        ' disabled.
        Try

            ' The timer is stopped first so it cannot fire again at the old interval.
            ' SetMidnightTimer below arms it again.
            timerMidnight.Enabled = False

            ' Modes 1, 2 and 3 do nothing here and only re-arm the timer.
            Select Case mShowMode
                Case mcShow_Week
                Case mcShow_Month
                Case mcShow_Year

                Case Else
                    ' Check the date of the first day in view.

                    Dim mlastDate As Date = mViewDay(0).ViewDate.Date

                    ' The view moves forward only when its first day is yesterday. A user who
                    ' navigated to another date keeps that date.
                    If mlastDate = Date.Now.Date.AddDays(-1) Then

                        Dim currentDate As Date = Now.Date

                        SetFocusDate(currentDate, True)

                    End If

            End Select

            ' restart the timer
            SetMidnightTimer()

        Catch

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' The setting is flipped first, then the current view is redrawn with it. Errors are ignored.
    ''' </summary>
    Private Sub mnuFontSize_Click(sender As Object, e As EventArgs) Handles mnuFontSize.Click
        Try

            ' toggle the font size
            gCalUserSettings.UseSmallFont = Not (gCalUserSettings.UseSmallFont)

            ' refresh the current view
            RefreshView()

        Catch
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' My Account right clicks on OAMobile
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuMyAccount_Click(sender As Object, e As EventArgs) Handles mnuMyAccount.Click

        OAMobileMyAccount()

    End Sub


End Class
End Namespace
