' Runs a modal wizard that collects calendar print settings in day, week or month mode and writes
' them into a shared settings object. One of the three SetupFormFor methods stores the caller's
' format list and settings, then mySetupForm fills the controls and advances to the first page.
' After that, every page change goes through MyPrintCalWizState. It saves the page being left with
' MyFormToPrintCalSettings, swaps the visible frame with MyShowPrintCalWizardCtls, and reloads the
' new page with MyPrintCalSettingsToForm. The category and format combos are filled by
' MySelectFormat, MyLoadCategories and MyLoadFormats, which guard against re-entry with static
' busy flags. Finish sets IsOK, and Cancel clears it.
Namespace QUAVABEX
Friend Class frmPrintWizardCal20
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds only the mode word shown in the caption. Page layout and date snapping are driven by
    ''' the IsModeDays, IsModeWeeks and IsModeMonths flags on the settings object, not by this text.
    ''' </summary>
    Private msPrintTitle As String 'used to keep track if "Days" mode
    ''' <summary>
    ''' Tracks the back, current and next page ids. MyPrintCalWizState uses them to decide moves and
    ''' to enable or disable the Back and Next buttons.
    ''' </summary>
    Private mWizState As WizardType
    Private mPrintDefFormats As PrintDefCalFormats
    ''' <summary>
    ''' The format currently picked in FormatCom, or Nothing when no format is selected. Preview
    ''' drawing, the title label, edit, delete and the saved PrintID all read it.
    ''' </summary>
    Private mSelectedPrintDef As PrintDefCalFormat  '10-08-2009
    Private mPrintCalSettings As AccPrintSettingsCal
    ''' <summary>
    ''' Page ids for the wizard state machine. NONE is both the state before the first page and the
    ''' marker for "no back or next page"; FINISH is entered only through the Finish button.
    ''' </summary>
    Private Const PWS_NONE As Integer = 0
    Private Const PWS_FORMAT As Integer = 1
    Private Const PWS_DATERANGE As Integer = 2
    Private Const PWS_EVENTDATA As Integer = 3
    Private Const PWS_FORMATOPTS As Integer = 4
    Private Const PWS_PRINTER As Integer = 5
    Private Const PWS_FINISH As Integer = 6

    ''' <summary>
    ''' These strings are both the visible item text in lstCalData and the keys that GetCalDataValue
    ''' and SetCalDataValue match exactly, so changing a text changes both at once.
    ''' </summary>
    Private Const cLocation As String = "Location"
    Private Const cComment As String = "Comment"
    Private Const cCategories As String = "Categories"
    Private Const cContacts As String = "Contact Names"
    Private Const cContactAddress As String = "Contact Addresses"
    Private Const cContactPhone As String = "Contact Phones"
    Private Const cContactEmail As String = "Contact Emails"
    Private Const cApptStatus As String = "Status (Appointments)"
    Private Const cDueDate As String = "Due Date (Tasks)"
    Private Const cCompleteDate As String = "Complete Date (Tasks)"
    Private Const cPriority As String = "Priority (Tasks)"

    Private miPictureBoxWidthMax As Integer '3-20-2010
    Private miPictureBoxHeightMax As Integer '3-20-2010

    ''' <summary>
    ''' Key passed to the printer selector for both the silent default lookup and the dialog, so the
    ''' calendar printer choice is looked up under this name.
    ''' </summary>
    Private Const cPrinterKey As String = "Calendar"
    Private _ErrorDescription As String
    ''' <summary>
    ''' Starts False in every setup call. Only the Finish button sets it to True; Cancel sets it
    ''' back to False before hiding.
    ''' </summary>
    Private _IsOK As Boolean
    ''' <summary>
    ''' Reset to Nothing on setup, then filled from the default printer or the printer dialog. It
    ''' stays Nothing if neither returns a printer.
    ''' </summary>
    Private _DocPrinterSettings As Printing.PrinterSettings
    Public ReadOnly Property ErrorDescription() As String
        Get
            ErrorDescription = _ErrorDescription
        End Get
    End Property
    Public ReadOnly Property IsOK() As Boolean
        Get
            IsOK = _IsOK
        End Get
    End Property
    Public Property DocPrinterSettings() As Printing.PrinterSettings
        Get
            DocPrinterSettings = _DocPrinterSettings
        End Get
        Set(ByVal value As Printing.PrinterSettings)
            _DocPrinterSettings = value
        End Set
    End Property
    ''' <summary>
    ''' Resets the result fields, keeps references to the caller's format list and settings object,
    ''' and builds the form. Because the settings object is held by reference, edits made through
    ''' the wizard land in the caller's object. Returns mySetupForm's result (0 on success, negative
    ''' on error), or its own negative code if an error is raised here.
    ''' </summary>
    Public Function SetupFormForDays(ByRef uPrintDefFormats As PrintDefCalFormats, ByRef uPrintCalSettings As AccPrintSettingsCal) As Integer
        On Error GoTo L1
        _ErrorDescription = ""
        _DocPrinterSettings = Nothing
        _IsOK = False
        Me.Icon = My.Resources.ico101
        mPrintDefFormats = uPrintDefFormats
        mPrintCalSettings = uPrintCalSettings
        Me.msPrintTitle = "Days"
        SetupFormForDays = mySetupForm()
L0:
        On Error Resume Next
        Exit Function
L1:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForDays = -5823
        Resume L0
    End Function
    ''' <summary>
    ''' Same sequence as the days setup, differing only in the caption word. The settings object's
    ''' mode flags must agree, because they drive which controls appear.
    ''' </summary>
    Public Function SetupFormForWeeks(ByRef uPrintDefFormats As PrintDefCalFormats, ByRef uPrintCalSettings As AccPrintSettingsCal) As Integer
        On Error GoTo L1
        _ErrorDescription = ""
        _DocPrinterSettings = Nothing
        _IsOK = False
        Me.Icon = My.Resources.ico101
        mPrintDefFormats = uPrintDefFormats
        mPrintCalSettings = uPrintCalSettings
        Me.msPrintTitle = "Weeks"
        SetupFormForWeeks = mySetupForm()
L0:
        On Error Resume Next
        Exit Function
L1:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForWeeks = -5823
        Resume L0
    End Function
    ''' <summary>
    ''' Same sequence as the days setup, with "Months" as the caption word.
    ''' </summary>
    Public Function SetupFormForMonths(ByRef uPrintDefFormats As PrintDefCalFormats, ByRef uPrintCalSettings As AccPrintSettingsCal) As Integer
        On Error GoTo L1
        _ErrorDescription = ""
        _DocPrinterSettings = Nothing
        _IsOK = False
        Me.Icon = My.Resources.ico101
        mPrintDefFormats = uPrintDefFormats
        mPrintCalSettings = uPrintCalSettings
        Me.msPrintTitle = "Months"
        SetupFormForMonths = mySetupForm()
L0:
        On Error Resume Next
        Exit Function
L1:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForMonths = -5823
        Resume L0
    End Function
    ''' <summary>
    ''' Fills printer, format, data-field, calendar and time controls from the settings object, then
    ''' steps from NONE to the format page. Returns 0 when nothing fails, because an Integer
    ''' function defaults to 0, and a negative code with ErrorDescription set if any step raises.
    ''' </summary>
    Private Function mySetupForm() As Integer
        On Error GoTo L1
        Dim TimeInt As Integer
        Dim MyTime As Date
        Dim MyClock As String = ""
        Dim DefaultPrinter As New QUAVABEXPrinterSelect 'used throughout
        ' A result of 0 means a default printer was found; otherwise the label and printer
        ' settings keep their prior values until the user picks a printer.
        If DefaultPrinter.GetPrinterNoDialog(cPrinterKey) = 0 Then
            Me.PrnLab.Text = DefaultPrinter.PrinterName
            _DocPrinterSettings = DefaultPrinter.PrinterSettings
        End If

        'Select Portrait 1 Column as the default
        Dim sDefaultFormatID As String = mPrintCalSettings.PrintID
        Dim sFormatName As String = "1 Column"
        ' A stored PrintID is used only if it is a valid, non-empty GUID in braced form. Otherwise
        ' the first format whose name contains "1 Column" and whose category contains "Generic" is
        ' used. If none matches, the invalid id passes through and MySelectFormat falls back on
        ' its own.
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sDefaultFormatID, "B") Then
            For Each oPDef As PrintDefCalFormat In mPrintDefFormats.Formats
                If oPDef.FormatName.Contains(sFormatName) Then
                    If oPDef.CategoryName.Contains("Generic") Then
                        sDefaultFormatID = oPDef.PrintID
                        Exit For
                    End If
                End If
            Next
        End If
        ' Fills both combos and sets mSelectedPrintDef before the wizard state machine first runs.
        MySelectFormat(sDefaultFormatID)
        With Me.lstCalData
            .Items.Clear()
            .Items.Add(cLocation)
            .Items.Add(cComment)
            ' Fields turned off by feature flags are never added. GetCalDataValue then reads them
            ' as False, and SetCalDataValue ignores them.
            If Not gFeatureStatus.IsCalCatDisabled Then .Items.Add(cCategories)
            If Not gFeatureStatus.IsCalContactDisabled Then .Items.Add(cContacts)
            .Items.Add(cApptStatus)
            .Items.Add(cDueDate)
            .Items.Add(cCompleteDate)
            .Items.Add(cPriority)
        End With
        'set control defaults - verify dates are within calendar range

        'Get months, dates etc.
        Dim dtStartDate As Date = mPrintCalSettings.StartDate
        Dim bIsStartOnMonday As Boolean = mPrintCalSettings.StartOnMonday
        Dim bIsUse24HourClock As Boolean = mPrintCalSettings.Use24HourClock
        ' Stored dates outside 1900 to 2099 are replaced by today so the focus date stays inside
        ' the MinDate/MaxDate range set below.
        If dtStartDate.Year < 1900 Then
            dtStartDate = Date.Now
        ElseIf dtStartDate.Year > 2099 Then
            dtStartDate = Date.Now
        End If
        ' Drops the time part so range comparisons between the two calendars work on whole days.
        dtStartDate = dtStartDate.Date

        ' Both calendars share the same limits and week start, so dates copied between them in the
        ' Change handlers stay valid.
        Me.Cal1.MinDate = New Date(1900, 1, 1)
        Me.Cal1.MaxDate = New Date(2099, 12, 31)
        Me.Cal1.StartOnMonday = bIsStartOnMonday
        Me.Cal1.FocusDate = dtStartDate
        Me.Cal2.MinDate = New Date(1900, 1, 1)
        Me.Cal2.MaxDate = New Date(2099, 12, 31)
        Me.Cal2.StartOnMonday = bIsStartOnMonday
        Me.Cal2.FocusDate = dtStartDate

        ' Builds the hour lists only in day mode. Each list index equals the hour, so a
        ' SelectedIndex can be stored directly as ScheduleStartHour or ScheduleEndHour.
        If mPrintCalSettings.IsModeDays Then
            Me.lstStartTime.Items.Clear()
            Me.lstEndTime.Items.Clear()
            For TimeInt = 0 To 23
                ' Only the hour of this fixed date matters. For example, TimeInt 0 gives "12 am",
                ' 13 gives "1 pm", and 23 gives "11 pm", all in lower case.
                MyTime = New Date(1962, 7, 11, TimeInt, 0, 0)
                MyClock = MyTime.ToString("h tt").ToLower
                Me.lstStartTime.Items.Add(MyClock)
                Me.lstEndTime.Items.Add(MyClock)
            Next
            ' The end list gets a 25th entry at index 24, so an end time of midnight after the
            ' last hour can be chosen.
            MyClock = "12 am"
            Me.lstEndTime.Items.Add(MyClock)

            With Me.lstInterval
                .Items.Clear()
                .Items.Add(MyFormatInterval(15))
                .Items.Add(MyFormatInterval(20))
                .Items.Add(MyFormatInterval(30))
                .Items.Add(MyFormatInterval(60))
            End With

            ' Preset to 8 am, 6 pm and 30 minutes. When the options page opens,
            ' MyPrintCalSettingsToForm replaces these with the stored values.
            Me.lstStartTime.SelectedIndex = 8
            Me.lstEndTime.SelectedIndex = 18
            Me.lstInterval.SelectedIndex = 2
        End If

        ' Week mode hides the single-day and work-week shortcuts. Month mode also hides the
        ' whole-week shortcuts, leaving only the month buttons.
        If mPrintCalSettings.IsModeWeeks Then
            Me.cmdToday.Visible = False
            Me.cmdTomorrow.Visible = False
            Me.cmdThisWorkWeek.Visible = False
            Me.cmdNextWorkWeek.Visible = False
        ElseIf mPrintCalSettings.IsModeMonths Then
            Me.cmdToday.Visible = False
            Me.cmdTomorrow.Visible = False
            Me.cmdThisWorkWeek.Visible = False
            Me.cmdNextWorkWeek.Visible = False
            Me.cmdThisWeek.Visible = False
            Me.cmdNextWeek.Visible = False
        End If
        Me.Text = "Print Calendar Wizard - " & Me.msPrintTitle
        ' Starting from NONE skips the move guard in MyPrintCalWizState, and nothing is saved from
        ' the form. The NEXT move then lands on the format page.
        mWizState.CurrentState = PWS_NONE
        MyPrintCalWizState(WIZM_NEXT)
