' Lists calendar search hits (appointments, then tasks) in a checkable grid capped at cShowMax
' rows, and turns the user's button choice into flags and IDs on a shared result object before
' hiding itself. SetupForm must run first: it stores the view and result, builds the columns from
' the feature flags, fills rows through GridColumnsAppt and GridColumnsTask, and preselects one
' row. Each action handler first calls ClearResult so only the latest choice's flags remain, then
' resolves grid keys with FindAppt and FindTask, trying appointments before tasks. The form
' deletes and edits nothing itself. Remove only drops items from the view lists and the grid, and
' Print previews an HTML copy of the grid using the columns picked in an options dialog.
Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports DorvaZa
Imports System.Threading.Tasks

Namespace QUAVABEX
Public Class CalSearchResultForm
    Inherits System.Windows.Forms.Form
    Public ErrorDescription As String
    Private Const cShowMax As Integer = 500
    Private mView As CalView.SearchResult
    Private mResult As FormModels.CalSearchResult
    ''' <summary>
    ''' Column count for every row array and the header; SetupForm recomputes it from the two
    ''' feature flags, giving 5, 6 or 7.
    ''' </summary>
    Private miColumnCount As Integer = 7
    Private Const mcDateFormat As String = "yyyy-MM-dd"
    Private Const mcTimeFormat As String = "h:mmtt"
    ''' <summary>
    ''' True while CheckAll or UncheckAll runs, so the ItemChecked handler skips one status update
    ''' per row and a single update follows.
    ''' </summary>
    Private mbIgnoreChecked As Boolean

    ''' <summary>
    ''' Client-area size, used only to centre the wait message.
    ''' </summary>
    Private Function myScaleWidth() As Integer
        Return Me.ClientRectangle.Width
    End Function
    Private Function myScaleHeight() As Integer
        Return Me.ClientRectangle.Height
    End Function
    ''' <summary>
    ''' Returns iRetVal unchanged on success; any runtime error jumps to ErrorHandler, which sets
    ''' ErrorDescription and returns -78, so rows added before the error stay in the grid.
    ''' </summary>
    Public Function SetupForm(view As CalView.SearchResult, result As FormModels.CalSearchResult) As Integer
        Dim iRetVal As Integer
        Dim sColumns() As String
        Dim s As String
        Dim sHeader As String
        Dim sFirstID As String

        On Error GoTo ErrorHandler

        Icon = My.Resources.ico101

        ' Reset to 7 before subtracting, so calling SetupForm again does not keep lowering the
        ' count.
        miColumnCount = 7
        If gFeatureStatus.IsCalContactDisabled Then miColumnCount -= 1
        If gFeatureStatus.IsCalCatDisabled Then miColumnCount -= 1

        mView = view
        mResult = result

        rbGrid1.CheckBoxes = True
        ' Each GridColumnsAppt or GridColumnsTask call ReDims this array, so every AddRow gets a
        ' fresh array.
        sColumns = Nothing
        GridSetColumns()

        s = ""
        sHeader = ""
        sFirstID = ""

        'if there are 500+ entries in the grid and calling the api it will never find anything because the default limit is 500
        '  so restrict to 500
        If mView.Appts?.Count > 0 Then
            For Each oAppt As CalView.SearchAppt In mView.Appts
                ' The capacity check runs before each add. When appointments reach 500, the loop
                ' exits and the task loop below adds nothing, so tasks only fill whatever room is
                ' left.
                If rbGrid1.RowCount < cShowMax Then
                    s = oAppt.Appt.ApptID
                    GridColumnsAppt(oAppt, sColumns)
                    ' Tracks the row whose "date   subject" text is lowest in a case-insensitive
                    ' comparison. Because dates are written year first with fixed widths, this is
                    ' the earliest date, with subject as the tiebreak; that row is selected
                    ' afterwards.
                    If sFirstID.Length = 0 Then
                        sHeader = sColumns(1) & "   " & sColumns(2)
                        sFirstID = s
                    Else
                        If StrComp(sHeader, sColumns(1) & "   " & sColumns(2), CompareMethod.Text) > 0 Then
                            sHeader = sColumns(1) & "   " & sColumns(2)
                            sFirstID = s
                        End If
                    End If
                    rbGrid1.AddRow(s, sColumns)
                Else
                    Exit For
                End If
            Next
        End If
        If mView.Tasks?.Count > 0 Then
            For Each task As CalView.SearchTask In mView.Tasks
                If rbGrid1.RowCount < cShowMax Then
                    s = task.Task.TaskID
                    GridColumnsTask(task, sColumns)
                    If sFirstID.Length = 0 Then
                        sHeader = sColumns(1) & "   " & sColumns(2)
                        sFirstID = s
                    Else
                        If StrComp(sHeader, sColumns(1) & "   " & sColumns(2), CompareMethod.Text) > 0 Then
                            sHeader = sColumns(1) & "   " & sColumns(2)
                            sFirstID = s
                        End If
                    End If
                    rbGrid1.AddRow(s, sColumns)
                Else
                    Exit For
                End If
            Next
        End If
        ' Skipped when no rows were added, so an empty result selects and sorts nothing.
        If sFirstID.Length > 0 Then
            rbGrid1.SelectRow(sFirstID)
            ' Sorts by Subject and then by Date; the Date sort comes last and so sets the visible
            ' order.
            rbGrid1.SortBy(2, True)
            rbGrid1.SortBy(1, True)
        End If
        SetEnabled()

        ' Counts the rows actually shown, which can be lower than the number of hits in the view.
        lblTitle.Text = "Search Results - " & rbGrid1.RowCount.ToString & " found"
        StatusBar1.Items(0).ImageKey = ""
        StatusBar1.Items(0).Tag = ""
        StatusBar1.Items(0).TextAlign = ContentAlignment.MiddleLeft
        ' Uses >=, so exactly 500 hits also shows the limit message, because the grid cannot tell
        ' whether more existed.
        If rbGrid1.RowCount >= cShowMax Then
            StatusBar1.Items(0).Text = " Only the first " & cShowMax.ToString & " are listed."
        Else
            StatusBar1.Items(0).Text = ""
        End If

ErrorHandler_Resume:
        On Error Resume Next

        SetupForm = iRetVal
        Exit Function
ErrorHandler:
        ' Only the error path sets ErrorDescription; on success it keeps whatever it held before.
        ErrorDescription = "Unexpected error in CalViewSearchForm" & vbNewLine & Err.Description
        iRetVal = -78
        Resume ErrorHandler_Resume
    End Function
    ''' <summary>
    ''' Every action button depends only on whether the grid has rows, so removing the last row
    ''' disables them all. Close is not affected.
    ''' </summary>
    Private Sub SetEnabled()
        Dim bEnabled As Boolean

        On Error Resume Next

        If rbGrid1.ListCount > 0 Then
            bEnabled = True
        Else
            bEnabled = False
        End If
        cmdSelectAll.Enabled = bEnabled
        cmdUnselectAll.Enabled = bEnabled
        cmdGoToDay.Enabled = bEnabled
        cmdDayAndEdit.Enabled = bEnabled
        cmdEdit.Enabled = bEnabled
        cmdPrint.Enabled = bEnabled
        cmdRemove.Enabled = bEnabled
        cmdDeleteAll.Enabled = bEnabled
    End Sub
    ''' <summary>
    ''' Resets only the Do flags and the delete lists; GoToDate and the Edit IDs keep their old
    ''' values, so readers must check the flags first.
    ''' </summary>
    Private Sub ClearResult()
        With mResult
            .DoGoToDay = False
            .DoEditTask = False
            .DoEditAppt = False
            .DoDelete = False
            .DeleteApptIDs = Nothing
            .DeleteTaskIDs = Nothing
        End With
    End Sub
    Private Sub cmdClose_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error Resume Next
        ' Cleared flags tell the reader of mResult that no action was chosen.
        ClearResult()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Appointments go to the day of their start date and tasks to their ViewDate, with edit
    ''' requested in both cases. If the key matches neither list, no flag is set and the form stays
    ''' open with no message.
    ''' </summary>
    Private Sub cmdDayAndEdit_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdDayAndEdit.Click
        Dim sID As String
        Dim oAppt As CalView.SearchAppt
        Dim oTask As CalView.SearchTask

        On Error Resume Next

        ClearResult()
        sID = rbGrid1.SelectedKey
        If Not String.IsNullOrWhiteSpace(sID) Then
            With mResult
                oAppt = FindAppt(sID)
                If oAppt IsNot Nothing Then
                    .GoToDate = oAppt.Appt.StartDate.Date
                    .DoGoToDay = True
                    .DoEditAppt = True
                    .EditApptID = sID
                Else
                    oTask = FindTask(sID)
                    If oTask IsNot Nothing Then
                        .GoToDate = oTask.ViewDate
                        .DoGoToDay = True
                        .DoEditTask = True
                        .EditTaskID = sID
                    End If
                End If
            End With
        Else
            oaMsgBox(Me, "You must select an item from the list.")
        End If
        If mResult.DoGoToDay Then Me.Hide()
    End Sub
    ''' <summary>
    ''' Works on the checked rows, not the selected one. bOK gates each stage: count the checked
    ''' rows, confirm, read their keys, sort them into appointment and task IDs. Any failure or a
    ''' "No" answer stops the chain with no flags set.
    ''' </summary>
    Private Sub cmdDeleteAll_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdDeleteAll.Click
        Dim iRetVal As Integer
        Dim iCount As Integer
        Dim iChecked As Integer
        Dim lUpperBound As Integer
        Dim sMsg As String
        Dim bOK As Boolean
        Dim sDelimKeys() As String
        Dim sKey As String
        Dim oAppt As CalView.SearchAppt
        Dim oTask As CalView.SearchTask

        On Error Resume Next

        sDelimKeys = Nothing
        sMsg = ""
        sKey = ""
        ClearResult()
        bOK = True

        If bOK Then
            iChecked = rbGrid1.CheckedCount
            If iChecked > 0 Then
                ' Chooses the confirmation wording. With 3 of 10 rows checked it reads "the 3
                ' checked items"; with all 10 checked it reads "ALL of the items".
                If iChecked = rbGrid1.ListCount Then
                    sMsg = "ALL of the items"
                ElseIf iChecked = 1 Then
                    sMsg = "the checked item"
                Else
                    sMsg = "the " & iChecked.ToString & " checked items"
                End If
            Else
                ' sKey briefly holds the warning text; a non-empty value is what stops the chain
                ' below.
                sKey = "This feature works on the 'checked' items." & vbNewLine & "There are no 'checked' items."
            End If
            If sKey.Length > 0 Then
                bOK = False
                oaMsgBox(Me, sKey)
            End If
        End If

        If bOK Then
            sMsg = "Are you sure you want to PERMANENTLY delete " & sMsg & "?"
            bOK = oaMsgBoxYesNo(Me, sMsg, "", False)
        End If
        If bOK Then
            ' Fills iCount and the key array; the loop below relies on both.
            iRetVal = rbGrid1.CheckedKeys(iCount, sDelimKeys)
            If iRetVal <> OA_OK Then
                bOK = False
                oaMsgBox(Me, "Unable to read the checked items.")
            End If
        End If
        If bOK Then
            With mResult
                ' Keys matching neither list are skipped. Each delete list is created only on its
                ' first ID, so a list that gets no IDs stays Nothing.
                For lUpperBound = 0 To iCount - 1
                    sKey = sDelimKeys(lUpperBound)
                    oAppt = FindAppt(sKey)
                    If oAppt IsNot Nothing Then
                        If .DeleteApptIDs Is Nothing Then .DeleteApptIDs = New List(Of String)
                        .DeleteApptIDs.Add(sKey)
                    Else
                        oTask = FindTask(sKey)
                        If oTask IsNot Nothing Then
                            If .DeleteTaskIDs Is Nothing Then .DeleteTaskIDs = New List(Of String)
                            .DeleteTaskIDs.Add(sKey)
                        End If
                    End If
                Next
                ' DoDelete is set, and the form hides, only if at least one checked key resolved
                ' to an item.
                If (.DeleteApptIDs?.Count > 0) OrElse (.DeleteTaskIDs?.Count > 0) Then .DoDelete = True
            End With
        End If
        If mResult.DoDelete Then Me.Hide()
    End Sub
    ''' <summary>
    ''' Requests an edit without moving to a day. Appointment IDs are checked before task IDs.
    ''' </summary>
    Private Sub cmdEdit_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdEdit.Click
        Dim sKey As String

        On Error Resume Next

        sKey = ""
        ClearResult()
        sKey = rbGrid1.SelectedKey
        If sKey.Length > 0 Then
            If FindAppt(sKey) IsNot Nothing Then
                mResult.DoEditAppt = True
                mResult.EditApptID = sKey
            ElseIf FindTask(sKey) IsNot Nothing Then
                mResult.DoEditTask = True
                mResult.EditTaskID = sKey
            End If
        Else
            oaMsgBox(Me, "You must select an item from the list.")
        End If
        If mResult.DoEditAppt OrElse mResult.DoEditTask Then Me.Hide()
    End Sub
    Private Sub cmdGoToDay_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdGoToDay.Click
        Dim sKey As String
        Dim oAppt As CalView.SearchAppt
        Dim oTask As CalView.SearchTask

        On Error Resume Next

        sKey = ""
        ClearResult()
        sKey = rbGrid1.SelectedKey
        ' A blank key makes both lookups return Nothing, so having no selection falls through to
        ' the message below.
        oAppt = FindAppt(sKey)
        If oAppt IsNot Nothing Then
            mResult.GoToDate = oAppt.Appt.StartDate.Date
            mResult.DoGoToDay = True
        Else
            oTask = FindTask(sKey)
            If oTask IsNot Nothing Then
                mResult.GoToDate = oTask.ViewDate
                mResult.DoGoToDay = True
            End If
        End If
        If mResult.DoGoToDay Then
            Me.Hide()
        Else
            oaMsgBox(Me, "You must select an item from the list.")
        End If
    End Sub
    ''' <summary>
    ''' Steps: read tab-joined header text, let the user pick columns, fetch all row text, drop
    ''' unpicked columns, render HTML, then preview with a header and footer. Any step that fails or
    ''' is cancelled skips the rest. Cleanup always hides the wait message and shows sErrMsg if it
    ''' is set.
    ''' </summary>
    Private Function PrintSearchResult() As Integer
        Dim iRetVal As Integer
        Dim sErrMsg As String
        Dim vDelimGrid() As String
        Dim iRows As Integer
        Dim iRow As Integer
        Dim bEnabled() As Boolean
        Dim iCount As Integer
        Dim iLast As Integer
        Dim i As Integer
        Dim sInclude As String
        Dim sText As String
        Dim sHeader As String
        Dim bAll As Boolean
        Dim sData As String
        Dim vRow() As String

        On Error GoTo ErrorHandler

        sErrMsg = ""
        vDelimGrid = Nothing
        bEnabled = Nothing
        sHeader = ""
        sText = ""
        vRow = Nothing

        If iRetVal = OA_OK Then
            iRetVal = rbGrid1.HeaderText(sHeader, vbTab)
            If iRetVal <> OA_OK Then
                sErrMsg = "Unable to get the header text"
            End If
        End If

        If iRetVal = OA_OK Then
            Using frm As New frmSearchCalPrintOptions
                With frm
                    ' Saved column choices from the last print; the first time, the full header is
                    ' offered.
                    sInclude = gCalUserSettings.SearchResultPrintOpts
                    If sInclude.Length = 0 Then sInclude = sHeader
                    iRetVal = .SetupForm(sHeader, vbTab, sInclude)
                    If iRetVal = OA_OK Then
                        Cursor.Current = Cursors.Default
                        .ShowDialog(Me)
                        ' Cancelling sets -4 but leaves sErrMsg empty, so it ends quietly with no
                        ' message.
                        If .bOK Then
                            iCount = .ItemCount
                            ' One flag per header column. bAll stays True only if every column was
                            ' picked, which lets the filtering pass below be skipped.
                            ReDim bEnabled(iCount - 1)
                            bAll = True
                            For iRows = 0 To iCount - 1
                                bEnabled(iRows) = .IsItemSelected(iRows)
                                bAll = bAll And bEnabled(iRows)
                            Next 'iRows

                            ' Saves the choice so the next print starts with the same columns.
                            gCalUserSettings.SearchResultPrintOpts = .SelectedItems
                        Else
                            iRetVal = -4
                        End If
                    End If
                End With 'frm
            End Using 'frm
        End If

        If iRetVal = OA_OK Then
            ShowWaitMsg("Processing your request...")
        End If

        If iRetVal = OA_OK Then
            ' The loops below take iRows as the number of rows returned here.
            iRetVal = rbGrid1.AllItemText(iRows, vDelimGrid, vbTab, True)
            If iRetVal <> OA_OK Then
                sErrMsg = "Unable to get the item text"
            End If
        End If

        If iRetVal = OA_OK Then
            If bAll = False Then
                'some are false
                For iRow = 0 To iRows - 1
                    vRow = Split(vDelimGrid(iRow), vbTab)
                    iLast = UBound(vRow)
                    ' Clamps to the header width. If a row splits into more fields than there are
                    ' header columns, the extra fields are dropped, which also keeps bEnabled(i)
                    ' in range.
                    If iLast >= iCount Then iLast = iCount - 1 'to match the header
                    sData = ""
                    For i = 0 To iLast
                        If bEnabled(i) Then
                            If sData.Length > 0 Then
                                sData = sData & vbTab & vRow(i)
                            Else
                                sData = vRow(i)
                            End If
                        End If
                    Next 'i
                    ' Each row is replaced by only its picked fields, still tab-joined for
                    ' FormatGrid.
                    vDelimGrid(iRow) = sData
                Next 'iRow
            End If 'If bAll = False Then
        End If 'If iRetVal = OA_OK Then

        If iRetVal = OA_OK Then
            Dim sID As String
            Dim o As New HtmlFormatGrid
            '---------------------------
            sData = o.FormatGrid(iRows, vDelimGrid, vbTab, True, True)
            '---------------------------
            With rbWebPrint
                .WriteWebBrowser(sData)
                .PrintBackgroundForceOn = True
                .PrintPageSetupOverride = True

                'header
                sText = mView.AssignedToName
                ' When the calendar belongs to someone other than the signed-in API user, the
                ' printer's name is added.
                If mView.AssignedToUid <> ApiCredentials.gApiUid Then
                    'being viewed by someone with permissions to someone else calendar
                    sText = sText & " (Printed by " & AccLogin4.gCurrentUser.UserFullName & ")"
                End If
                ' Ampersands in the name are doubled so they print literally rather than being
                ' read as page-setup codes, where &b separates alignment sections.
                sText = "&b" & Replace(sText, "&", "&&")
                .PrintPageSetupHeader = sText

                'footer
                sText = "&d" & "&b" & "&b" & "Page &p of &P"
                .PrintPageSetupFooter = sText

                .PrintPreview()
            End With 'rbWebPrint

            ' Log tag is the UTC time to the second.
            sID = DateTime.UtcNow.ToString("yyyyMMddHHmmss")
            ApiLog.Add("PrintCalHtml", String.Format("{0} {1}", "SearchResult", sID), "", Nothing, Nothing)

        End If 'If iRetVal = OA_OK Then

