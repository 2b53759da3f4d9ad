' Runs task commands from the main calendar form: creating, editing, deleting, copying to the
' clipboard, setting priority or done state, moving or copying, linking a contact and reassigning.
' Every function reads mMainCal2.bCalBusyOn on entry and passes it to CalBusyOff after its Try
' block, returns 0 on success and -101 when an exception is caught, and shows errors with
' oaMsgBox. The direct API calls fill a request with the global aid, sid and local time zone ID
' and run DoAction on the shared gApiHttpClient. A saved change reloads the form from
' calTrio.FocusDate. New, edit and reassign chain into each other through their helpers' DoEdit
' and DoReassign flags.
Imports OaApiClient.CalItemTask
Imports DorvaZa
Imports DorvaZa.CalItemTask

Namespace QUAVABEX
Public Module FrmAccCalMainModTaskNet
    ''' <summary>
    ''' Creates a task through CalNewTaskHelper, reloads the form when the helper reports a save,
    ''' and opens the new task for editing when the helper asks for it. In that case the return
    ''' value is EditTaskNet's result, not the helper's.
    ''' </summary>
    Public Function NewTaskNet(mainform As frmAccCalMain, dStartDate As Date, Optional iShowIndex As Integer = -1, Optional sAssignTo As String = "", Optional sEntryID As String = Nothing) As Integer
        ' redo a new task CopyTask without the email version and then call a generic Edit function
        Dim iRet As Integer ' zero means no error
        ' The busy state is read before any work and handed to CalBusyOff after the Try block, so
        ' the call happens even when an exception was caught. Nested calls such as EditTaskNet
        ' each do the same with the state they see on entry.
        Dim bBusy As Boolean = mMainCal2.bCalBusyOn
        Try
            ' A start date before 1900, such as the default Date of 1 January 0001, skips all
            ' work, and the function returns 0 without showing any dialog.
            If dStartDate.Year >= 1900 Then
                mainform.rbWebCat.Visible = False
                mainform.Activate()

                ' The optional index defaults to -1, so any negative value falls back to the
                ' form's default show index.
                If iShowIndex < 0 Then iShowIndex = mainform.DefaultShowIndex
                ' An empty assignee is filled from msShowUids at that index. A Nothing value would
                ' throw on .Length here and end in the -101 path.
                If sAssignTo.Length = 0 Then sAssignTo = mainform.msShowUids(iShowIndex)

                ' The focus date is captured before the helper runs, so the reload uses the date
                ' that was in focus when the command started.
                Dim dLoadStartDate As Date = mainform.calTrio.FocusDate

                Dim newTaskHelper As New CalNewTaskHelper()

                iRet = newTaskHelper.NewTask(mainform, dStartDate, sAssignTo, "", "", sEntryID)

                ' A nonzero helper result means failure, and the helper's ErrorDescription is
                ' shown instead of the exception text used by the Catch block.
                If iRet <> 0 Then
                    mMainCal2.oaMsgBox(mainform, newTaskHelper.ErrorDescription)
                Else
                    ' Nothing is reloaded unless the helper saved, so a cancelled dialog leaves
                    ' the screen as it was.
                    If newTaskHelper.IsSaved Then
                        mainform.LoadData(dLoadStartDate, True)

                        ' The edit uses the helper's TaskID, so it works on the task just created.
                        If newTaskHelper.DoEdit Then
                            iRet = EditTaskNet(mainform, newTaskHelper.TaskID, iShowIndex)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' -101 is the error code every function in this module uses for a caught exception.
            iRet = -101
            mMainCal2.oaMsgBox(mainform, "Error in NewTaskNet" & Environment.NewLine & ex.ToString)

        End Try
        mMainCal2.CalBusyOff(bBusy)

        Return iRet
    End Function


    ''' <summary>
    ''' Opens a task in CalEditTaskHelper and reloads when it was saved or deleted. If the helper
    ''' sets DoReassign, control passes to ReassignTaskNet, whose result becomes the return value.
    ''' </summary>
    Public Function EditTaskNet(mainform As frmAccCalMain, sTaskID As String, Optional iShowIndex As Integer = -1) As Integer
        ' redo a new task CopyTask without the email version and with different error message
        Dim iRet As Integer ' zero means no error
        Dim bBusy As Boolean = mMainCal2.bCalBusyOn

        Try
            mainform.rbWebCat.Visible = False
            mainform.Activate()

            ' The show index is not used by the edit itself; it is only forwarded to
            ' ReassignTaskNet and from there back to EditTaskNet.
            If iShowIndex < 0 Then iShowIndex = mainform.DefaultShowIndex

            Dim dLoadStartDate As Date = mainform.calTrio.FocusDate

            Dim editTaskHelper As New CalEditTaskHelper()

            iRet = editTaskHelper.EditTask(mainform, sTaskID, True)

            If iRet <> 0 Then
                mMainCal2.oaMsgBox(mainform, editTaskHelper.ErrorDescription)
            Else
                ' A deleted task also needs a reload so that it disappears from the view.
                If editTaskHelper.IsSaved OrElse editTaskHelper.IsDeleted Then
                    mainform.LoadData(dLoadStartDate, True)
                End If

                ' This check runs whether or not anything was saved. ReassignTaskNet can call
                ' EditTaskNet again, so the two alternate for as long as the helpers keep setting
                ' these flags.
                If editTaskHelper.DoReassign Then
                    ' Nothing is passed as the new assignee, so no assignee is preset for the
                    ' reassign helper.
                    iRet = ReassignTaskNet(mainform, sTaskID, Nothing, iShowIndex)
                End If

            End If

        Catch ex As Exception
            iRet = -101
            mMainCal2.oaMsgBox(mainform, "Error in EditTaskNet" & Environment.NewLine & ex.ToString)

        End Try
        mMainCal2.CalBusyOff(bBusy)

        Return iRet
    End Function


    ''' <summary>
    ''' Deletes a task by ID, optionally after a Yes/No prompt, and reloads unless bRefreshScreen is
    ''' False. Errors are gathered in sError and shown only after the cursor has been restored.
    ''' </summary>
    Public Function DeleteTaskNet(mainform As frmAccCalMain, sTaskID As String, Optional bAskFirst As Boolean = True, Optional bRefreshScreen As Boolean = True) As Integer
        Dim iRet As Integer ' zero means no error
        Dim sError As String = ""
        Dim bBusy As Boolean = mMainCal2.bCalBusyOn
        Dim bChgCursor As Boolean


        Try
            Dim bDoDelete As Boolean
            If bAskFirst Then
                ' Answering No leaves bDoDelete False, so the function returns 0 without calling
                ' the API.
                bDoDelete = modMsgBox.ShowMsgBoxYesNoSmall(mainform, Environment.NewLine & "Are you sure you want to DELETE the task?", "Delete Task", True, False, False, False)
            Else
                bDoDelete = True
            End If

            If bDoDelete Then
                ' The ?. operator yields Nothing when there is no current cursor, and If treats
                ' that as False. The wait cursor is set only over a default cursor, and bChgCursor
                ' records that this function changed it so that only this function resets it.
                If Cursor.Current?.Equals(Cursors.Default) Then
                    bChgCursor = True
                    Cursor.Current = Cursors.WaitCursor
                End If

                Dim bIsDeleted = False

                ' sError goes into the call, and the message box at the end shows it if it is no
                ' longer blank afterwards.
                Dim oResult = ApiCalEditTaskDelete.DeleteTask(sTaskID, sError)

                ' A missing result counts as failure (-101) even without an exception. A result
                ' whose IsDeleted is False returns 0 without a reload.
                If oResult Is Nothing Then
                    iRet = -101
                Else
                    bIsDeleted = oResult.IsDeleted
                End If

                If iRet = 0 Then
                    If bIsDeleted Then
                        ' With bRefreshScreen False no reload happens, even after a successful
                        ' delete, so the caller must refresh the view itself.
                        If bRefreshScreen Then
                            mainform.LoadData(mainform.calTrio.FocusDate, True)
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            iRet = -101
            sError = "Error in DeleteTaskNet" & Environment.NewLine & ex.ToString
        End Try

        ' The cursor is reset before the error message box opens, so the message is not shown
        ' under a wait cursor.
        If bChgCursor Then Cursor.Current = Cursors.Default

        If Not String.IsNullOrWhiteSpace(sError) Then
            mMainCal2.oaMsgBox(mainform, sError)
        End If

        mMainCal2.CalBusyOff(bBusy)

        Return iRet
    End Function


    ''' <summary>
    ''' Asks the server to format the task as text in the local time zone and puts that text on the
    ''' clipboard. A missing result or a denied permission leaves the clipboard untouched and still
    ''' returns 0.
    ''' </summary>
    Public Function CopyTaskToClipboardNet(mainform As frmAccCalMain, sTaskID As String) As Integer
        Dim iRet As Integer ' zero means no error
        Dim sError As String = ""
        Dim bBusy As Boolean = mMainCal2.bCalBusyOn
        Dim bChgCursor As Boolean

        Try

            If Cursor.Current IsNot Nothing AndAlso Cursor.Current.Equals(Cursors.Default) Then
                bChgCursor = True
                Cursor.Current = Cursors.WaitCursor
            End If

            Dim sTextString As String = Nothing

            Dim oFormatRequest As New FormatAsTextRequest()
            oFormatRequest.aid = ApiCredentials.gApiAid
            oFormatRequest.sid = ApiCredentials.gApiSid
            oFormatRequest.tzid = TimeZoneInfo.Local.Id
            oFormatRequest.TaskID = sTaskID

            Dim oFormat As New FormatAsText(ApiHttpClient.gApiHttpClient)

            Dim lRet As Long = oFormat.DoAction(oFormatRequest)

            ' A nonzero DoAction result is turned into an exception, so the single Catch block
            ' builds the message and sets -101.
            If lRet <> 0 Then
                Throw New Exception(oFormat.HttpError.Message)
            End If

            Dim oResult As FormatAsTextResult = oFormat.ResultObject
            ' PermissionDenied is checked before FormattedText is read, so denied tasks never
            ' reach the clipboard.
            If oResult IsNot Nothing AndAlso Not oResult.PermissionDenied Then
                sTextString = oResult.FormattedText
            End If

            If sTextString IsNot Nothing Then
                ' The clipboard is cleared first, so only the new text remains on it.
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText(sTextString)
            End If

        Catch ex As Exception
            iRet = -101
            sError = "Error in CopyTaskToClipboardNet" & Environment.NewLine & ex.ToString
        End Try

        If bChgCursor Then Cursor.Current = Cursors.Default

        If Not String.IsNullOrWhiteSpace(sError) Then
            mMainCal2.oaMsgBox(mainform, sError)
        End If

        mMainCal2.CalBusyOff(bBusy)

        Return iRet ' 0 = OK etc
    End Function


    ''' <summary>
    ''' Sends a priority-only update and reloads when the server reports it saved. An ID that fails
    ''' the GUID check skips everything and returns 0.
    ''' </summary>
    Public Function SetTaskPriorityNet(mainform As frmAccCalMain, sTaskID As String, bSetToHigh As Boolean, bSetToLow As Boolean) As Integer
        Dim iRet As Integer ' zero means no error
        Dim sError As String = ""
        Dim bBusy As Boolean = mMainCal2.bCalBusyOn
        Dim bChgCursor As Boolean
        Dim bIsSaved As Boolean
        Try

            If AccGuidHelper.IsValidGuidAndNotNullGuid(sTaskID, "B") Then

                If Cursor.Current IsNot Nothing AndAlso Cursor.Current.Equals(Cursors.Default) Then
                    bChgCursor = True
                    Cursor.Current = Cursors.WaitCursor
                End If

                Dim oUpdateRequest As New UpdateRequest()
                oUpdateRequest.aid = ApiCredentials.gApiAid
                oUpdateRequest.sid = ApiCredentials.gApiSid
                oUpdateRequest.tzid = TimeZoneInfo.Local.Id
                oUpdateRequest.TaskID = sTaskID
                ' UpdateRequest carries separate flags that say which fields to change. Here
                ' priority is changed and the done state is left alone; SetTaskIsDoneNet uses the
                ' opposite pair.
                oUpdateRequest.SetPriority = True
                oUpdateRequest.Priority = 0
                oUpdateRequest.SetIsDone = False

                ' High takes precedence: High = True gives 1 whatever Low is, High False with Low
                ' True gives -1, and both False keeps 0.
                If bSetToHigh Then
                    oUpdateRequest.Priority = 1
                ElseIf bSetToLow Then
                    oUpdateRequest.Priority = -1
                End If

                Dim oUpdate As New Update(ApiHttpClient.gApiHttpClient)

                Dim lRet As Long = oUpdate.DoAction(oUpdateRequest)

                If lRet <> 0 Then
                    Throw New Exception(oUpdate.HttpError.Message)
                End If

                Dim oResult As UpdateResult = oUpdate.ResultObject
                If oResult IsNot Nothing Then
                    bIsSaved = oResult.IsSaved
                End If

                ' IsSaved stays False when ResultObject is Nothing, so a missing result means no
                ' reload and still returns 0.
                If bIsSaved Then
                    Dim dLoadStartDate As Date = mainform.calTrio.FocusDate

                    mainform.LoadData(dLoadStartDate, True)
                End If

            End If

        Catch ex As Exception
            iRet = -101
            sError = "Error in SetTaskPriorityNet" & Environment.NewLine & ex.ToString
        End Try

        If bChgCursor Then Cursor.Current = Cursors.Default

        If Not String.IsNullOrWhiteSpace(sError) Then
            mMainCal2.oaMsgBox(mainform, sError)
        End If

        mMainCal2.CalBusyOff(bBusy)

        Return iRet
    End Function


    ''' <summary>
    ''' Sends a done-state-only update with the date of completion and reloads on save. An invalid
    ''' task ID returns 0 without any request.
    ''' </summary>
    Public Function SetTaskIsDoneNet(mainform As frmAccCalMain, sTaskID As String, bIsDone As Boolean, dDoneDate As Date) As Integer
        Dim iRet As Integer ' zero means no error
        Dim sError As String = ""
        Dim bBusy As Boolean = mMainCal2.bCalBusyOn
        Dim bChgCursor As Boolean
        Dim bIsSaved As Boolean
        Try

            If AccGuidHelper.IsValidGuidAndNotNullGuid(sTaskID, "B") Then

                If Cursor.Current IsNot Nothing AndAlso Cursor.Current.Equals(Cursors.Default) Then
                    bChgCursor = True
                    Cursor.Current = Cursors.WaitCursor
                End If

                ' The time part is dropped before sending; for example, 14:30 on a given day
                ' becomes midnight of that same day.
                dDoneDate = dDoneDate.Date

                Dim oUpdateRequest As New UpdateRequest()
                oUpdateRequest.aid = ApiCredentials.gApiAid
                oUpdateRequest.sid = ApiCredentials.gApiSid
                oUpdateRequest.tzid = TimeZoneInfo.Local.Id
                oUpdateRequest.TaskID = sTaskID
                ' The flags are the reverse of SetTaskPriorityNet, so the priority is not changed
                ' by this update.
                oUpdateRequest.SetPriority = False
                oUpdateRequest.SetIsDone = True
                oUpdateRequest.IsDone = bIsDone
                oUpdateRequest.DoneDate = dDoneDate

                Dim oUpdate As New Update(ApiHttpClient.gApiHttpClient)

                Dim lRet As Long = oUpdate.DoAction(oUpdateRequest)

                If lRet <> 0 Then
                    Throw New Exception(oUpdate.HttpError.Message)
                End If

                Dim oResult As UpdateResult = oUpdate.ResultObject

                If oResult IsNot Nothing Then
                    bIsSaved = oResult.IsSaved
                End If

                If bIsSaved Then
                    Dim dLoadStartDate As Date = mainform.calTrio.FocusDate

                    mainform.LoadData(dLoadStartDate, True)
                End If

            End If

        Catch ex As Exception
            iRet = -101
            sError = "Error in SetTaskIsDoneNet" & Environment.NewLine & ex.ToString
        End Try

        If bChgCursor Then Cursor.Current = Cursors.Default

        If Not String.IsNullOrWhiteSpace(sError) Then
            mMainCal2.oaMsgBox(mainform, sError)
        End If

        mMainCal2.CalBusyOff(bBusy)

        Return iRet
    End Function


    ''' <summary>
    ''' Shows frmActionCopy so the user can pick a new start date, then asks the server to move or
    ''' copy the task (bDoCopy chooses which), and refreshes or refocuses the view depending on the
    ''' dialog's bViewDate choice.
    ''' </summary>
    Public Function MoveTaskNet(mainform As frmAccCalMain, sTaskID As String, bDoCopy As Boolean) As Integer
        Dim iRet As Integer ' zero means no error
        Dim sError As String = ""
        Dim bBusy As Boolean = mMainCal2.bCalBusyOn
        Dim bMoveOK As Boolean
        Dim dNewStartDate As Date
        Dim bViewDate As Boolean
        Try
            ' The dialog's results are copied into locals before End Using disposes the form.
            Using frmAction As New frmActionCopy
                If bDoCopy Then
                    frmAction.SetupForCopyTask(AccCalGlobalsNet.gCalUserSettings.StartOnMonday, mainform.calTrio.FocusDate)
                Else
                    frmAction.SetupForMoveTask(AccCalGlobalsNet.gCalUserSettings.StartOnMonday, mainform.calTrio.FocusDate)
                End If

                ' The default cursor is shown while the modal dialog is open, and the wait cursor
                ' is set again once it closes.
                Cursor.Current = Cursors.Default

                frmAction.ShowDialog(mainform)

                Cursor.Current = Cursors.WaitCursor

                bMoveOK = frmAction.bOK
                dNewStartDate = frmAction.StartDate
                bViewDate = frmAction.bViewDate
            End Using

            ' Only a confirmed dialog (bOK) leads to the API call; cancelling returns 0 without
            ' any request.
            If iRet = 0 And bMoveOK Then
                Dim oRequest As New MoveRequest()
                oRequest.aid = ApiCredentials.gApiAid
                oRequest.sid = ApiCredentials.gApiSid
                oRequest.tzid = TimeZoneInfo.Local.Id
                oRequest.TaskID = sTaskID
                oRequest.IsCopy = bDoCopy
                oRequest.NewStartDate = ApiDateHelper.NoTimezoneDateOnly(dNewStartDate)

                Dim oWebClient As New Move(ApiHttpClient.gApiHttpClient)

                Dim lRet As Long = oWebClient.DoAction(oRequest)

                If lRet <> 0 Then
                    Throw New Exception(oWebClient.HttpError.Message)
                End If

                Dim bIsSaved As Boolean = False
                Dim oResult As MoveResult = oWebClient.ResultObject

                If oResult IsNot Nothing Then
                    bIsSaved = oResult.IsSaved
                End If

                If bIsSaved Then
                    Dim dLoadStartDate As Date = mainform.calTrio.FocusDate
                    Dim bDoLoad As Boolean
                    ' With bViewDate set, a new date that is already in view just reloads.
                    ' Otherwise the view jumps there and no LoadData call is made in this
                    ' function. For example, with March in focus and the task moved to a June date
                    ' outside the view, FocusDate becomes that June date.
                    If bViewDate Then
                        ' change the view to show the new item
                        If mainform.IsDateInView(dNewStartDate) Then
                            bDoLoad = True
                        Else
                            mainform.calTrio.FocusDate = dNewStartDate
                        End If
                    Else
                        bDoLoad = True
                    End If

                    If bDoLoad Then
                        ' reload data for this or new date
                        mainform.LoadData(dLoadStartDate, True)
                    End If
                End If

            End If

        Catch ex As Exception
            iRet = -101
            sError = "Error in MoveTaskNet" & Environment.NewLine & ex.ToString
        End Try

        If Not String.IsNullOrWhiteSpace(sError) Then
            mMainCal2.oaMsgBox(mainform, sError)
        End If

        mMainCal2.CalBusyOff(bBusy)

        Return iRet
    End Function


    ''' <summary>
    ''' Does the same move or copy request as MoveTaskNet for a date the caller supplies. It shows
    ''' no dialog, never changes the cursor, and always reloads at the current focus date when the
    ''' server reports the change saved.
    ''' </summary>
    Public Function MoveTaskNoPromptNet(mainform As frmAccCalMain, sTaskID As String, dNewStartDate As Date, bDoCopy As Boolean) As Integer
        Dim iRet As Integer ' zero means no error
        Dim sError As String = ""
        Dim bBusy As Boolean = mMainCal2.bCalBusyOn
        Try
            Dim oRequest As New MoveRequest()
            oRequest.aid = ApiCredentials.gApiAid
            oRequest.sid = ApiCredentials.gApiSid
            oRequest.tzid = TimeZoneInfo.Local.Id
            oRequest.TaskID = sTaskID
            oRequest.IsCopy = bDoCopy
            oRequest.NewStartDate = ApiDateHelper.NoTimezoneDateOnly(dNewStartDate)

            Dim oWebClient As New Move(ApiHttpClient.gApiHttpClient)

            Dim lRet As Long = oWebClient.DoAction(oRequest)

            If lRet <> 0 Then
                Throw New Exception(oWebClient.HttpError.Message)
            End If

            Dim bIsSaved As Boolean = False
            Dim oResult As MoveResult = oWebClient.ResultObject

            If oResult IsNot Nothing Then
                bIsSaved = oResult.IsSaved
            End If

            If bIsSaved Then
                Dim dLoadStartDate As Date = mainform.calTrio.FocusDate
                mainform.LoadData(dLoadStartDate, True)
            End If

        Catch ex As Exception
            iRet = -101
            sError = "Error in MoveTaskNoPromptNet" & Environment.NewLine & ex.ToString
        End Try


        If Not String.IsNullOrWhiteSpace(sError) Then
            mMainCal2.oaMsgBox(mainform, sError)
        End If


        mMainCal2.CalBusyOff(bBusy)

        Return iRet
    End Function


    ''' <summary>
    ''' Links a contact entry to a task by sending a ContactLink request with DoDelete False and
    ''' reloads on save. If either ID fails the GUID check, nothing is sent and 0 is returned.
    ''' </summary>
    Public Function AddContactToTaskNet(mainform As frmAccCalMain, sTaskID As String, sEntryID As String) As Integer
        Dim iRet As Integer ' zero means no error
        Dim sError As String = ""
        Dim bBusy As Boolean = mMainCal2.bCalBusyOn
        Dim bIsSaved As Boolean

        Try
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sTaskID, "B") _
                AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then

                Dim oLinkRequest As New ContactLinkRequest()
                oLinkRequest.aid = ApiCredentials.gApiAid
                oLinkRequest.sid = ApiCredentials.gApiSid
                oLinkRequest.tzid = TimeZoneInfo.Local.Id
                oLinkRequest.TaskID = sTaskID
                oLinkRequest.EntryID = sEntryID
                oLinkRequest.DoDelete = False

                Dim oLink As New ContactLink(ApiHttpClient.gApiHttpClient)

                Dim lRet As Long = oLink.DoAction(oLinkRequest)

                If lRet <> 0 Then
                    Throw New Exception(oLink.HttpError.Message)
                End If

                Dim oResult As ContactLinkResult = oLink.ResultObject
                If oResult IsNot Nothing Then
                    bIsSaved = oResult.IsSaved
                End If

                If bIsSaved Then
                    Dim dLoadStartDate As Date = mainform.calTrio.FocusDate

                    mainform.LoadData(dLoadStartDate, True)
                End If

            End If

        Catch ex As Exception
            iRet = -101
            sError = "Error in AddContactToTaskNet" & Environment.NewLine & ex.ToString
        End Try

        If Not String.IsNullOrWhiteSpace(sError) Then
            mMainCal2.oaMsgBox(mainform, sError)
        End If

        mMainCal2.CalBusyOff(bBusy)

        Return iRet
    End Function


    ''' <summary>
    ''' Runs CalReassignTaskHelper for the task, optionally preset with a new assignee, reloads when
    ''' it saved, and may open the resulting task in EditTaskNet, whose return value then replaces
    ''' the helper's.
    ''' </summary>
    Public Function ReassignTaskNet(mainform As frmAccCalMain, sTaskID As String, Optional sNewAssignToUid As String = Nothing, Optional iShowIndex As Integer = -1) As Integer
        Dim iRet As Integer ' zero means no error
        Dim bBusy As Boolean = mMainCal2.bCalBusyOn

        Try
            mainform.rbWebCat.Visible = False
            mainform.Activate()

            If iShowIndex < 0 Then iShowIndex = mainform.DefaultShowIndex

            Dim dLoadStartDate As Date = mainform.calTrio.FocusDate

            Dim reassignTaskHelper As New CalReassignTaskHelper()

            iRet = reassignTaskHelper.ReassignTask(mainform, sTaskID, sNewAssignToUid)

            If iRet <> 0 Then
                mMainCal2.oaMsgBox(mainform, reassignTaskHelper.ErrorDescription)
            Else
                If reassignTaskHelper.IsSaved Then
                    mainform.LoadData(dLoadStartDate, True)
                End If

                ' The edit runs only after a successful reassign, because a nonzero result goes to
                ' the message branch.
                If reassignTaskHelper.DoEdit Then
                    ' When the reassign produced a copy, the edit opens the copy's ID rather than
                    ' the original task.
                    If reassignTaskHelper.IsCopied Then
                        iRet = EditTaskNet(mainform, reassignTaskHelper.CopyTaskID, iShowIndex)
                    Else
                        iRet = EditTaskNet(mainform, sTaskID, iShowIndex)
                    End If
                End If
            End If

        Catch ex As Exception
            iRet = -101
            mMainCal2.oaMsgBox(mainform, "Error in ReassignTaskNet" & Environment.NewLine & ex.ToString)
        End Try

        mMainCal2.CalBusyOff(bBusy)

        Return iRet
    End Function


End Module
End Namespace