L0:
        On Error Resume Next
        Exit Function
L1:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        mySetupForm = -5829
        Resume L0
    End Function
    ''' <summary>
    ''' Steps back one page, which first saves the current page's controls, then focuses the new
    ''' page's main control.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        On Error Resume Next
        Call MyPrintCalWizState(WIZM_BACK)
        mySetFocus()
    End Sub
    ''' <summary>
    ''' Hides rather than closes, so the caller can still read IsOK and the settings after the
    ''' dialog returns.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        _IsOK = False
        Me.Hide()
    End Sub
    ''' <summary>
    ''' When blank pages are checked, the data-selection panel is hidden. The Visible guard stops
    ''' toggling while the form is being set up hidden.
    ''' </summary>
    Private Sub BlankChk_CheckStateChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles BlankChk.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If Me.BlankChk.CheckState = CheckState.Checked Then
                Me.picSelectData.Visible = False
            Else
                Me.picSelectData.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the start calendar on a period boundary and the end calendar at or after it. Days move
    ''' the end forward to match the start, weeks snap the start to Monday, and months snap it to
    ''' the first day.
    ''' </summary>
    Private Sub Cal1_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal1.Change
        On Error Resume Next
        If mPrintCalSettings Is Nothing = False Then
            If mPrintCalSettings.IsModeDays Then
                If Me.Cal2.FocusDate < Me.Cal1.FocusDate Then
                    Me.Cal2.FocusDate = Me.Cal1.FocusDate
                End If
            ElseIf mPrintCalSettings.IsModeWeeks Then
                ' FocusWeekday counts Sunday as 1 and Monday as 2. For example, a Thursday (5)
                ' moves by -5+2 = -3 days to Monday, and a Sunday moves back 6 days to the Monday
                ' before it.
                If Cal1.FocusWeekday <> 2 Then 'Monday=2
                    If Cal1.FocusWeekday = 1 Then 'Sunday=1
                        Cal1.FocusDate = Cal1.FocusDate.AddDays(-6)
                    Else
                        Cal1.FocusDate = Cal1.FocusDate.AddDays(-Cal1.FocusWeekday + 2)
                    End If
                End If
                ' If the end falls before the new Monday, it is set to the Sunday of that same
                ' week.
                If Cal2.FocusDate < Cal1.FocusDate Then
                    Cal2.FocusDate = Cal1.FocusDate.AddDays(6)
                End If
            Else 'months
                ' For example, FocusDay 15 moves by -15+1 = -14 days to the 1st of the month.
                If Cal1.FocusDay > 1 Then
                    Cal1.FocusDate = Cal1.FocusDate.AddDays(-Cal1.FocusDay + 1)
                End If
                ' If the end is earlier, it is set to the last day of the start month, using that
                ' month's day count.
                If Cal2.FocusDate < Cal1.FocusDate Then
                    Cal2.FocusDate = New Date(Cal1.FocusYear, Cal1.FocusMonth, Cal1.DaysInMonth)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors Cal1_Change for the end calendar. Days pull the start back, weeks snap the end to
    ''' Sunday, and months snap it to the last day of the month.
    ''' </summary>
    Private Sub Cal2_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal2.Change
        On Error Resume Next
        If mPrintCalSettings Is Nothing = False Then
            If mPrintCalSettings.IsModeDays Then
                If Me.Cal1.FocusDate > Me.Cal2.FocusDate Then
                    Me.Cal1.FocusDate = Me.Cal2.FocusDate
                End If
            ElseIf mPrintCalSettings.IsModeWeeks Then
                If Cal2.FocusWeekday <> 1 Then 'Sunday=1
                    ' With Sunday as 1, 8 minus the weekday reaches the next Sunday. A Monday (2)
                    ' moves 6 days and a Saturday (7) moves 1 day.
                    Cal2.FocusDate = Cal2.FocusDate.AddDays(8 - Cal2.FocusWeekday)
                End If
                If Cal1.FocusDate > Cal2.FocusDate Then
                    Cal1.FocusDate = Cal2.FocusDate.AddDays(-6)
                End If
            Else 'months
                ' For example, day 10 of a 30-day month moves by -10+30 = 20 days to the 30th.
                If Cal2.FocusDay < Cal2.DaysInMonth Then
                    Cal2.FocusDate = Cal2.FocusDate.AddDays(-Cal2.FocusDay + Cal2.DaysInMonth)
                End If
                If Cal1.FocusDate > Cal2.FocusDate Then
                    Cal1.FocusDate = New Date(Cal2.FocusYear, Cal2.FocusMonth, 1)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' A new category reloads its formats with no preferred id, so the first format in that
    ''' category becomes selected. The guards skip reloads caused while the combo is being filled
    ''' with the form hidden or disabled.
    ''' </summary>
    Private Sub CatCom_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CatCom.SelectedIndexChanged
        'new 11-20-09
        On Error Resume Next
        If Me.Visible = True And Me.CatCom.Visible = True And Me.CatCom.Enabled = True Then
            MyLoadFormats("")
        End If
    End Sub
    '10-08-2009
    Private Sub cmdDeleteFormat_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdDeleteFormat.Click
        ' Deletes the selected user-created format after confirmation. Read-only formats are
        ' refused with a message, and nothing happens when no format is selected.
        On Error Resume Next
        Dim sMsg As String = ""
        If mSelectedPrintDef Is Nothing Then
            'Nothing to do
        ElseIf mSelectedPrintDef.IsReadOnly Then
            ' Any text left in sMsg is shown once, after focus has been restored.
            sMsg = "You are not allowed to delete this format." & Environment.NewLine _
                & "You can only delete the formats that you created using the Create New button."
        ElseIf mMainCal2.oaMsgBoxYesNo(Me, "Are you sure you want to delete this format?", "", False) Then
            Cursor.Current = Cursors.WaitCursor
            With mSelectedPrintDef
                ' The in-memory flag is set before the store call and reverted if it fails. The
                ' combos and lookups skip flagged formats, so after a successful delete the
                ' empty-id selection falls back to another format.
                .IsDeleted = True
                If .DeleteByPrintID() = 0 Then
                    MySelectFormat("")
                Else
                    .IsDeleted = False
                    sMsg = .ErrorDescription
                End If
            End With
            Cursor.Current = Cursors.Default
        End If
        ' Focus is restored before any message box appears.
        mySetFocus()
        If sMsg.Length > 0 Then
            mMainCal2.oaMsgBox(Me, sMsg)
        End If
    End Sub
    '10-08-2009
    Private Sub cmdEditFormat_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdEditFormat.Click
        ' Opens the format editor on the selected definition itself. If the editor reports saved,
        ' the definition is written back with SaveAsUpdate and reselected by id, so the combos
        ' pick up a changed name or category.
        On Error Resume Next
        Dim sMsg As String = ""
        If mSelectedPrintDef Is Nothing = False Then
            Cursor.Current = Cursors.WaitCursor
            Dim lCats As List(Of String) = mPrintDefFormats.GetLoadedCategories(False)
            ' Using disposes the editor dialog after it closes, whatever the outcome.
            Using fd As New frmPrintDefCal20()
                With fd
                    .SetupForm(mSelectedPrintDef, lCats)
                    Cursor.Current = Cursors.Default
                    .ShowDialog(Me)
                    If .IsSaved = True Then
                        If mSelectedPrintDef.SaveAsUpdate() = 0 Then
                            MySelectFormat(mSelectedPrintDef.PrintID)
                        Else
                            ' A failed update keeps the failure text to show after focus is
                            ' restored.
                            sMsg = mSelectedPrintDef.ErrorDescription
                        End If
                    End If
                End With
            End Using
            ' Redraws the preview whether or not anything was saved.
            MyDrawPrintDef()
            mySetFocus()
            Cursor.Current = Cursors.Default
            If sMsg.Length > 0 Then
                mMainCal2.oaMsgBox(Me, sMsg)
            End If
        End If
    End Sub
    '10-08-2009
    Private Sub cmdNewFormat_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdNewFormat.Click
        ' Creates a new format, seeded from the selected one when there is one. It is added to the
        ' loaded list only after SaveAsNew returns 0, then selected.
        On Error Resume Next
        Dim sMsg As String = ""
        Cursor.Current = Cursors.WaitCursor
        Dim pd As New PrintDefCalFormat
        If mSelectedPrintDef Is Nothing = False Then
            ' The new definition is passed to Copy on the current selection so it starts from that
            ' format.
            mSelectedPrintDef.Copy(pd)
        End If
        ' The id is blanked and the owner set to gApiUid before editing, so the copy is saved as a
        ' separate record.
        pd.PrintID = ""
        pd.OwnerUid = gApiUid
        Dim lCats As List(Of String) = mPrintDefFormats.GetLoadedCategories(False)
        Using fd As New frmPrintDefCal20()
            With fd
                .SetupForm(pd, lCats)
                Cursor.Current = Cursors.Default
                .ShowDialog(Me)
                If .IsSaved = True Then
                    ' On failure the new definition is discarded and its error text is shown.
                    If pd.SaveAsNew() = 0 Then
                        mPrintDefFormats.Formats.Add(pd)
                        MySelectFormat(pd.PrintID)
                    Else
                        sMsg = pd.ErrorDescription
                    End If
                End If
            End With
        End Using
        MyDrawPrintDef()
        mySetFocus()
        Cursor.Current = Cursors.Default
        If sMsg.Length > 0 Then
            mMainCal2.oaMsgBox(Me, sMsg)
        End If
    End Sub
    ''' <summary>
    ''' Finds the next Monday strictly after today by stepping from tomorrow. If today is Monday,
    ''' that is seven days ahead. The range is Monday through the following Sunday.
    ''' </summary>
    Private Sub cmdNextWeek_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdNextWeek.Click
        On Error Resume Next
        'First Day next week:
        Dim dtToday As Date = Date.Now
        dtToday = dtToday.Date
        ' Starting at tomorrow guarantees at most seven steps and never returns today.
        Dim FirstDaySchedule As Date = dtToday.AddDays(1)
        While FirstDaySchedule.DayOfWeek <> System.DayOfWeek.Monday
            FirstDaySchedule = FirstDaySchedule.AddDays(1)
        End While
        Cal1.FocusDate = FirstDaySchedule
        Cal2.FocusDate = FirstDaySchedule.AddDays(6)
    End Sub
    ''' <summary>
    ''' Same Monday search as next week, but the range ends on Friday, four days after Monday.
    ''' </summary>
    Private Sub cmdNextWorkWeek_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdNextWorkWeek.Click
        On Error Resume Next
        'First Day next week:
        Dim dtToday As Date = Date.Now
        dtToday = dtToday.Date
        Dim FirstDaySchedule As Date = dtToday.AddDays(1)
        While FirstDaySchedule.DayOfWeek <> System.DayOfWeek.Monday
            FirstDaySchedule = FirstDaySchedule.AddDays(1)
        End While
        Cal1.FocusDate = FirstDaySchedule
        Cal2.FocusDate = FirstDaySchedule.AddDays(4)
    End Sub
    ''' <summary>
    ''' Sets the range to the whole of next month, from its 1st to its last day.
    ''' </summary>
    Private Sub cmdNextMonth_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdNextMonth.Click
        On Error Resume Next
        Dim dtNextMonth As Date = Date.Now
        ' Starting from the 1st of the current month avoids overflow in AddMonths. The end is one
        ' month later minus one day, so a 30-day month ends on the 30th.
        dtNextMonth = New Date(dtNextMonth.Year, dtNextMonth.Month, 1).AddMonths(1)
        Cal1.FocusDate = dtNextMonth
        dtNextMonth = dtNextMonth.AddMonths(1).AddDays(-1)
        Cal2.FocusDate = dtNextMonth
    End Sub
    ''' <summary>
    ''' Sets the range from the 1st to the last day of the current month, using the same
    ''' plus-one-month-minus-one-day step.
    ''' </summary>
    Private Sub cmdThisMonth_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdThisMonth.Click
        On Error Resume Next
        Dim dtThisMonth As Date = Date.Now
        dtThisMonth = New Date(dtThisMonth.Year, dtThisMonth.Month, 1)
        Cal1.FocusDate = dtThisMonth
        dtThisMonth = dtThisMonth.AddMonths(1).AddDays(-1)
        Cal2.FocusDate = dtThisMonth
    End Sub
    ''' <summary>
    ''' Finds the most recent Monday on or before today by searching the seven days ending today.
    ''' </summary>
    Private Sub cmdThisWeek_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdThisWeek.Click
        On Error Resume Next
        'First Day this week:
        Dim dtToday As Date = Date.Now
        dtToday = dtToday.Date
        ' For example, on a Wednesday, today minus 6 is the previous Thursday. Stepping Friday,
        ' Saturday, Sunday reaches Monday, two days before today.
        Dim FirstDaySchedule As Date = dtToday.AddDays(-6)
        While FirstDaySchedule.DayOfWeek <> System.DayOfWeek.Monday
            FirstDaySchedule = FirstDaySchedule.AddDays(1)
        End While
        Cal1.FocusDate = FirstDaySchedule
        Cal2.FocusDate = FirstDaySchedule.AddDays(6)
    End Sub
    ''' <summary>
    ''' Same Monday search as this week, ending on Friday.
    ''' </summary>
    Private Sub cmdThisWorkWeek_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdThisWorkWeek.Click
        On Error Resume Next
        'First Day this week:
        Dim dtToday As Date = Date.Now
        dtToday = dtToday.Date
        Dim FirstDaySchedule As Date = dtToday.AddDays(-6)
        While FirstDaySchedule.DayOfWeek <> System.DayOfWeek.Monday
            FirstDaySchedule = FirstDaySchedule.AddDays(1)
        End While
        Cal1.FocusDate = FirstDaySchedule
        Cal2.FocusDate = FirstDaySchedule.AddDays(4)
    End Sub
    ''' <summary>
    ''' Both calendars get today, so the day-mode range is a single day.
    ''' </summary>
    Private Sub cmdToday_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdToday.Click
        On Error Resume Next
        Cal1.FocusDate = Date.Now
        Cal2.FocusDate = Date.Now
    End Sub
    Private Sub cmdTomorrow_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdTomorrow.Click
        On Error Resume Next
        Cal1.FocusDate = Date.Now.AddDays(1)
        Cal2.FocusDate = Date.Now.AddDays(1)
    End Sub
    ''' <summary>
    ''' Ends the wizard from any page. The page currently shown is saved by the FINISH move, the
    ''' result is marked accepted, and the form is hidden.
    ''' </summary>
    Private Sub cmdFinish_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdFinish.Click
        On Error Resume Next
        ' From the format page the date page was never saved, so the format and the calendars'
        ' current range are captured here before finishing.
        If mWizState.CurrentState = PWS_FORMAT Then
            Call MySetSelectedFormat()
            Call MyGetDateRange()
        End If
        Call MyPrintCalWizState(WIZM_FINISH)
        _IsOK = True
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Each form repaint also repaints the format preview and its size title.
    ''' </summary>
    Private Sub frmPrintWizardCal20_Paint(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'form_Paint event
        On Error Resume Next
        MyDrawPrintDef()
    End Sub
    Private Sub FormatCom_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles FormatCom.SelectedIndexChanged
        On Error Resume Next
        If Me.Visible = True And Me.FormatCom.Visible = True And Me.FormatCom.Enabled = True Then
            MySetSelectedFormat()
            MyDrawPrintDef()
        End If
    End Sub
    ''' <summary>
    ''' Paints the selected format's page layout into FormatPic within the stored maximum size, then
    ''' refreshes the paper-size label. Errors, including no selected format, are swallowed.
    ''' </summary>
    Private Sub MyDrawPrintDef()
        'Draws the selected paper format on FormatPic
        On Error Resume Next
        Dim oDrawPrintDef As New AccGDIDrawPrintDefFormatApi
        oDrawPrintDef.PaintPictureBox(mSelectedPrintDef, FormatPic, miPictureBoxWidthMax, miPictureBoxHeightMax)
        MySetFormatTitle()
    End Sub
    ''' <summary>
    ''' The preview box repaints itself on each Paint event. Error handling comes from
    ''' MyDrawPrintDef's own trap.
    ''' </summary>
    Private Sub FormatPic_Paint(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles FormatPic.Paint
        'picture box paint event
        MyDrawPrintDef()
    End Sub
    ''' <summary>
    ''' Advances one page, which saves the current page first, then focuses the new page's main
    ''' control.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        On Error Resume Next
        Dim bGood As Boolean = True
        If bGood = True Then
            Call MyPrintCalWizState(WIZM_NEXT)
            mySetFocus()
        End If
    End Sub
    ''' <summary>
    ''' Opens the printer dialog primed with the current printer settings. An error shows the
    ''' selector's message, a cancel keeps the previous printer, and a confirmed pick updates the
    ''' label and settings.
    ''' </summary>
    Private Sub cmdPrinter_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdPrinter.Click
        On Error Resume Next
        Dim Printer As New QUAVABEXPrinterSelect
        If _DocPrinterSettings Is Nothing = False Then
            ' Without prior settings, the selector starts from its own defaults.
            Printer.PrinterSettings = _DocPrinterSettings
        End If
        Dim lResult As Integer = Printer.GetPrinterWithDialog(Me, cPrinterKey)
        If lResult <> 0 Then
            mMainCal2.oaMsgBox(Me, Printer.ErrorDescription)
        Else
            If Printer.DialogCanceled = False Then
                Me.PrnLab.Text = Printer.PrinterName
                _DocPrinterSettings = Printer.PrinterSettings
            End If
        End If
    End Sub
    Private Sub MySetFormatTitle()
        ' paper format title
        On Error Resume Next
        ' Shows the page size in inches, or in millimetres when the format is flagged metric. For
        ' example, 8.5 by 11 inches shows as 215.9 by 279.4. No unit text is added.
        Me.lblFormatTitle2.Text = "Paper Size: " & MyConvertFromInches(mSelectedPrintDef.PageWidth, mSelectedPrintDef.IsSizeUnits_Millimeters).ToString _
                & " by " & (MyConvertFromInches(mSelectedPrintDef.PageHeight, mSelectedPrintDef.IsSizeUnits_Millimeters)).ToString
    End Sub
    ''' <summary>
    ''' Inches times 2540, rounded to a whole number by CInt, then divided by 100, gives millimetres
    ''' to two decimals. For example, 8.5 becomes 21590 and then 215.9. Non-metric values pass
    ''' through unchanged.
    ''' </summary>
    Private Function MyConvertFromInches(ByVal ValToConvert As Single, ByVal isMetric As Boolean) As Single
        On Error Resume Next
        If isMetric = True Then
            MyConvertFromInches = CInt(ValToConvert * 2540) / 100
        Else
            MyConvertFromInches = ValToConvert
        End If
    End Function
    ''' <summary>
    ''' Unchecking the day-per-column option clears the other three layout options. Clearing a box
    ''' that is already clear raises no event, so the cascade stops.
    ''' </summary>
    Private Sub DayPerColChk_CheckStateChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles DayPerColChk.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If Me.DayPerColChk.CheckState <> CheckState.Checked Then
                Me.WeekPerPageChk.CheckState = CheckState.Unchecked
                Me.WeekPerColChk.CheckState = CheckState.Unchecked
                Me.DayPerPageChk.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unchecking the day-per-page option likewise clears the other three layout options.
    ''' </summary>
    Private Sub DayPerPageChk_CheckStateChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles DayPerPageChk.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If Me.DayPerPageChk.CheckState <> CheckState.Checked Then
                Me.WeekPerPageChk.CheckState = CheckState.Unchecked
                Me.WeekPerColChk.CheckState = CheckState.Unchecked
                Me.DayPerColChk.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unchecking the week-per-column option clears the other three layout options.
    ''' </summary>
    Private Sub WeekPerColChk_CheckStateChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles WeekPerColChk.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If Me.WeekPerColChk.Checked = False Then
                Me.WeekPerPageChk.Checked = False
                Me.DayPerPageChk.Checked = False
                Me.DayPerColChk.Checked = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checking the week-per-page option clears the other three, so it cannot be combined with
    ''' them.
    ''' </summary>
    Private Sub WeekPerPageChk_CheckStateChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles WeekPerPageChk.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If Me.WeekPerPageChk.Checked = True Then
                Me.WeekPerColChk.Checked = False
                Me.DayPerPageChk.Checked = False
                Me.DayPerColChk.Checked = False
            End If
        End If
    End Sub
    Private Sub MyPrintCalWizState(ByVal WizMove As Integer)
        ' WizMove (which direction to move)  0=Back;  1=Next;  2=Force Finish mode
        ' Sets up the navigation buttons with Finish and Next versions
        ' 2:Finish 1:Next 0:Back
        'PURPOSE OF SUB:
        'This sub sets up the wizard to allow navigation though the forms
        'Also calls MyPrintCalSettingsToForm to pass settings back to the form controls
        'Saves the variables from the form to the settings object
        On Error Resume Next
        ' Order matters. Saving and hiding both dispatch on CurrentState, so they must run before
        ' the state changes, and loading and showing must run after it. At the last or first page
        ' the guard exits before anything is saved.
        With mWizState
            'prevent infinite loop
            If .CurrentState <> PWS_NONE Then
                ' A Back or Next move with no target page does nothing. Finish always proceeds.
                If WizMove = WIZM_BACK Then
                    'Test for the back button
                    If .BackState = PWS_NONE Then Exit Sub
                ElseIf WizMove = WIZM_NEXT Then
                    'Test for the next button
                    If .NextState = PWS_NONE Then Exit Sub
                End If
            End If

            'save the settings from the form to the object:
            MyFormToPrintCalSettings()
            'make the current form disappear using the new MyShowPrintCalWizardCtls
            MyShowPrintCalWizardCtls(False)
            'increment the state
            If WizMove = WIZM_NEXT Then
                ' Moves forward one page and sets its neighbours. The printer page has no next
                ' page, so Next is disabled there.
                Select Case .CurrentState
                    Case PWS_NONE
                        .BackState = PWS_NONE
                        .CurrentState = PWS_FORMAT
                        .NextState = PWS_DATERANGE
                    Case PWS_FORMAT
                        .BackState = PWS_FORMAT
                        .CurrentState = PWS_DATERANGE
                        .NextState = PWS_EVENTDATA
                    Case PWS_DATERANGE
                        .BackState = PWS_DATERANGE
                        .CurrentState = PWS_EVENTDATA
                        .NextState = PWS_FORMATOPTS
                    Case PWS_EVENTDATA
                        .BackState = PWS_EVENTDATA
                        .CurrentState = PWS_FORMATOPTS
                        .NextState = PWS_PRINTER
                    Case PWS_FORMATOPTS
                        .BackState = PWS_FORMATOPTS
                        .CurrentState = PWS_PRINTER
                        .NextState = PWS_NONE
                End Select
            ElseIf WizMove = WIZM_BACK Then
                ' Moves back one page. There is no case for the format page because its back state
                ' is NONE, so the guard has already exited.
                Select Case .CurrentState
                    Case PWS_DATERANGE
                        .BackState = PWS_NONE
                        .CurrentState = PWS_FORMAT
                        .NextState = PWS_DATERANGE
                    Case PWS_EVENTDATA
                        .BackState = PWS_FORMAT
                        .CurrentState = PWS_DATERANGE
                        .NextState = PWS_EVENTDATA
                    Case PWS_FORMATOPTS
                        .BackState = PWS_DATERANGE
                        .CurrentState = PWS_EVENTDATA
                        .NextState = PWS_FORMATOPTS
                    Case PWS_PRINTER
                        .BackState = PWS_EVENTDATA
                        .CurrentState = PWS_FORMATOPTS
                        .NextState = PWS_PRINTER
                End Select
            Else
                'Shortcut mode (Finish button)
                .BackState = PWS_NONE
                ' FINISH has no page of its own. The hide step saved the current page, and the
                ' load and show steps find no matching case.
                .CurrentState = PWS_FINISH
                .NextState = PWS_NONE
            End If
            'enable or disable the back and next button
            If .BackState = PWS_NONE Then
                Me.cmdBack.Enabled = False
            Else
                Me.cmdBack.Enabled = True
            End If
            If .NextState = PWS_NONE Then
                Me.cmdNext.Enabled = False
            Else
                Me.cmdNext.Enabled = True
            End If
            ' After finishing, Finish and Cancel are disabled so neither can fire again before the
            ' form is hidden.
            If .CurrentState = PWS_FINISH Then
                Me.cmdFinish.Enabled = False
                Me.cmdCancel.Enabled = False
            End If
            ' Leaving the format page forward re-reads the combo selection so mSelectedPrintDef
            ' matches what was shown.
            If WizMove = WIZM_NEXT And .BackState = PWS_FORMAT Then Call MySetSelectedFormat()   '10-11-2009
            'Pass the set of variables to the controls on the form
            MyPrintCalSettingsToForm()
            'Next call sets up the labels, controls and buttons that will be visable on the form
            MyShowPrintCalWizardCtls(True)
        End With
    End Sub
    ''' <summary>
    ''' Returns the checked state of the lstCalData item whose text equals sData. If no item
    ''' matches, the function keeps its default, False.
    ''' </summary>
    Private Function GetCalDataValue(ByVal sData As String) As Boolean
        'Purpose:  determine which field is currently selected
        On Error Resume Next
        Dim x As Integer
        With Me.lstCalData
            For x = 0 To .Items.Count - 1
                If .Items(x).ToString = sData Then
                    GetCalDataValue = .GetItemChecked(x)
                    Exit For
                End If
            Next
        End With
    End Function
    ''' <summary>
    ''' Checks or unchecks the item whose text equals sData. If no item matches, nothing changes.
    ''' </summary>
    Private Sub SetCalDataValue(ByVal sData As String, ByVal bValue As Boolean)
        'Purpose:  set the checked state of the given field
        On Error Resume Next
        Dim x As Integer
        With Me.lstCalData
            For x = 0 To .Items.Count - 1
                If .Items(x).ToString = sData Then
                    .SetItemChecked(x, bValue)
                    Exit For
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Saves only the controls of the page being left, chosen by CurrentState. It must run before
    ''' the state changes, and it does nothing for NONE or FINISH.
    ''' </summary>
    Private Sub MyFormToPrintCalSettings()
        'PURPOSE OF SUB:
        'Sub copies the information from the form's controls into the PrintCalSettings obj
        On Error Resume Next
        With mPrintCalSettings
            Select Case mWizState.CurrentState
                Case PWS_FORMAT
                    ' With no selected format, this line raises and Resume Next skips it, so the
                    ' previous PrintID stays. The category and name texts are still copied.
                    .PrintID = Me.mSelectedPrintDef.PrintID
                    .Category = Me.CatCom.Text
                    .FormatName = Me.FormatCom.Text
                Case PWS_DATERANGE
                    Call MyGetDateRange()
                Case PWS_EVENTDATA
                    .DoBlankPages = Me.BlankChk.Checked
                    .UseAllDay = Me.chkAllDay.Checked
                    .UseAppts = Me.chkAppt.Checked
                    .UseTasks = Me.chkTask.Checked
                    .UseDoneTasks = Me.chkDoneTask.Checked
                    ' In month mode the field list is hidden, so the field settings keep their
                    ' earlier values.
                    If mPrintCalSettings.IsModeMonths = False Then
                        .UseLocation = GetCalDataValue(cLocation)
                        .UseComment = GetCalDataValue(cComment)
                        .UseCats = GetCalDataValue(cCategories)
                        .UseContacts = GetCalDataValue(cContacts)
                        .UseContactAddress = GetCalDataValue(cContactAddress)
                        .UseContactPhone = GetCalDataValue(cContactPhone)
                        .UseContactEmail = GetCalDataValue(cContactEmail)
                        .UseApptStatus = GetCalDataValue(cApptStatus)
                        .UseTaskDueDate = GetCalDataValue(cDueDate)
                        .UseTaskCompleteDate = GetCalDataValue(cCompleteDate)
                        .UseTaskPriority = GetCalDataValue(cPriority)
                    End If
                Case PWS_FORMATOPTS
                    If mPrintCalSettings.IsModeDays Then
                        .DoSchedLines = Me.chkLinesDay.Checked
                        .DoWeekPerPage = Me.WeekPerPageChk.Checked
                        .DoWeekPerCol = Me.WeekPerColChk.Checked
                        .DoDayPerPage = Me.DayPerPageChk.Checked
                        .DoDayPerCol = Me.DayPerColChk.Checked
                        .DoSchedule = Me.SchChk.Checked
                        ' The list index is the hour, 0 to 23 for the start and 0 to 24 for the
                        ' end, where 24 is the trailing midnight entry.
                        .ScheduleStartHour = Me.lstStartTime.SelectedIndex
                        .ScheduleEndHour = Me.lstEndTime.SelectedIndex
                        ' Maps list position to minutes in the order the list was filled: 0 to 15,
                        ' 1 to 20, 3 to 60, and anything else, including 2 or no selection, to 30.
                        Select Case Me.lstInterval.SelectedIndex
                            Case 0
                                .ScheduleInterval = 15
                            Case 1
                                .ScheduleInterval = 20
                            Case 3
                                .ScheduleInterval = 60
                            Case 4
                                .ScheduleInterval = 120
                            Case Else
                                .ScheduleInterval = 30
                        End Select
                    ElseIf mPrintCalSettings.IsModeWeeks Then
                        .DoSchedLines = Me.chkLinesWeek.Checked
                    Else
                        .DoMonthWrap = Me.chkMonthWrap.Checked
                    End If
                Case PWS_PRINTER
                    .UseDate = Me.DateChk.Checked
                    .UsePage = Me.PageChk.Checked
                    .Header = Me.HeaderText.Text
                    .IsPrintPreview = Me.chkIsPrintPreview.Checked
                    ' The spinner's Decimal value is converted to Int32 for the copy count.
                    .NumberOfCopies = Convert.ToInt32(Me.sptNumCopies.Value)
            End Select
        End With
    End Sub
    Private Sub MyGetDateRange()
        'Sub pulls out the date ranges and updates the start and end variables in the PrintCalSettings obj
        'Private variables used::  PrintCalSettings
        '10-26-2011  cal1 is start dt and cal2 is end dt
        On Error Resume Next
        With mPrintCalSettings
            .StartDate = Cal1.FocusDate
            ' An end strictly after the start is used as it is. Otherwise the end is derived from
            ' the start according to the mode.
            If Cal1.FocusDate < Cal2.FocusDate Then
                .EndDate = Cal2.FocusDate
            ElseIf mPrintCalSettings.IsModeDays Then
                .EndDate = Cal1.FocusDate
            ElseIf mPrintCalSettings.IsModeWeeks Then
                ' In week mode with an equal or earlier end, the range becomes the start plus six
                ' days, one full week.
                .EndDate = Cal1.FocusDate.Date.AddDays(6)
            Else
                ' In month mode, the start is the 1st after snapping. For example, a 31-day month
                ' gives the start plus 30 days, which is its last day.
                .EndDate = Cal1.FocusDate.Date.AddDays(Cal1.DaysInMonth - 1)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Shows (True) or hides (False) the frame for CurrentState and sets the format title line.
    ''' Each page frame is moved to fraHeader's position, so all pages occupy the same spot on the
    ''' form.
    ''' </summary>
    Private Sub MyShowPrintCalWizardCtls(ByVal bMakeVis As Boolean)
        'PURPOSE OF SUB:
        'This sub shows the labels,buttons and frames to be visable on the form and hides
        'the generic controls that are not to be visable.
        On Error Resume Next
        'variables
        Dim sOldVal As String = ""
        ' On every page except the format page, the title shows "Category, FormatName" as last
        ' saved into the settings. The format page clears it because its combos already show this.
        If bMakeVis = True Then
            'update the titles
            If mWizState.CurrentState = PWS_FORMAT Then
                Me.lblFormatTitle1.Text = ""
            Else
                sOldVal = mPrintCalSettings.Category
                Me.lblFormatTitle1.Text = sOldVal & ", " & mPrintCalSettings.FormatName
            End If
        End If
        Select Case mWizState.CurrentState
            Case PWS_FORMAT
                ' Placing frames at fraHeader's top-left lets the pages overlay each other rather
                ' than needing separate layout.
                Me.picPaperFormat.Left = Me.fraHeader.Left
                Me.picPaperFormat.Top = Me.fraHeader.Top
                Me.picPaperFormat.Visible = bMakeVis
            Case PWS_DATERANGE
                Me.fraDateRange.Left = Me.fraHeader.Left
                Me.fraDateRange.Top = Me.fraHeader.Top
                Me.fraDateRange.Visible = bMakeVis
            Case PWS_EVENTDATA
                ' The field list is shown only outside month mode, matching the save and load code
                ' that skips those fields for months.
                Me.lstCalData.Visible = Not mPrintCalSettings.IsModeMonths
                Me.fraEventData.Left = Me.fraHeader.Left
                Me.fraEventData.Top = Me.fraHeader.Top
                Me.fraEventData.Visible = bMakeVis
            Case PWS_FORMATOPTS
                'SET LOCATION
                Me.fraFormatOptsDay.Left = Me.fraHeader.Left
                Me.fraFormatOptsDay.Top = Me.fraHeader.Top
                Me.fraFormatOptsWeek.Left = Me.fraHeader.Left
                Me.fraFormatOptsWeek.Top = Me.fraHeader.Top
                Me.fraFormatOptsMonth.Left = Me.fraHeader.Left
                Me.fraFormatOptsMonth.Top = Me.fraHeader.Top
                'MAKE VISIBLE
                If bMakeVis Then
                    If mPrintCalSettings.IsModeMonths Then
                        Me.fraFormatOptsMonth.Visible = True
                        Me.fraFormatOptsWeek.Visible = False
                        Me.fraFormatOptsDay.Visible = False

                    ElseIf mPrintCalSettings.IsModeWeeks Then
                        Me.fraFormatOptsMonth.Visible = False
                        Me.fraFormatOptsWeek.Visible = True
                        Me.fraFormatOptsDay.Visible = False
                    Else
                        Me.fraFormatOptsMonth.Visible = False
                        Me.fraFormatOptsWeek.Visible = False
                        Me.fraFormatOptsDay.Visible = True
                    End If

                Else
                    Me.fraFormatOptsMonth.Visible = False
                    Me.fraFormatOptsWeek.Visible = False
                    Me.fraFormatOptsDay.Visible = False
                End If

            Case PWS_PRINTER
                Dim bIsVisible As Boolean = True
                Me.lblNumCopies.Visible = bIsVisible
                Me.sptNumCopies.Visible = bIsVisible
                ' The preview option is loaded from the settings here, on both hide and show. On
                ' hide, the value has just been saved, so it reloads the same value.
                Me.chkIsPrintPreview.Checked = mPrintCalSettings.IsPrintPreview
                ' fraHeader is both the position anchor for every page and part of the printer
                ' page, so it is shown only with that page.
                Me.fraHeader.Visible = bMakeVis
                Me.fraPrinter.Visible = bMakeVis
        End Select
    End Sub
    ''' <summary>
    ''' Loads the controls of the page being entered from the settings object. There is no
    ''' date-range case, so the calendars keep whatever range they last held.
    ''' </summary>
    Private Sub MyPrintCalSettingsToForm()
        'PURPOSE OF SUB:
        'This sub copies the values from the PrintCalSettings obj to the generic form controls
        'When loading a new form or stepping back to a form it copies the values set before
        On Error Resume Next
        'varaibles
        Dim X As Integer, lCnt As Integer, iVal As Integer

        With mPrintCalSettings
            Select Case mWizState.CurrentState
                ' The format page has no stored control values; it only re-syncs mSelectedPrintDef
                ' with the combo.
                Case PWS_FORMAT
                    MySetSelectedFormat()
                Case PWS_EVENTDATA
                    Me.BlankChk.Checked = .DoBlankPages
                    Me.chkAllDay.Checked = .UseAllDay
                    Me.chkAppt.Checked = .UseAppts
                    Me.chkTask.Checked = .UseTasks
                    Me.chkDoneTask.Checked = .UseDoneTasks
                    If mPrintCalSettings.IsModeMonths = False Then
                        SetCalDataValue(cLocation, .UseLocation)
                        SetCalDataValue(cComment, .UseComment)
                        SetCalDataValue(cCategories, .UseCats)
                        SetCalDataValue(cContacts, .UseContacts)
                        SetCalDataValue(cContactAddress, .UseContactAddress)
                        SetCalDataValue(cContactPhone, .UseContactPhone)
                        SetCalDataValue(cContactEmail, .UseContactEmail)
                        SetCalDataValue(cApptStatus, .UseApptStatus)
                        SetCalDataValue(cDueDate, .UseTaskDueDate)
                        SetCalDataValue(cCompleteDate, .UseTaskCompleteDate)
                        SetCalDataValue(cPriority, .UseTaskPriority)
                    End If
                Case PWS_FORMATOPTS
                    If mPrintCalSettings.IsModeDays Then
                        Me.chkLinesDay.Checked = .DoSchedLines
                        Me.WeekPerPageChk.Checked = .DoWeekPerPage
                        Me.WeekPerColChk.Checked = .DoWeekPerCol
                        Me.DayPerPageChk.Checked = .DoDayPerPage
                        Me.DayPerColChk.Checked = .DoDayPerCol
                        Me.SchChk.Checked = .DoSchedule
                        iVal = .ScheduleStartHour
                        ' Out-of-range stored hours fall back to index 0, midnight, so setting
                        ' SelectedIndex cannot fail. The end list allows 0 to 24.
                        If iVal < 0 Or iVal >= Me.lstStartTime.Items.Count Then iVal = 0
                        Me.lstStartTime.SelectedIndex = iVal
                        iVal = .ScheduleEndHour
                        If iVal < 0 Or iVal >= Me.lstEndTime.Items.Count Then iVal = 0
                        Me.lstEndTime.SelectedIndex = iVal
                        iVal = 0
                        ' The interval is matched by its display text. Stored values
                        ' MyFormatInterval does not know, such as 120 or 45, become "30 min." and
                        ' select index 2. If no text matches, index 0 is used.
                        For X = 0 To Me.lstInterval.Items.Count - 1
                            If Me.lstInterval.Items(X).ToString = MyFormatInterval(.ScheduleInterval) Then
                                iVal = X
                                Exit For
                            End If
                        Next
                        Me.lstInterval.SelectedIndex = iVal
                        'New 07-2009 for special wrap option only available in weekly format
                    ElseIf mPrintCalSettings.IsModeWeeks Then
                        Me.chkLinesWeek.Checked = .DoSchedLines
                        'Old monthly format
                    Else
                        Me.chkMonthWrap.Checked = .DoMonthWrap
                    End If
                Case PWS_PRINTER
                    Me.DateChk.Checked = .UseDate
                    Me.PageChk.Checked = .UsePage
                    Me.HeaderText.Text = .Header
                    ' A stored count outside the spinner's range raises, and Resume Next skips it,
                    ' leaving the spinner unchanged.
                    Me.sptNumCopies.Value = .NumberOfCopies
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Gives the list text for an interval in minutes. 15, 20, 30 and 60 map to their own text, and
    ''' every other value maps to "30 min.".
    ''' </summary>
    Private Function MyFormatInterval(ByVal lInterval As Integer) As String
        Dim MyInterval As String
        Select Case lInterval
            Case 30
                MyInterval = "30 min."
            Case 15
                MyInterval = "15 min."
            Case 20
                MyInterval = "20 min."
            Case 60
                MyInterval = "60 min."
            Case Else
                MyInterval = "30 min."
        End Select
        MyFormatInterval = MyInterval
    End Function
    ''' <summary>
    ''' Puts focus on the main control of the current page. On the format page, the category combo
    ''' is preferred when it is visible.
    ''' </summary>
    Private Sub mySetFocus()
        On Error Resume Next
        Select Case mWizState.CurrentState
            Case PWS_FORMAT
                If Me.CatCom.Visible Then
                    Me.CatCom.Focus()
                Else
                    Me.FormatCom.Focus()
                End If
            Case PWS_DATERANGE
                Me.Cal1.Focus()
            Case PWS_EVENTDATA
                Me.BlankChk.Focus()
            Case PWS_FORMATOPTS
                ' Focus is requested on all three option checkboxes in turn. A control that cannot
                ' take focus leaves focus where it is, so which one ends up focused depends on
                ' which are visible.
                Me.chkLinesDay.Focus()
                Me.chkLinesWeek.Focus()
                Me.chkMonthWrap.Focus()
            Case PWS_PRINTER
                Me.HeaderText.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Selects a format by id and fills both combos for it. The static flag stops nested calls
    ''' while the combos' change events run.
    ''' </summary>
    Private Sub MySelectFormat(ByVal sPrintID As String)
        ' pick the default format and category
        '11-2010  found new bug - cat displays wrong when invalid pid sent
        Static bIsBusy As Boolean
        ' The busy flag is cleared at the end of the block, so a nested call simply does nothing.
        If bIsBusy = False Then
            bIsBusy = True
            'find the PrintID  , Else cat 1st found, Else generic, Else any
            Dim oPDef As PrintDefCalFormat = mPrintDefFormats.Formats.Find(Function(p As PrintDefCalFormat) Not p.IsDeleted AndAlso p.PrintID.Equals(sPrintID))
            ' Fallback order when the id is not found among undeleted formats: the first undeleted
            ' format in the category shown in CatCom, then the first undeleted Generic format,
            ' then the first entry in the list. An empty list selects nothing.
            If oPDef Is Nothing AndAlso mPrintDefFormats.Formats.Count > 0 Then
                oPDef = mPrintDefFormats.Formats.Find(Function(p As PrintDefCalFormat) Not p.IsDeleted AndAlso p.CategoryName = CatCom.Text.Trim)
                If oPDef Is Nothing Then
                    oPDef = mPrintDefFormats.Formats.Find(Function(p As PrintDefCalFormat) Not p.IsDeleted AndAlso p.CategoryName = "Generic")
                    If oPDef Is Nothing Then
                        oPDef = mPrintDefFormats.Formats(0)
                    End If
                End If
            End If
            If oPDef Is Nothing = False Then
                ' Categories are loaded first, because MyLoadFormats filters on CatCom.Text.
                MyLoadCategories(oPDef.CategoryName)
                MyLoadFormats(oPDef.PrintID)
            End If
            bIsBusy = False
        End If
    End Sub
    Private Sub MyLoadCategories(ByVal sCatName As String)
        'PURPOSE OF SUB:
        'Loads the category combobox
        'Private variables used:: CatCom,
        On Error Resume Next
        With CatCom
            .Items.Clear()
            Dim de As Collections.Generic.List(Of String) = mPrintDefFormats.GetLoadedCategories(False)
            Dim bWasCategorySelected As Boolean
            For Each s As String In de
                .Items.Add(s)
            Next
            ' Selects the category whose text matches exactly. Changing SelectedIndex can fire
            ' CatCom's change handler, which reloads formats when the form is visible.
            For X As Integer = 0 To .Items.Count - 1
                If .Items(X).ToString = sCatName Then
                    .SelectedIndex = X
                    bWasCategorySelected = True
                    Exit For
                End If
            Next
            ' With no match, the first category is used. An empty list makes this assignment
            ' raise, and the error is swallowed.
            If bWasCategorySelected = False Then
                'Defaults to first category loaded
                .SelectedIndex = 0
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills FormatCom with the undeleted formats of the category in CatCom, each carrying its
    ''' PrintID as the item key. It selects sPrintID if present, otherwise the first item, then
    ''' syncs mSelectedPrintDef.
    ''' </summary>
    Private Sub MyLoadFormats(ByVal sPrintID As String)
        'new 7/2009
        'PURPOSE OF SUB:
        'Sub loads the formats into the combobox
        'Private variables used::  CatCom, FormatCom, PrintDefFormats
        'sPrintID contains the id to the format that should be highlighted 
        On Error Resume Next
        Static bIsBusy As Boolean
        ' The static flag blocks re-entry from change events raised while the combo is refilled.
        If bIsBusy = True Then Exit Sub
        bIsBusy = True
        ' Filtering uses the combo's display text, so a format's CategoryName must equal that text
        ' exactly.
        Dim lRecs As String = CatCom.Text
        With FormatCom
            .Items.Clear()
            For Each oPDef As PrintDefCalFormat In mPrintDefFormats.Formats
                If oPDef.IsDeleted = False Then
                    If lRecs = oPDef.CategoryName Then
                        .Items.Add(New AccListBoxItem(oPDef.FormatName, oPDef.PrintID))
                    End If
                End If
            Next
            'Set the proper combo selection to the default format ID
            Dim defFormatInd As Integer
            ' An empty category leaves nothing selected, and MySetSelectedFormat then sets
            ' mSelectedPrintDef to Nothing.
            If .Items.Count > 0 Then
                If String.IsNullOrWhiteSpace(sPrintID) = False Then
                    For X As Integer = 0 To .Items.Count - 1
                        Dim oItem As AccListBoxItem = Me.FormatCom.Items(X)
                        If oItem.ItemKey = sPrintID Then
                            defFormatInd = X
                            Exit For
                        End If
                    Next
                End If
                ' defFormatInd starts at 0, so a blank or unmatched id selects the first format.
                .SelectedIndex = defFormatInd
            End If
        End With
        ' Always re-syncs the selected definition, even when the combo's own change handler was
        ' skipped.
        MySetSelectedFormat()
        bIsBusy = False
    End Sub
    ''' <summary>
    ''' Points mSelectedPrintDef at the undeleted format whose PrintID matches the selected combo
    ''' item's key, or at Nothing. The static flag blocks re-entry.
    ''' </summary>
    Private Sub MySetSelectedFormat()
        ' updates mSelectedPrintDef from FormatCom.SelectedItem
        On Error Resume Next
        Static bIsBusy As Boolean
        If bIsBusy = True Then Exit Sub
        bIsBusy = True
        ' Cleared first, so that no selection, or a key matching only deleted formats, leaves
        ' Nothing rather than a stale format.
        mSelectedPrintDef = Nothing
        Dim oItem As AccListBoxItem = Me.FormatCom.SelectedItem
        If oItem Is Nothing = False Then
            Dim sPd As String = oItem.ItemKey
            ' Linear search in list order; the first undeleted format with the matching PrintID
            ' wins.
            For Each oPDef As PrintDefCalFormat In mPrintDefFormats.Formats
                If oPDef.IsDeleted = False Then
                    If sPd = oPDef.PrintID Then
                        mSelectedPrintDef = oPDef
                        Exit For
                    End If
                End If
            Next
        End If

        bIsBusy = False
    End Sub
End Class
End Namespace