ErrorHandler_Resume:
        On Error Resume Next
        HideWaitMsg()
        If sErrMsg.Length > 0 Then
            oaMsgBox(Me, sErrMsg)
        End If
        PrintSearchResult = iRetVal

        Exit Function
ErrorHandler:
        sErrMsg = "Unable to print the data." & vbNewLine & Err.Description
        iRetVal = -543
        Resume ErrorHandler_Resume
    End Function
    ''' <summary>
    ''' The print result is ignored because PrintSearchResult already shows its own messages; focus
    ''' goes back to the grid.
    ''' </summary>
    Private Sub cmdPrint_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdPrint.Click
        Dim lRetVal As Integer

        On Error Resume Next

        lRetVal = PrintSearchResult()
        rbGrid1.Focus()
    End Sub
    ''' <summary>
    ''' Removes the selected item from mView's list and from the grid only. Nothing is flagged on
    ''' mResult, and Remove ignores the checkboxes.
    ''' </summary>
    Private Sub cmdRemove_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdRemove.Click
        Dim oAppt As CalView.SearchAppt
        Dim oTask As CalView.SearchTask
        Dim sKey As String
        Dim bRemoved As Boolean

        On Error Resume Next

        sKey = rbGrid1.SelectedKey
        oAppt = FindAppt(sKey)
        If oAppt IsNot Nothing Then
            mView.Appts.Remove(oAppt)
            bRemoved = True
        Else
            oTask = FindTask(sKey)
            If oTask IsNot Nothing Then
                mView.Tasks.Remove(oTask)
                bRemoved = True
            End If
        End If
        If bRemoved Then
            rbGrid1.RemoveRowByKey(sKey)
            ' Reselects whatever row the grid now reports as selected after the removal, then
            ' refreshes the button states.
            sKey = rbGrid1.SelectedKey
            rbGrid1.SelectRow(sKey)
            SetEnabled()
        End If
        rbGrid1.Focus()
    End Sub
    Private Sub cmdSelectAll_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdSelectAll.Click
        On Error Resume Next

        ' The flag must be set before CheckAll and cleared after WriteStatusCount, so the per-row
        ' events skip their updates and one status update covers them all.
        mbIgnoreChecked = True
        rbGrid1.CheckAll()
        WriteStatusCount()
        mbIgnoreChecked = False
        rbGrid1.Focus()
    End Sub
    Private Sub cmdUnselectAll_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdUnselectAll.Click
        On Error Resume Next

        mbIgnoreChecked = True
        rbGrid1.UncheckAll()
        WriteStatusCount()
        mbIgnoreChecked = False
        rbGrid1.Focus()
    End Sub
    ''' <summary>
    ''' Column order is Type, Date, Subject, optional Contacts, Comment, optional Categories, Other.
    ''' With only contacts disabled that gives 6 columns, and Comment moves to index 3.
    ''' </summary>
    Private Sub GridSetColumns()
        Dim sHeader() As String
        Dim iWidths() As Integer
        Dim iCol As Integer
        Dim i As Integer

        On Error Resume Next

        ReDim sHeader(miColumnCount - 1)
        ReDim iWidths(miColumnCount - 1)
        sHeader(0) = "Type"
        sHeader(1) = "Date"
        sHeader(2) = "Subject"
        iCol = 3
        If Not gFeatureStatus.IsCalContactDisabled Then
            'only add column if not disabled
            sHeader(iCol) = "Contacts"
            iCol = iCol + 1
        End If
        sHeader(iCol) = "Comment"
        iCol = iCol + 1
        If Not gFeatureStatus.IsCalCatDisabled Then
            'only add column if not disabled
            sHeader(iCol) = "Categories"
            iCol = iCol + 1
        End If
        ' Other is always the last index, miColumnCount - 1, which is where GridColumnsAppt writes
        ' end times.
        sHeader(iCol) = "Other"

        'column widths
        iWidths(0) = 100
        ' Type, Date and Subject get fixed widths; every later column gets 150.
        iWidths(1) = 140
        iWidths(2) = 180
        For i = 3 To miColumnCount - 1
            iWidths(i) = 150
        Next

        rbGrid1.SetColumns(miColumnCount, sHeader, iWidths, True)
    End Sub
    ''' <summary>
    ''' Fills one appointment row in the same column order GridSetColumns uses; columns with no
    ''' value stay Nothing.
    ''' </summary>
    Private Sub GridColumnsAppt(obj As CalView.SearchAppt, ByRef sColumns() As String)
        Dim iCol As Integer
        Dim sCol7 As String
        Dim dDate As DateTime

        On Error Resume Next

        sCol7 = ""

        ReDim sColumns(miColumnCount - 1)

        With obj
            If .Appt.IsAllDay Then
                '4.2.122 - display all day events other than once a day as "All Day"
                sColumns(0) = "All Day"

                'dates
                dDate = .Appt.StartDate.Date
                sColumns(1) = dDate.ToString(mcDateFormat)
                ' Adds a day count only when the end date is more than one day past the start. An
                ' all-day item running from day D to day D+3 shows "(3 days)", while one ending on
                ' D+1 shows no suffix.
                If .Appt.EndDate.Date > dDate.AddDays(1) Then
                    'more than one day in length
                    sCol7 = VB.Format(DateDiff(DateInterval.Day, dDate, .Appt.EndDate.Date), "")
                    sColumns(1) &= " (" & sCol7 & " days)"
                End If
            Else
                sColumns(0) = "Appointment"

                'dates
                dDate = .Appt.StartDate
                sColumns(1) = myFormatDateTime(dDate)
                ' Writes an end time into Other only when it is later than the start. The same day
                ' shows just the time; a different day shows the date and time.
                If .Appt.EndDate > .Appt.StartDate Then
                    If .Appt.EndDate.Date <> .Appt.StartDate.Date Then
                        sColumns(miColumnCount - 1) = "Ends " & myFormatDateTime(.Appt.EndDate)
                    Else
                        sColumns(miColumnCount - 1) = "Ends " & .Appt.EndDate.ToString(mcTimeFormat)
                    End If
                End If
            End If

            'subj
            sColumns(2) = .Appt.Subject.Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")

            iCol = 3
            If Not gFeatureStatus.IsCalContactDisabled Then
                'only add column if not disabled
                sColumns(iCol) = FormatContactLinks(.Appt.ContactLinks)
                iCol = iCol + 1
            End If

            'comment
            sColumns(iCol) = .Appt.Comment.Replace(vbNewLine, " / ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")

            iCol = iCol + 1
            If Not gFeatureStatus.IsCalCatDisabled Then
                'only add column if not disabled
                sColumns(iCol) = FormatCatLinks(.Appt.CatLinks)
                iCol = iCol + 1
            End If

        End With 'obj
    End Sub
    ''' <summary>
    ''' Task rows have no Type-specific dates, so Other is always empty. Unlike the appointment
    ''' version, this routine has no error handler, so an error here goes to SetupForm's handler and
    ''' stops further rows.
    ''' </summary>
    Private Sub GridColumnsTask(obj As CalView.SearchTask, ByRef sColumns() As String)
        Dim iCol As Integer

        ReDim sColumns(miColumnCount - 1)

        With obj
            If .Task.IsStatusDone Then
                sColumns(0) = "Task (done)"
            Else
                sColumns(0) = "Task"
            End If
            'dates
            sColumns(1) = .ViewDate.ToString(mcDateFormat)

            'subj
            sColumns(2) = .Task.Subject.Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")

            iCol = 3
            If Not gFeatureStatus.IsCalContactDisabled Then
                'only add column if not disabled
                sColumns(iCol) = FormatContactLinks(.Task.ContactLinks)
                iCol = iCol + 1
            End If

            'comment
            sColumns(iCol) = .Task.Comment.Replace(vbNewLine, " / ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")

            iCol = iCol + 1
            If Not gFeatureStatus.IsCalCatDisabled Then
                'only add column if not disabled
                sColumns(iCol) = FormatCatLinks(.Task.CatLinks)
                iCol = iCol + 1
            End If
        End With
    End Sub
    ''' <summary>
    ''' Puts leading spaces before the h:mmtt time by hour band: three for hour 0, two for hours 1
    ''' to 9, one for hours 10 to 21, none for 22 and 23. A time of 9:05 gives two spaces before
    ''' 9:05AM, 14:30 gives one before 2:30PM, and 23:00 gives 11:00PM with none.
    ''' </summary>
    Private Function myFormatDateTime(dDate As DateTime) As String
        Dim sRetVal As String

        On Error Resume Next

        sRetVal = ""

        Dim iHr As Integer
        Dim sHr As String = ""

        sHr = dDate.ToString(mcTimeFormat)
        iHr = dDate.Hour
        If (iHr = 0) Then
            sHr = "   " & sHr
        ElseIf (iHr < 10) Then
            sHr = "  " & sHr
        ElseIf (iHr < 22) Then
            sHr = " " & sHr
        End If

        sRetVal = dDate.ToString(mcDateFormat) & " " & sHr

        myFormatDateTime = sRetVal
    End Function
    ''' <summary>
    ''' An empty grid gives a blank status. Any check change replaces the "Only the first 500"
    ''' notice. The text is written only when it changed.
    ''' </summary>
    Private Sub WriteStatusCount()
        Dim s As String
        Dim iChecked As Integer

        On Error Resume Next

        s = ""
        If rbGrid1.ListCount > 0 Then
            iChecked = rbGrid1.CheckedCount
            If iChecked = rbGrid1.ListCount Then
                s = "All items"
            ElseIf iChecked = 1 Then
                s = "1 item"
            Else
                s = iChecked.ToString & " items"
            End If
            s = " " & s & " checked"
        End If
        If StatusBar1.Items(0).Text <> s Then
            StatusBar1.Items(0).Text = s
        End If
    End Sub

    Private Sub rbGrid1_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles rbGrid1.ItemChecked
        If mbIgnoreChecked Then Exit Sub
        WriteStatusCount()
    End Sub

    ''' <summary>
    ''' Centres the wait control in the client area; passing only X and Y to SetBounds keeps its
    ''' size.
    ''' </summary>
    Private Sub ShowWaitMsg(ByVal sMsg As String)
        On Error Resume Next

        With cmdWait
            .Caption = sMsg
            .SetBounds((myScaleWidth() - .Width) \ 2, (myScaleHeight() - .Height) \ 2, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
            .BringToFront()
            .Visible = True
        End With
        ' The print work runs on the UI thread, so Refresh paints the message before that work
        ' starts.
        Me.Refresh()
    End Sub
    Private Sub HideWaitMsg()
        cmdWait.Visible = False
    End Sub
    ''' <summary>
    ''' Joins category names with "; ". A null or empty list gives an empty string.
    ''' </summary>
    Private Function FormatCatLinks(lst As List(Of CalView.CatLink)) As String
        Dim sRetVal As String

        If lst?.Count > 0 Then
            sRetVal = ""
            For Each li In lst
                If sRetVal.Length > 0 Then
                    sRetVal &= "; " & li.Name
                Else
                    sRetVal = li.Name
                End If
            Next
        Else
            sRetVal = ""
        End If
        FormatCatLinks = sRetVal
    End Function
    Private Function FormatContactLinks(lst As List(Of CalView.ContactCalLink)) As String
        Dim sRetVal As String

        If lst?.Count > 0 Then
            sRetVal = ""
            For Each li In lst
                If sRetVal.Length > 0 Then
                    sRetVal &= "; " & FormatName(li)
                Else
                    sRetVal = FormatName(li)
                End If
            Next
        Else
            sRetVal = ""
        End If
        FormatContactLinks = sRetVal
    End Function
    ''' <summary>
    ''' Falls back in order: first and last name, whichever of the two is not blank, the trimmed
    ''' company, then "No Name".
    ''' </summary>
    Private Function FormatName(li As CalView.ContactCalLink) As String
        Dim sRetVal As String
        Dim sFirstName As String
        Dim sLastName As String
        Dim sName As String

        sFirstName = li.FirstName
        sLastName = li.LastName
        If (String.IsNullOrWhiteSpace(sFirstName)) Then
            sName = sLastName
        ElseIf (String.IsNullOrWhiteSpace(sLastName)) Then
            sName = sFirstName
        Else
            sName = sFirstName + " " + sLastName
        End If

        If String.IsNullOrWhiteSpace(sName) Then
            If String.IsNullOrWhiteSpace(li.Company) Then
                sRetVal = "No Name"
            Else
                sRetVal = li.Company.Trim()
            End If
        Else
            sRetVal = sName.Trim()
        End If

        Return sRetVal
    End Function

    ''' <summary>
    ''' Needs a non-blank ID and a non-empty list. The match is an exact, case-sensitive Equals, and
    ''' Find returns the first match or Nothing.
    ''' </summary>
    Private Function FindAppt(id As String) As CalView.SearchAppt
        If Not String.IsNullOrWhiteSpace(id) AndAlso mView?.Appts?.Count > 0 Then
            Return mView.Appts.Find(Function(p) p.Appt.ApptID.Equals(id))
        Else
            Return Nothing
        End If
    End Function

    Private Function FindTask(id As String) As CalView.SearchTask
        If Not String.IsNullOrWhiteSpace(id) AndAlso mView?.Tasks?.Count > 0 Then
            Return mView.Tasks.Find(Function(p) p.Task.TaskID.Equals(id))
        Else
            Return Nothing
        End If
    End Function

End Class
End Namespace
