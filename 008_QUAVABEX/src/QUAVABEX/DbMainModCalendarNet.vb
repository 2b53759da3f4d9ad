Namespace QUAVABEX
Module DbMainModCalendarNet

    ''' <summary>
    ''' Shows the new-action chooser, creates a task or appointment, can open its edit form, then
    ''' refreshes the dashboard and notifies the calendar. Returns 0 on success, -101 on an
    ''' exception, or the helper's nonzero code.
    ''' </summary>
    Public Function NewActionNet(ByVal mainform As DbmainFrm) As Integer
        'PURPOSE: Use Oa Calendar's new APIs to launch New Appointment and New Task forms
        '         Switch to Calendar and jumpt to the appropriate day, depending on sync status
        '         Windows form returned by API is sized at whatever size it was when last closed
        '         NOTE: One hint of commmunication problem like this is when code freezes without any error...nothing you can do
        'RETURN: 0=success, else failed
        Dim iReturn As Integer
        Dim sReturnMsg As String = ""

        Dim bBusyFlag As Boolean = MAIN1.gbBusyOn()
        Try

            'INPUT: If you start directly in one mode, you won't be able to switch...that would involve calling api twice with each wasting time
            Dim ins As New FormModels.CalNewAction

            Dim isAction As Boolean = False
            ' The results are read from ins rather than from the form, so they are still available
            ' after Using disposes the dialog.
            Using frm As New CalNewActionForm

                'SETUP: Initial setup of the form, call this before making any call to form other than .ShowDialog
                iReturn = frm.SetupForm(ins)
                If iReturn <> 0 Then
                    sReturnMsg = frm.ErrorDescription
                Else

                    '.................................................................
                    'SHOW using owner
                    frm.ShowDialog(mainform)

                    'RESULTS: Look at the results
                    '         Logic added to choose and start either a task or appointment for backwards-compatibility with this command
                    isAction = (ins.Result_NewAllDay OrElse ins.Result_NewAppt OrElse ins.Result_NewTask)

                End If
            End Using

            Dim sID As String = Nothing
            Dim dNewDate As Date

            '.................................................................
            'RESULT: New task (can select New Appt and New Task options, but not both)
            If iReturn = 0 Then
                Dim doEditNewTask As Boolean         'do edit form immediately
                Dim doSavedNewTask As Boolean

                ' If nothing was chosen, iReturn stays 0 and doSavedNewTask stays False, so the
                ' function returns 0 with nothing created or sent.
                If isAction = True Then
                    ' The new item is linked to the entry currently shown in the search results.
                    Dim sEntryID As String = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                    ' The task option wins. Any other choice, including all-day, goes to the
                    ' appointment path with Result_NewAllDay passed as its all-day flag.
                    If ins.Result_NewTask = True Then
                        Dim hTaskNew As New CalNewTaskHelper
                        iReturn = hTaskNew.NewTask(mainform, Date.Now.Date, "", "", "", sEntryID)
                        If iReturn <> 0 Then
                            sReturnMsg = hTaskNew.ErrorDescription
                        Else
                            sID = hTaskNew.TaskID
                            dNewDate = hTaskNew.StartDate
                            doSavedNewTask = hTaskNew.IsSaved
                            doEditNewTask = hTaskNew.DoEdit
                        End If

                    Else
                        Dim hApptNew As New CalNewApptHelper
                        ' The appointment starts today at 09:00, since Date.Now.Date is midnight
                        ' and 9 hours are added.
                        iReturn = hApptNew.NewAppt(mainform, ins.Result_NewAllDay, Date.Now.Date.AddHours(9), "", "", "", sEntryID, False, 30, False)
                        If iReturn <> 0 Then
                            sReturnMsg = hApptNew.ErrorDescription
                        Else
                            sID = hApptNew.ApptID
                            dNewDate = hApptNew.StartDate
                            doSavedNewTask = hApptNew.IsSaved
                            doEditNewTask = hApptNew.DoEdit
                        End If
                    End If
                End If

                If iReturn = 0 Then
                    If doSavedNewTask = True Then
                        'Edit New Task Unless Associated With an Account
                        If doEditNewTask = True Then
                            'Desktop can flip to another web page during init that won't finish loading on current record because new one is requested before activity complete
                            'Need to do this immediately after user returns from edit to fix the problem where loading stops on the web calendar
                            If ins.Result_NewTask = True Then
                                ' EditTaskNet and EditApptNet send their own edit message if the
                                ' item changed. A nonzero return from them also skips the refresh
                                ' and the "new" message below, even though the item is already
                                ' saved.
                                iReturn = EditTaskNet(mainform, sID)
                            Else
                                iReturn = EditApptNet(mainform, sID)
                            End If
                        End If
                    End If
                End If

                If iReturn = 0 Then
                    If doSavedNewTask = True Then
                        DbMainModDashboard.RefreshPersonalDashboardPanel2(mainform, "contactactions", "")
                        ' The recipient key is CurrentUserID followed directly by HTMLActionUid,
                        ' and the date uses the current culture's short format. Both must match
                        ' what the calendar listens for.
                        SendMessageToCalendar(If(ins.Result_NewTask, "tasknew", "apptnew"), mainform.CurrentUserID & AccPBGlobals.gPBUserSettings.HTMLActionUid, sID, dNewDate.ToString("d"))
                    End If
                End If
            End If

        Catch ex As Exception
            iReturn = -101
            sReturnMsg = "Error in NewActionNet" & System.Environment.NewLine & ex.ToString
        End Try

        If Not String.IsNullOrWhiteSpace(sReturnMsg) Then
            MAIN1.oaMsgBox(mainform, sReturnMsg, "")
        End If

        MAIN1.gBusyOff(bBusyFlag)

        ' Focus returns to panelSR on every path, including failures.
        mainform.ActiveControl = mainform.panelSR

        Return iReturn

    End Function

    ''' <summary>
    ''' Returns 0 on success or -101 on an exception. Errors are shown here rather than returned as
    ''' text.
    ''' </summary>
    Public Function EditTaskNet(ByVal mainform As DbmainFrm, ByVal sTaskID As String, Optional ByRef bIsChanged As Boolean = False) As Integer
        '1: Use Oa Calendar's new APIs to launch Edit Taskform
        '2: Windows form returned by API is sized at whatever size it was when last closed
        'NOTE: tasks are calendar only items,, not in Global space, so task ID pertains to current database profile only
        'NOTE: Notice that you can reuse the same Oa object for multiple instances in cases like this where thsi is called
        'from within an event handler in the main dashboard in response to going to the web calendar and coming back to desktop
        'RETURN: 0=success, else failed
        Dim iReturn As Integer

        Dim bBusyFlag As Boolean = MAIN1.gbBusyOn()
        Dim dNewDate As Date
        Try
            ' This is reset before anything can throw, so the caller sees False after a failure.
            bIsChanged = False

            'INPUT: Set task ID
            Dim hTheTask As New CalEditTaskHelper

            '.................................................................
            'SHOW using owner
            iReturn = hTheTask.EditTask(mainform, sTaskID, True)

            'RESULTS
            If iReturn <> 0 Then
                MAIN1.oaMsgBox(mainform, hTheTask.ErrorDescription, "")

            Else
                ' A delete counts as a change too, so the calendar is still notified.
                bIsChanged = (hTheTask.IsSaved Or hTheTask.IsDeleted)
                dNewDate = hTheTask.NewStartDate

            End If

            If bIsChanged Then
                ' dNewDate is only read when bIsChanged is True, which happens only after a
                ' successful EditTask.
                SendMessageToCalendar("taskedit", mainform.CurrentUserID & AccPBGlobals.gPBUserSettings.HTMLActionUid, sTaskID, dNewDate.ToString("d"))
            End If

        Catch ex As Exception
            iReturn = -101
            MAIN1.oaMsgBox(mainform, "Error in EditTaskNet" & System.Environment.NewLine & ex.ToString, "")
        End Try

        MAIN1.gBusyOff(bBusyFlag)

        mainform.ActiveControl = mainform.panelSR

        Return iReturn
    End Function

    ''' <summary>
    ''' Same flow and return codes as EditTaskNet, but for appointments.
    ''' </summary>
    Public Function EditApptNet(ByVal mainform As DbmainFrm, ByVal sApptID As String, Optional ByRef bIsChanged As Boolean = False) As Integer
        '1: Use Oa Calendar's new APIs to launch Edit Apptform
        '2: Windows form returned by API is sized at whatever size it was when last closed
        'RETURN: 0=success, else failed
        Dim iReturn As Integer

        Dim bBusyFlag As Boolean = MAIN1.gbBusyOn()
        Dim dNewDate As Date
        Try
            bIsChanged = False

            'INPUT: Set appt ID
            Dim hTheAppt As New CalEditApptHelper

            '.................................................................
            'SHOW using owner
            iReturn = hTheAppt.EditAppt(mainform, sApptID, False, False, AccCalGlobals.gCalUserSettings.Show24HourClock, AccCalGlobals.gCalUserSettings.ApptDuration) 'show as all day, does not matter if saved

            'RESULTS
            If iReturn <> 0 Then
                MAIN1.oaMsgBox(mainform, hTheAppt.ErrorDescription, "")

            Else
                ' A delete counts as a change too, so the calendar is still notified.
                bIsChanged = (hTheAppt.IsSaved Or hTheAppt.IsDeleted)
                dNewDate = hTheAppt.NewStartDate

            End If

            If bIsChanged Then
                SendMessageToCalendar("apptedit", mainform.CurrentUserID & AccPBGlobals.gPBUserSettings.HTMLActionUid, sApptID, dNewDate.ToString("d"))
            End If

        Catch ex As Exception
            iReturn = -101
            MAIN1.oaMsgBox(mainform, "Error in EditApptNet" & System.Environment.NewLine & ex.ToString, "")
        End Try

        MAIN1.gBusyOff(bBusyFlag)

        mainform.ActiveControl = mainform.panelSR

        Return iReturn
    End Function

