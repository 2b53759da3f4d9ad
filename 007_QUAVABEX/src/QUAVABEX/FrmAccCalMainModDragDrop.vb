' Turns drops in the calendar's embedded web views (week view, day columns, appointment list and
' task list) into calendar actions. Each Web*Dropped handler parses the dropped text with
' AccDragItem into a command, entry ID, data ID, parameter and owner UID, and does nothing when no
' command comes out. The week handler passes the day's date straight to DropOnDate. The other
' three parse the link that was dropped on, choose a drop command, date and owner UID, and pass
' both sides to DropOnDayControl, which either reassigns the item to another show or dispatches on
' the pair of drop and drag commands. Every routine catches its own errors with On Error GoTo,
' stores a message, and shows it through mMainCal2.oaMsgBox at its exit label, so errors stop
' there instead of reaching the caller.
Namespace QUAVABEX
Public Module FrmAccCalMainModDragDrop
    'Drag-and-drop to Week view

    Public Function WebWeekDropped(ByVal mainform As frmAccCalMain, ByVal Index As Integer, _
                                   ByVal sDroppedData As String, ByVal bIsCopy As Boolean, _
                                   ByVal sDroppedOnLink As String) _
                                   As Integer
        ' The result is DropOnDate's status, 0 when the dropped text yields no command, or -592
        ' when an error is caught in this function.
        On Error GoTo HandleErr
        Dim iStatus As Integer
        Dim sMsg As String = ""
        Dim sDragCommand As String = ""
        Dim sDragEntryID As String = ""
        Dim sDragDataID As String = ""
        Dim sDragParam As String = ""
        Dim sDragOwnerUid As String = ""
        Dim dDropDate As Date
        Dim DragItem As AccDragItem

        DragItem = New AccDragItem
        With DragItem
            ' If parsing fails, every local stays an empty string, so the length check below skips
            ' the drop entirely.
            If .ParseDragItemText(sDroppedData) Then
                sDragCommand = .DragItemCommand
                sDragEntryID = .DragItemEntryID
                sDragDataID = .DragItemDataID
                sDragParam = .DragItemParam
                sDragOwnerUid = .DragItemOwnerUid
            End If
        End With

        If sDragCommand.Length > 0 Then
            ' Index selects the week-view day that received the drop, and .Date drops the time of
            ' day, so a week drop always reaches DropOnDate at midnight.
            dDropDate = (mainform.mViewWeek.Days(Index).ViewDate).Date
            iStatus = DropOnDate(mainform, sDragCommand, sDragEntryID, sDragDataID _
                        , sDragParam, sDragOwnerUid, dDropDate, bIsCopy)
        End If

ExitHandler:
        On Error Resume Next
        ' sMsg is only filled by the error handler, so a normal run shows no message box.
        If sMsg.Length > 0 Then mMainCal2.oaMsgBox(mainform, sMsg)
        WebWeekDropped = iStatus
        Exit Function
HandleErr:
        sMsg = "Unexpected error during drag-and-drop to task:" & _
            System.Environment.NewLine & Err.Description
        ' The caller receives -592 as the failure status from this routine.
        iStatus = -592
        Resume ExitHandler
    End Function

    Public Sub WebColumnDropped(ByVal mainform As frmAccCalMain, ByRef uWebColumn As rbWebBrowser, _
                                ByVal Index As Integer, ByVal X As Integer, ByVal Y As Integer, _
                                ByVal sDroppedData As String, ByVal bIsCopy As Boolean, _
                                ByVal sDroppedOnLink As String)
        ' Handles a drop on one day column of the multi-calendar view. uWebColumn parses the link
        ' under the drop point, and Index picks both the column's day in mViewDay and its show UID
        ' in msShowUids.
        On Error GoTo HandleErr
        Dim sMsg As String = ""
        Dim bApptChanged As Boolean
        Dim dDropDate As Date
        Dim bIsNewItem As Boolean
        Dim sDropLink As String = ""
        Dim sDragLink As String = ""
        Dim sDropCommand As String = ""
        Dim sDropEntryID As String = ""
        Dim sDropDataID As String = ""
        Dim sDropParam As String = ""
        Dim sDropOwnerUid As String = ""
        Dim sDragCommand As String = ""
        Dim sDragEntryID As String = ""
        Dim sDragDataID As String = ""
        Dim sDragParam As String = ""
        Dim sDragOwnerUid As String = ""

        Dim DragItem As AccDragItem

        'Get item information
        DragItem = New AccDragItem
        With DragItem
            ' A drag without a link still parses; sDragLink then stays empty and only matches an
            ' empty drop link.
            If .ParseDragItemText(sDroppedData) Then
                sDragLink = .DragItemLink
                sDragCommand = .DragItemCommand
                sDragEntryID = .DragItemEntryID
                sDragDataID = .DragItemDataID
                sDragParam = .DragItemParam
                sDragOwnerUid = .DragItemOwnerUid
            End If
        End With

        'Get drop information
        If sDragCommand.Length > 0 Then
            'Initialize
            bIsNewItem = True
            bApptChanged = False
            With uWebColumn
                sDropLink = sDroppedOnLink
                ' Dropping an item back onto its own link does nothing, because bApptChanged stays
                ' False. A drop on blank space with an empty link still counts as a change, but it
                ' leaves bIsNewItem True.
                If Not sDropLink = sDragLink Then
                    bApptChanged = True
                    If sDropLink.Length > 0 Then
                        ' A ParseLink result of 0 means the target link was read. The target's own
                        ' command, IDs and owner are then kept, and its parameter supplies the
                        ' drop date. If parsing fails, the drop is handled as if it landed on
                        ' blank space.
                        If (.ParseLink(sDropLink, sDropCommand, sDropEntryID, sDropDataID _
                            , sDropParam, sDropOwnerUid) = 0) Then
                            dDropDate = mainform.ParseWebDate(sDropParam)
                            bIsNewItem = False
                        End If
                    End If
                End If
            End With

            If bApptChanged Then
                ' On blank space, the drop command is derived from the dragged command by a
                ' case-insensitive substring test, checked in order. For example, "apptedit"
                ' contains "appt" and "alldayedit" contains "allday", so both become "apptnew" at
                ' 09:00. "taskedit" and "actlookup" match nothing and become "tasknew" at
                ' midnight.
                If bIsNewItem Then
                    If sDragCommand.IndexOf("appt", StringComparison.OrdinalIgnoreCase) >= 0 Then
                        sDropCommand = "apptnew"
                        ' The column's date at midnight plus 9 hours puts the new slot at 09:00 on
                        ' that day.
                        dDropDate = ((mainform.mViewDay(Index).ViewDate).Date _
                                    ).AddHours(9) 'sDefaultStartTime
                    ElseIf sDragCommand.IndexOf("allday", StringComparison.OrdinalIgnoreCase) >= 0 Then
                        sDropCommand = "apptnew"
                        dDropDate = ((mainform.mViewDay(Index).ViewDate).Date _
                                    ).AddHours(9) 'sDefaultStartTime
                    ElseIf sDragCommand.IndexOf("daycolor", StringComparison.OrdinalIgnoreCase) >= 0 Then
                        ' A dragged day colour becomes "actdaycolorsitemedit" with the default
                        ' show UID as data ID. DropOnDayControl has no case for this command, so
                        ' it leads to no action there.
                        sDropCommand = "actdaycolorsitemedit"
                        sDropDataID = mainform.DefaultShowUid
                        dDropDate = ((mainform.mViewDay(Index).ViewDate).Date _
                                    ).AddHours(9) 'sDefaultStartTime
                    Else
                        sDropCommand = "tasknew"
                        dDropDate = (mainform.mViewDay(Index).ViewDate).Date
                    End If
                ElseIf (dDropDate.Year < 1900) Or (dDropDate.Year > 2099) Then
                    dDropDate = (mainform.mViewDay(Index).ViewDate).Date
                End If
                ' The owner UID from the link is checked with format "B". When it fails, the
                ' column's own show UID replaces it, so DropOnDayControl always receives the owner
                ' of the column that was dropped on.
                If Not AccGuidHelper.IsValidGuid(sDropOwnerUid, "B") Then
                    'Use the UID of the day, if the web page does not provide it
                    sDropOwnerUid = mainform.msShowUids(Index)
                End If
                ' The status returned by DropOnDayControl is not read here; errors are reported
                ' inside it.
                DropOnDayControl(mainform, sDropCommand, sDropLink, sDropEntryID, sDropDataID _
                    , sDropParam, sDropOwnerUid, dDropDate, sDragCommand, sDragEntryID _
                    , sDragDataID, sDragParam, sDragOwnerUid, bIsCopy)
            End If
        End If

ExitHandler:
        On Error Resume Next
        If sMsg.Length > 0 Then mMainCal2.oaMsgBox(mainform, sMsg)
        Exit Sub
HandleErr:
        sMsg = "Unexpected error during drag-and-drop to multi-calendar view:" & _
            System.Environment.NewLine & Err.Description
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Handles a drop on the appointment web view. The flow matches WebColumnDropped, but the first
    ''' day view supplies the date and the default show supplies the owner.
    ''' </summary>
    Public Sub WebApptDropped(ByVal mainform As frmAccCalMain, ByVal X As Integer, ByVal Y As _
                              Integer, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, _
                              ByVal sDroppedOnLink As String)
        On Error GoTo HandleErr
        Dim sMsg As String = ""
        Dim bApptChanged As Boolean
        Dim dDropDate As Date
        Dim bIsNewItem As Boolean
        Dim sDropLink As String = ""
        Dim sDragLink As String = ""
        Dim sDropCommand As String = ""
        Dim sDropEntryID As String = ""
        Dim sDropDataID As String = ""
        Dim sDropParam As String = ""
        Dim sDropOwnerUid As String = ""
        Dim sDragCommand As String = ""
        Dim sDragEntryID As String = ""
        Dim sDragDataID As String = ""
        Dim sDragParam As String = ""
        Dim sDragOwnerUid As String = ""

        Dim DragItem As AccDragItem

        'Get item information
        DragItem = New AccDragItem
        With DragItem
            If .ParseDragItemText(sDroppedData) Then
                sDragLink = .DragItemLink
                sDragCommand = .DragItemCommand
                sDragEntryID = .DragItemEntryID
                sDragDataID = .DragItemDataID
                sDragParam = .DragItemParam
                sDragOwnerUid = .DragItemOwnerUid
            End If
        End With

        'Get drop information
        If sDragCommand.Length > 0 Then
            'Initialize
            bIsNewItem = True
            bApptChanged = False
            ' The link under the drop point is parsed by the form's appointment browser rather
            ' than by a column control.
            With mainform.rbWebAppt
                sDropLink = sDroppedOnLink
                If Not sDropLink = sDragLink Then
                    bApptChanged = True
                    If sDropLink.Length > 0 Then
                        If (.ParseLink(sDropLink, sDropCommand, sDropEntryID, sDropDataID _
                            , sDropParam, sDropOwnerUid) = 0) Then
                            dDropDate = mainform.ParseWebDate(sDropParam)
                            bIsNewItem = False
                        End If
                    End If
                End If
            End With

            If bApptChanged Then
                If bIsNewItem Then
                    ' On blank space, a new appointment is created only for a copy or for a
                    ' dragged item that is not already an appointment. For example, moving
                    ' "apptedit" onto empty space cancels the drop, while moving "taskedit" or
                    ' "actlookup" turns into "apptnew".
                    If (bIsCopy) _
                    Or ((sDragCommand.IndexOf("appt", StringComparison.OrdinalIgnoreCase) < 0) _
                    And (sDragCommand.IndexOf("allday", StringComparison.OrdinalIgnoreCase) < 0)) Then
                        sDropCommand = "apptnew"
                    Else
                        ' Clearing the flag here cancels the whole drop in the block below.
                        bApptChanged = False
                    End If
                End If
            End If

            If bApptChanged Then
                ' New appointments, and existing targets with a date outside 1900–2099, get 09:00
                ' on mViewDay(0)'s date. An existing target with a valid date keeps the date and
                ' time from its link.
                If bIsNewItem OrElse dDropDate.Year < 1900 OrElse dDropDate.Year > 2099 Then
                    dDropDate = ((mainform.mViewDay(0).ViewDate).Date _
                        ).AddHours(9) 'sDefaultStartTime
                End If
                ' Unlike the column view, there is no per-column show here, so an invalid owner
                ' falls back to the form's default show UID.
                If Not AccGuidHelper.IsValidGuid(sDropOwnerUid, "B") Then
                    'Use the UID of the day, if the web page does not provide it
                    sDropOwnerUid = mainform.DefaultShowUid
                End If
                DropOnDayControl(mainform, sDropCommand, sDropLink, sDropEntryID, sDropDataID _
                    , sDropParam, sDropOwnerUid, dDropDate, sDragCommand, sDragEntryID _
                    , sDragDataID, sDragParam, sDragOwnerUid, bIsCopy)
            End If
        End If

ExitHandler:
        On Error Resume Next
        ' The drag item is released before the message box so the exit path holds no reference.
        DragItem = Nothing
        If sMsg.Length > 0 Then mMainCal2.oaMsgBox(mainform, sMsg)
        Exit Sub
HandleErr:
        sMsg = "Unexpected error during drag-and-drop to appointment:" & _
            System.Environment.NewLine & Err.Description
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Handles a drop on the task web view. It mirrors WebApptDropped, but tests for "task",
    ''' creates "tasknew" and uses date-only values.
    ''' </summary>
    Public Sub WebTaskDropped(ByVal mainform As frmAccCalMain, ByVal X As Integer, ByVal Y As _
                              Integer, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, _
                              ByVal sDroppedOnLink As String)
        On Error GoTo HandleErr
        Dim sMsg As String = ""
        Dim bApptChanged As Boolean
        Dim dDropDate As Date
        Dim bIsNewItem As Boolean
        Dim sDropLink As String = ""
        Dim sDragLink As String = ""
        Dim sDropCommand As String = ""
        Dim sDropEntryID As String = ""
        Dim sDropDataID As String = ""
        Dim sDropParam As String = ""
        Dim sDropOwnerUid As String = ""
        Dim sDragCommand As String = ""
        Dim sDragEntryID As String = ""
        Dim sDragDataID As String = ""
        Dim sDragParam As String = ""
        Dim sDragOwnerUid As String = ""

        Dim DragItem As AccDragItem
        'Get item information
        DragItem = New AccDragItem
        With DragItem
            If .ParseDragItemText(sDroppedData) Then
                sDragLink = .DragItemLink
                sDragCommand = .DragItemCommand
                sDragEntryID = .DragItemEntryID
                sDragDataID = .DragItemDataID
                sDragParam = .DragItemParam
                sDragOwnerUid = .DragItemOwnerUid
            End If
        End With

        'Get drop information
        If sDragCommand.Length > 0 Then
            'Initialize
            bIsNewItem = True
            bApptChanged = False
            ' The link under the drop point is parsed by the form's task browser.
            With mainform.rbWebTask
                sDropLink = sDroppedOnLink
                If Not sDropLink = sDragLink Then
                    bApptChanged = True
                    If sDropLink.Length > 0 Then
                        If (.ParseLink(sDropLink, sDropCommand, sDropEntryID, sDropDataID _
                            , sDropParam, sDropOwnerUid) = 0) Then
                            dDropDate = mainform.ParseWebDate(sDropParam)
                            bIsNewItem = False
                        End If
                    End If
                End If
            End With

            If bApptChanged Then
                If bIsNewItem Then
                    ' On blank space, a copy or any non-task item becomes "tasknew". Moving a
                    ' "taskedit" onto empty task space cancels the drop, because the item is
                    ' already a task.
                    If bIsCopy OrElse sDragCommand.IndexOf("task", StringComparison.OrdinalIgnoreCase) < 0 Then
                        sDropCommand = "tasknew"
                    Else
                        bApptChanged = False
                    End If
                End If
            End If
            If bApptChanged Then
                If bIsNewItem OrElse dDropDate.Year < 1900 OrElse dDropDate.Year > 2099 Then
                    ' Tasks use the first day view's date with no hours added, so they land at
                    ' midnight, unlike the 09:00 used for appointments.
                    dDropDate = (mainform.mViewDay(0).ViewDate).Date
                End If
                ' An owner UID that fails the "B" check falls back to the default show UID, as in
                ' the appointment view.
                If Not AccGuidHelper.IsValidGuid(sDropOwnerUid, "B") Then
                    'Use the UID of the day, if the web page does not provide it
                    sDropOwnerUid = mainform.DefaultShowUid
                End If
                DropOnDayControl(mainform, sDropCommand, sDropLink, sDropEntryID, sDropDataID _
                    , sDropParam, sDropOwnerUid, dDropDate, sDragCommand, sDragEntryID _
                    , sDragDataID, sDragParam, sDragOwnerUid, bIsCopy)
            End If
        End If

ExitHandler:
        On Error Resume Next
        If sMsg.Length > 0 Then mMainCal2.oaMsgBox(mainform, sMsg)
        Exit Sub
HandleErr:
        sMsg = "Unexpected error during drag-and-drop to task:" & _
            System.Environment.NewLine & Err.Description
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Carries out a drop onto a whole date, as in the week view. Only the dragged item matters
    ''' here; there is no drop target item. The result is 0 unless a called creator sets a status,
    ''' or -13 on a caught error.
    ''' </summary>
    Public Function DropOnDate(ByVal mainform As frmAccCalMain, ByVal sDragCommand As  _
                               String, ByVal sDragEntryID As String, _
                               ByVal sDragDataID As String, ByVal sDragParam As String, _
                               ByVal sDragOwnerUid As String, _
                               ByVal dDropDate As Date, ByVal bDragIsCopy As Boolean) _
                               As Integer
        On Error GoTo HandleErr
        Dim iStatus As Integer
        Dim sMsg As String = ""
        ' A date outside 1900–2099 skips every action and returns 0.
        If (dDropDate.Year >= 1900) AndAlso (dDropDate.Year <= 2099) Then
            'NOTE: Do not attempt to change the calendar if the drop date is not 
            'in the range of the FullCalendar

            Select Case sDragCommand
                Case "taskedit"
                    ' Wrapping bDragIsCopy in parentheses passes it as an expression, so a ByRef
                    ' parameter in the callee cannot change this variable.
                    MoveTaskNoPromptNet(mainform, sDragEntryID, dDropDate,
                            (bDragIsCopy))
                Case "apptedit", "alldayedit"
                    ' The False fourth argument matches what DropOnDayControl passes for
                    ' "alldaynew"; the "apptnew" path there passes True.
                    MoveApptNoPromptNet(mainform, sDragEntryID, dDropDate,
                                False, (bDragIsCopy))
                ' A dragged contact opens frmNewEvent modally so the user can choose what to
                ' create. The cursor is reset first, so the dialog does not show a busy cursor
                ' left over from the drag.
                Case "actlookup"
                    Dim bNewAppt As Boolean
                    Dim bNewAllDay As Boolean
                    Dim bNewTask As Boolean
                    Dim sSelUid As String
                    Using NewEventForm As New frmNewEvent
                        With NewEventForm
                            .SetupForm("For the Selected Contact")
                            Cursor.Current = Cursors.Default
                            .ShowDialog(mainform)
                            ' The choice flags are read inside the Using block, before the form is
                            ' disposed.
                            bNewAllDay = .bNewAllDay
                            bNewAppt = .bNewAppt
                            bNewTask = .bNewTask
                        End With
                    End Using
                    'Set the UID for a contact selected on the Contacts page
                    sSelUid = Nothing
                    ' The contact UID is attached only when it is a valid, non-null GUID;
                    ' otherwise Nothing is passed and the new item has no contact.
                    If AccGuidHelper.IsValidGuidAndNotNullGuid(sDragEntryID _
                            , "B") Then
                        sSelUid = sDragEntryID
                    End If
                    'Create a new task or appointment
                    If bNewAppt Then
                        ' A timed appointment starts at 09:00 on the drop date. All-day items and
                        ' tasks keep the date exactly as passed, which is midnight when called
                        ' from the week view.
                        dDropDate = (dDropDate.Date).AddHours(9)
                        iStatus = NewApptNet(mainform, dDropDate, False, -1, "", sSelUid)
                    ElseIf bNewAllDay Then
                        iStatus = NewApptNet(mainform, dDropDate, True, -1, "", sSelUid)
                    ElseIf bNewTask Then
                        iStatus = NewTaskNet(mainform, dDropDate, -1, "", sSelUid)
                    End If
                ' Day-colour commands are matched but perform no action, so they return 0 without
                ' error.
                Case "daycolorkeyedit", "actdaycolorsitemedit"
            End Select
        End If

ExitHandler:
        On Error Resume Next
        If (sMsg.Length > 0) Then mMainCal2.oaMsgBox(mainform, sMsg)
        DropOnDate = iStatus
        Exit Function
HandleErr:
        sMsg = "Unexpected error during drag-and-drop to date:" & _
            System.Environment.NewLine & Err.Description
        ' The caller receives -13 when an error is caught here.
        iStatus = -13
        Resume ExitHandler
    End Function

    ''' <summary>
    ''' Resolves a drop that has both a target (drop command, entry and owner) and a dragged item. A
    ''' change of show owner takes priority over any move, conversion or creation.
    ''' </summary>
    Public Function DropOnDayControl(ByVal mainform As frmAccCalMain, ByVal sDropCommand As _
                                     String, ByVal sDropLink As String, ByVal sDropEntryID As _
                                     String, ByVal sDropDataID As String, ByVal sDropParam As  _
                                     String, ByVal sDropOwnerUid As String, _
                                     ByVal dDropDate As Date, ByVal sDragCommand As  _
                                     String, ByVal sDragEntryID As String, _
                                     ByVal sDragDataID As String, ByVal sDragParam As  _
                                     String, ByVal sDragOwnerUid As String, _
                                     ByVal bDragIsCopy As Boolean) As Integer
        On Error GoTo HandleErr
        Dim iStatus As Integer
        Dim sMsg As String = ""
        Dim bIsTask As Boolean
        Dim bIsAppt As Boolean
        Dim dNewDate As Date
        ' The time is removed for items created from a contact as all-day events or tasks. Timed
        ' appointments keep the full dDropDate.
        dNewDate = dDropDate.Date

        'Validate the show owner uids
        If (sDragOwnerUid <> sDropOwnerUid) _
        AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(sDragOwnerUid, "B") _
        AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(sDropOwnerUid, "B") Then
            Select Case sDropCommand
                Case "apptnew", "alldaynew", "apptedit", "alldayedit", "taskedit", "tasknew"
                    'Set bIsTask or bIsAppt
                    Select Case sDragCommand
                        Case "taskedit"
                            bIsTask = True
                        Case "apptedit", "alldayedit"
                            bIsAppt = True
                    End Select
            End Select
        End If

        ' When the item is reassigned, the Else branch is skipped, so the item's date is not
        ' changed by the same drop.
        If bIsTask Then
            'Task has changed the show
            ReassignTaskNet(mainform, sDragEntryID, sDropOwnerUid, -1)
        ElseIf bIsAppt Then
            'Appointment has changed the show
            ReassignApptNet(mainform, sDragEntryID, sDropOwnerUid, -1)
        Else
            ' The remaining work depends on the pair of commands. A new-item target moves or
            ' converts the dragged item, or creates one from a contact. An existing-item target
            ' can only receive a contact.
            Select Case sDropCommand
                Case "apptnew"
                    Select Case sDragCommand
                        Case "taskedit"
                            ' A task dropped on an appointment slot is converted to an appointment
                            ' at dDropDate. The True in the "alldaynew" case below makes the only
                            ' difference from this call.
                            MoveTaskToAppt(mainform, sDragEntryID, dDropDate, False,
                                bDragIsCopy, Nothing)
                        Case "apptedit", "alldayedit"
                            ' An appointment dropped on a timed slot is moved with True as the
                            ' fourth argument. The "alldaynew" case and DropOnDate pass False
                            ' instead.
                            MoveApptNoPromptNet(mainform, sDragEntryID, dDropDate,
                                True, (bDragIsCopy))
                        Case "actlookup"
                            If AccGuidHelper.IsValidGuidAndNotNullGuid(sDragEntryID _
                                    , "B") Then
                                ' A contact dropped on an empty timed slot creates a timed
                                ' appointment for the target's show, linked to that contact. Any
                                ' other entry ID is ignored.
                                NewApptNet(mainform, dDropDate, False, -1, sDropOwnerUid _
                                        , sDragEntryID)
                            End If
                    End Select
                Case "alldaynew"
                    Select Case sDragCommand
                        Case "taskedit"
                            MoveTaskToAppt(mainform, sDragEntryID, dDropDate, True,
                                bDragIsCopy, Nothing)
                        Case "apptedit", "alldayedit"
                            MoveApptNoPromptNet(mainform, sDragEntryID, dDropDate,
                                False, (bDragIsCopy))
                        Case "actlookup"
                            If AccGuidHelper.IsValidGuidAndNotNullGuid(sDragEntryID _
                                    , "B") Then
                                NewApptNet(mainform, dNewDate, True, -1, sDropOwnerUid _
                                    , sDragEntryID)
                            End If
                    End Select
                Case "tasknew"
                    Select Case sDragCommand
                        Case "taskedit"
                            MoveTaskNoPromptNet(mainform, sDragEntryID, dDropDate,
                                bDragIsCopy)
                        Case "apptedit", "alldayedit"
                            ' An appointment dropped on an empty task area is converted to a task
                            ' at dDropDate, or copied when bDragIsCopy is set.
                            MoveApptToTask(mainform, sDragEntryID, dDropDate,
                                (bDragIsCopy), Nothing)
                        Case "actlookup"
                            If AccGuidHelper.IsValidGuidAndNotNullGuid(sDragEntryID _
                                    , "B") Then
                                NewTaskNet(mainform, dNewDate, -1, sDropOwnerUid _
                                    , sDragEntryID)
                            End If
                    End Select
                ' Only a contact dropped onto an existing appointment does anything here. It is
                ' added to the appointment identified by the target's entry ID.
                Case "apptedit", "alldayedit"
                    'Drag contact onto appt
                    Select Case sDragCommand
                        Case "actlookup"
                            AddContactToApptNet(mainform, sDropEntryID, sDragEntryID)
                    End Select
                ' In the same way, a contact dropped onto an existing task is added to that task.
                ' Other dragged kinds are ignored.
                Case "taskedit"
                    'Drag contact onto task
                    Select Case sDragCommand
                        Case "actlookup"
                            AddContactToTaskNet(mainform, sDropEntryID, sDragEntryID)
                    End Select
            End Select
        End If

ExitHandler:
        On Error Resume Next
        ' A caught error is shown to the user here and is not passed on to the caller.
        If (sMsg.Length > 0) Then mMainCal2.oaMsgBox(mainform, sMsg)
        DropOnDayControl = iStatus
        Exit Function
HandleErr:
        sMsg = "Unexpected error during drag-and-drop:" & _
            System.Environment.NewLine & Err.Description
        Resume ExitHandler
    End Function

End Module
End Namespace