End Module

'Messages from Desktop to Calendar
Module DbMainModCalSendMsg
    Public Sub ShowActionsDay(ByVal mainform As DbmainFrm)
        ' Errors are skipped rather than raised, and gBusyOff is still reached.
        On Error Resume Next
        ' Returning before gbBusyOn leaves the busy state untouched.
        If AccLogin4.gFeatureStatus.IsDisableStartCalendar = True Then Return

        Dim bBusyFlag As Boolean = MAIN1.gbBusyOn()

        Dim bIsCalendarActive As Boolean = AccAppHelper.StartCalendar(False)
        ' "showtoday" is sent only when StartCalendar returns False. The key is CurrentUserID
        ' alone, without HTMLActionUid.
        If bIsCalendarActive = False Then
            SendMessageToCalendar("showtoday", mainform.CurrentUserID)
        End If
        MAIN1.gBusyOff(bBusyFlag)
    End Sub

    Public Sub ShowActionsDate(ByVal mainform As DbmainFrm, ByVal sDate As String)
        On Error Resume Next
        If AccLogin4.gFeatureStatus.IsDisableStartCalendar = True Then Return

        Dim bBusyFlag As Boolean = MAIN1.gbBusyOn()
        ' The return value is ignored here, so "showdate" is always sent. sDate is passed on
        ' unchanged.
        AccAppHelper.StartCalendar(False)

        SendMessageToCalendar("showdate", mainform.CurrentUserID, sDate)

        MAIN1.gBusyOff(bBusyFlag)
    End Sub

    ''' <summary>
    ''' This is fire-and-forget. The NoWait call plus On Error Resume Next mean the caller never
    ''' learns of a failure. Unused parameters go out as "".
    ''' </summary>
    Public Sub SendMessageToCalendar(ByVal sMessage As String, Optional ByVal sParam1 As String = "", Optional ByVal sParam2 As String = "", Optional ByVal sParam3 As String = "")
        On Error Resume Next
        'PURPOSE: Send message to calendar by way of messaging server
        '         Be aware that the sender against a particular recipient have to match what the recipient is listening to
        '         Not all of the messages are party specific, but most are. You have to figure out how to
        '         distingua to among multiple instances of each desktop and calendar application running on the same machine
        '         Most application use Win Username as the first part of the code, followed by a unique ID
        '         Most applications use browser URL as their ID so that you can notify all applications a particular browser instance is pointing to
        Dim hSendMessage As New AccPipeClientToCal
        Call hSendMessage.SendMessageNoWait(sMessage, ApiCredentials.gApiUid, sParam1, sParam2, sParam3)
    End Sub

End Module
End Namespace
