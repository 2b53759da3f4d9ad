' Runs the calendar print wizard for day, week or month layouts and writes the chosen date range
' into an escape-coded print file. A public Print call stores its arguments in fields, and
' MyWizard loads saved settings and formats, shows the wizard dialog, saves the settings, finds
' the chosen format and passes it to MyPrintCal. MyPrintCal maps the mode to one of three
' generators, run under a stop form. Each generator writes a header built by MyPrintFileInitFull
' or MyPrintMonthInitWiz, then fetches one day at a time from the calendar API and appends text
' from the list and item formatters. Failures come back as negative codes, with the text kept in
' ErrorDescription.
Imports Newtonsoft.Json
Imports OaApiClient
Imports DorvaZa
Imports DorvaZa.CalView

Namespace QUAVABEX
Friend Class AccPrintCalWizard20
    ''' <summary>
    ''' Set by the public entry point. MyWizard branches on it to pick the dialog setup, and
    ''' MyPrintCal branches on it to pick the generator.
    ''' </summary>
    Public Enum WizardModeEnum
        Days = 0
        Weeks = 1
        Months = 2
    End Enum

    ''' <summary>
    ''' Each command string below starts with ESC (character 27). All except sPageBreak end with a
    ''' space that separates the command from the text after it. The print file is plain text with
    ''' these commands mixed in.
    ''' </summary>
    Private sEsc As String = Convert.ToChar(27)
    Private sZS As String = sEsc + "ZS "
    Private sID As String = sEsc + "ID "
    Private sTP5 As String = sEsc + "TP5 "
    Private sTP2 As String = sEsc + "TP2 "
    Private sKS As String = sEsc + "KS "
    Private sKE As String = sEsc + "KE "
    ''' <summary>
    ''' The fat and thin line pairs differ only in their LW value, 28 against 14. Days and weeks put
    ''' them around titles and items when schedule lines are on.
    ''' </summary>
    Private sDrawFatLine As String = sEsc + "LW28 " + sEsc + "LM1 "
    Private sDrawThinLine As String = sEsc + "LW14 " + sEsc + "LM1 "
    ''' <summary>
    ''' The three vertical moves differ only in their XY value. The week printer picks one by
    ''' weekday before each day block.
    ''' </summary>
    Private sVertMove33 As String = sEsc + "XM3 " + sEsc + "XD1 " + sEsc + "XY333 "
    Private sVertMove66 As String = sEsc + "XM3 " + sEsc + "XD1 " + sEsc + "XY667 "
    Private sVertMove83 As String = sEsc + "XM3 " + sEsc + "XD1 " + sEsc + "XY833 "
    Private sTP3 As String = sEsc + "TP3 "
    Private sJC As String = sEsc + "JC "
    ''' <summary>
    ''' Has no trailing space, so it can be searched for inside footer text. Callers append " "
    ''' themselves when emitting it.
    ''' </summary>
    Private sPageBreak As String = sEsc + "ZP"
    Private sIF0 As String = sEsc + "IF0 "
    ''' <summary>
    ''' The task pair uses 288 and the appointment pair uses 720. The first line of an item gets IL,
    ''' IF0 and ZT, and each later line gets only IL and ZS.
    ''' </summary>
    Private sILTask As String = sEsc + "IL288 "
    Private sZTTask As String = sEsc + "ZT288 "
    Private sILAppt As String = sEsc + "IL720 "
    Private sZTAppt As String = sEsc + "ZT720 "

    ''' <summary>
    ''' Codes passed to MyPrintCalWithStopForm to choose what it generates. PrintText only switches
    ''' on progress.
    ''' </summary>
    Private Const PSTOP_NONE = 0
    Private Const PSTOP_PrintText = 1
    Private Const PSTOP_PRNDAYS = 40
    Private Const PSTOP_PRNWEEKS = 41
    Private Const PSTOP_PRNMONTHS = 42

    ''' <summary>
    ''' These fields are filled by PrintDays, PrintWeeks or PrintMonths before MyWizard runs.
    ''' MyWizard and the generators read them instead of taking parameters, so they must be set
    ''' first.
    ''' </summary>
    Private mWizardMode As WizardModeEnum
    Private mParentForm As frmAccCalMain
    Private msUserID As String
    Private mdDefaultStartDate As Date
    Private msOwnerUid As String
    Private msFilterByCatID As String
    Private mbStartOnMonday As Boolean
    Private mbUse24HourClock As Boolean
    ''' <summary>
    ''' Number of virtual slots reserved for each month box. The month header and the month
    ''' generator must agree on this value, because slot numbers are computed from it.
    ''' </summary>
    Private Const mcMonthVPCount As Integer = 52

    ''' <summary>
    ''' Holds the message of the first failure in the latest call. Each public Print call clears it,
    ''' and later steps usually keep an earlier message instead of replacing it.
    ''' </summary>
    Private _ErrorDescription As String
    Public Property ErrorDescription() As String
        Get
            ErrorDescription = _ErrorDescription
        End Get
        Set(value As String)
            _ErrorDescription = value
        End Set
    End Property

    ''' <summary>
    ''' Set by MyPrintCal after a print attempt and read by LogPrintCalActivity. The info string
    ''' describes the format and printer for the log entry.
    ''' </summary>
    Private mbPrintSuccess As Boolean
    Private msPrintSuccessInfo As String
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function PrintDays(uParentForm As frmAccCalMain, ByVal sUserID As String,
                      ByVal dDefaultStartDate As Date, ByVal sOwnerUid As String,
                      ByVal sFilterByCatID As String, ByVal bStartOnMonday As Boolean,
                      bUse24HourClock As Boolean) As Integer
        ' Returns 0 on success or when the user closes the wizard without OK. Returns MyWizard's
        ' negative code when a step fails, or -2341 if an unexpected error escapes. In every
        ' failure case ErrorDescription holds the reason.
        On Error GoTo HandleErr
        Dim iRes As Integer
        _ErrorDescription = ""
        ' Cleared so that the log call below records only a success from this run, not one left
        ' over from an earlier call.
        mbPrintSuccess = False
        mParentForm = uParentForm
        msUserID = sUserID
        mdDefaultStartDate = dDefaultStartDate
        msOwnerUid = sOwnerUid
        msFilterByCatID = sFilterByCatID
        mbStartOnMonday = bStartOnMonday
        mbUse24HourClock = bUse24HourClock

        mWizardMode = WizardModeEnum.Days
        iRes = MyWizard()
        ' Runs even after a failed or cancelled wizard. It writes nothing unless MyPrintCal set
        ' mbPrintSuccess during this run.
        LogPrintCalActivity("Days", "")
TryAgain:
        ' Shared exit for the normal path and for the error handler, which resumes here after
        ' recording its code.
        On Error Resume Next
        PrintDays = iRes
        Exit Function
HandleErr:
        _ErrorDescription = "Unable to print the Days: " + Err.Description
        iRes = -2341
        Resume TryAgain

    End Function

    Public Function PrintWeeks(uParentForm As frmAccCalMain, ByVal sUserID As String,
                      ByVal dDefaultStartDate As Date, ByVal sOwnerUid As String,
                      ByVal sFilterByCatID As String, ByVal bStartOnMonday As Boolean,
                      bUse24HourClock As Boolean) As Integer
        ' Same flow as PrintDays. Only the Weeks mode, the log label and the -2342 error code
        ' differ.
        On Error GoTo HandleErr

        Dim iRes As Integer
        _ErrorDescription = ""
        mbPrintSuccess = False
        mParentForm = uParentForm
        msUserID = sUserID
        mdDefaultStartDate = dDefaultStartDate
        msOwnerUid = sOwnerUid
        msFilterByCatID = sFilterByCatID
        mbStartOnMonday = bStartOnMonday
        mbUse24HourClock = bUse24HourClock

        mWizardMode = WizardModeEnum.Weeks
        iRes = MyWizard()
        LogPrintCalActivity("Weeks", "")
TryAgain:
        On Error Resume Next
        PrintWeeks = iRes
        Exit Function
HandleErr:
        _ErrorDescription = "Unable to print the Weeks: " + Err.Description
        iRes = -2342
        Resume TryAgain

    End Function

    Public Function PrintMonths(uParentForm As frmAccCalMain, ByVal sUserID As String,
                      ByVal dDefaultStartDate As Date, ByVal sOwnerUid As String,
                      ByVal sFilterByCatID As String, ByVal bStartOnMonday As Boolean,
                      bUse24HourClock As Boolean) As Integer
        ' Same flow as PrintDays. Only the Months mode, the log label and the -2343 error code
        ' differ.
        On Error GoTo HandleErr

        Dim iRes As Integer
        _ErrorDescription = ""
        mbPrintSuccess = False
        mParentForm = uParentForm
        msUserID = sUserID
        mdDefaultStartDate = dDefaultStartDate
        msOwnerUid = sOwnerUid
        msFilterByCatID = sFilterByCatID
        mbStartOnMonday = bStartOnMonday
        mbUse24HourClock = bUse24HourClock

        mWizardMode = WizardModeEnum.Months
        iRes = MyWizard()
        LogPrintCalActivity("Months", "")
TryAgain:
        On Error Resume Next
        PrintMonths = iRes
        Exit Function
HandleErr:
        _ErrorDescription = "Unable to print the Months: " + Err.Description
        iRes = -2343
        Resume TryAgain

    End Function

    ''' <summary>
    ''' Each step runs only while iRes is 0, so the caller sees the first failing step's code and
    ''' message. A dialog closed without OK leaves bOK False, which skips saving and printing and
    ''' returns 0.
    ''' </summary>
    Private Function MyWizard() As Integer
        'This function must be called with the data initialized
        'This is a wizard.  It will give the user a list of print options
        On Error GoTo HandleErr

        Dim iRes As Integer
        Dim oDef As QUAVABEX.PrintDefCalFormats = Nothing
        Dim bOK As Boolean
        Dim pSet As Printing.PrinterSettings = Nothing
        Dim oOpt As AccPrintSettingsCal = Nothing

        ' iRes starts at 0, so this first block always runs. The If only keeps the same step
        ' pattern as the later blocks.
        If iRes = 0 Then
            oOpt = New AccPrintSettingsCal
            With oOpt
                Select Case mWizardMode
                    Case WizardModeEnum.Weeks
                        .SetModeWeeks()
                    Case WizardModeEnum.Months
                        .SetModeMonths()
                    Case Else
                        .SetModeDays()
                End Select
                .UserID = msUserID
                ' Loads the user's saved options for the mode selected just above, so the mode
                ' must be set before this call.
                iRes = .GetSettings()
                If iRes <> 0 Then
                    _ErrorDescription = .ErrorDescription
                End If
            End With
        End If

        If iRes = 0 Then
            'load the array of formats
            oDef = New PrintDefCalFormats
            ' Loads every available format. The one the user picks is matched later by PrintID.
            iRes = oDef.GetFormats(False)
            If iRes <> 0 Then _ErrorDescription = oDef.ErrorDescription
        End If

        If iRes = 0 Then
            'initialize the print options based on object data
            With oOpt
                ' The caller's start date, owner, filter and clock choices overwrite the values
                ' just loaded, so the dialog opens with them.
                .StartDate = mdDefaultStartDate
                .OwnerUid = msOwnerUid
                .FilterByCatID = msFilterByCatID
                .StartOnMonday = mbStartOnMonday
                .Use24HourClock = mbUse24HourClock
            End With

            'create and initialize the window to be displayed
            Using wPrint As New frmPrintWizardCal20
                With wPrint
                    Select Case mWizardMode
                        Case WizardModeEnum.Days
                            iRes = .SetupFormForDays(oDef, oOpt)
                        Case WizardModeEnum.Weeks
                            iRes = .SetupFormForWeeks(oDef, oOpt)
                        Case WizardModeEnum.Months
                            iRes = .SetupFormForMonths(oDef, oOpt)
                        Case Else
                            iRes = -2566
                            _ErrorDescription = "Invalid Print Wizard Mode: " + mWizardMode.ToString
                    End Select
                    ' Keeps a message already set by the Case Else branch and otherwise takes the
                    ' form's own message.
                    If iRes <> 0 AndAlso _ErrorDescription.Length = 0 Then _ErrorDescription = wPrint.ErrorDescription


                    'show the window
                    If iRes = 0 Then
                        ' Resets any wait cursor before the modal dialog appears.
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        wPrint.ShowDialog(mParentForm)
                        bOK = wPrint.IsOK
                        If bOK Then
                            ' Captured while the form is still alive, because the Using block
                            ' disposes it right after.
                            pSet = wPrint.DocPrinterSettings
                        End If
                    End If
                End With
            End Using
        End If


        'save any information for future reference
        If iRes = 0 Then
            If bOK Then
                With oOpt
                    ' Saved after OK and before printing, so the choices persist even if printing
                    ' fails afterwards.
                    iRes = .SaveSettings
                    If iRes <> 0 Then _ErrorDescription = .ErrorDescription
                End With
            End If
        End If

        If iRes = 0 Then
            If bOK Then
                'print the data
                Dim PDef As PrintDefCalFormat = Nothing
                ' Linear search for the PrintID the dialog stored in oOpt. The first match wins.
                For Each PDefTemp As PrintDefCalFormat In oDef.Formats
                    If PDefTemp.PrintID = oOpt.PrintID Then
                        PDef = PDefTemp
                        Exit For
                    End If
                Next

                ' bOK is reused here as the cancel flag that MyPrintCal fills through its ByRef
                ' parameter.
                bOK = False
                If PDef Is Nothing Then
                    ' A PrintID with no matching loaded format stops the print with -632.
                    iRes = -632
                    _ErrorDescription = "The selected print format could not be found."
                Else
                    iRes = MyPrintCal(PDef, oOpt, pSet, bOK)
                End If
            End If
        End If


TryAgain:
        On Error Resume Next

        MyWizard = iRes
        Exit Function

HandleErr:
        _ErrorDescription = "Unable to complete the print wizard: " + Err.Description
        iRes = -2351
        Resume TryAgain
    End Function

    ''' <summary>
    ''' Turns the mode into a PSTOP code and runs the stop-form print. On success it records the
    ''' format and printer text for the activity log.
    ''' </summary>
    Private Function MyPrintCal(uPrintDef As PrintDefCalFormat, uPrintCalSettings As AccPrintSettingsCal, uPrinterSettings As System.Drawing.Printing.PrinterSettings,
                                ByRef bUserCanceled As Boolean) As Integer
        'This function prints the current setting.  It requires
        'that a wizard has been run
        Dim iRes As Integer
        Dim iPrintFunc As Integer
        On Error GoTo HandleErr

        bUserCanceled = False
        Select Case mWizardMode
            Case WizardModeEnum.Days
                iPrintFunc = PSTOP_PRNDAYS
            Case WizardModeEnum.Weeks
                iPrintFunc = PSTOP_PRNWEEKS
            Case WizardModeEnum.Months
                iPrintFunc = PSTOP_PRNMONTHS
            Case Else
                _ErrorDescription = "Invalide Mode in Print Calendar: " + mWizardMode.ToString
                iRes = -933
        End Select

        If iRes = 0 Then
            ' iPrintFunc stays 0 only for an invalid mode, and that case has already set iRes.
            If iPrintFunc <> 0 Then
                If Not bUserCanceled Then
                    iRes = MyPrintCalWithStopForm(iPrintFunc, uPrintDef, uPrintCalSettings, uPrinterSettings, bUserCanceled, "")
                End If

            End If
        End If

        ' A success needs both a zero result and no cancel. A stop pressed by the user returns 0
        ' but is still not counted as printed.
        mbPrintSuccess = (iRes = 0) AndAlso (Not bUserCanceled)
        If mbPrintSuccess Then
            Dim sCategoryName As String = ""
            Dim sFormatName As String = ""
            Dim sPrinterName As String = ""
            If uPrintDef IsNot Nothing Then
                If Not String.IsNullOrWhiteSpace(uPrintDef.CategoryName) Then
                    sCategoryName = uPrintDef.CategoryName
                End If
                If Not String.IsNullOrWhiteSpace(uPrintDef.FormatName) Then
                    sFormatName = uPrintDef.FormatName
                End If
            End If
            If uPrinterSettings IsNot Nothing Then
                If Not String.IsNullOrWhiteSpace(uPrinterSettings.PrinterName) Then
                    sPrinterName = uPrinterSettings.PrinterName
                End If
            End If
            ' For example, category A, format B and printer P give "Format=A:B, Printer=P". A
            ' missing or blank part becomes empty text.
            msPrintSuccessInfo = String.Format("Format={0}:{1}, Printer={2}", sCategoryName, sFormatName, sPrinterName)
        End If
TryAgain:
        On Error Resume Next
        MyPrintCal = iRes
        Exit Function

HandleErr:
        _ErrorDescription = "Error in MyPrintCal: " + Err.Description
        iRes = -944
        Resume TryAgain
    End Function

    ''' <summary>
    ''' Removes the file when the name is set and the file exists. Any failure is ignored so that
    ''' cleanup can never raise an error.
    ''' </summary>
    Private Sub myKillFile(ByVal sFile As String)
        Try
            If Not String.IsNullOrEmpty(sFile) AndAlso IO.File.Exists(sFile) Then
                IO.File.Delete(sFile)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Shows a stop form, builds the print file with the generator for iPrintMode, and keeps the
    ''' form up briefly. It then hands the file to a print document. An error or a cancel deletes
    ''' the file, and the form is closed on every exit path.
    ''' </summary>
    Private Function MyPrintCalWithStopForm(ByVal iPrintMode As Integer,
                                             ByVal uPrintDef As PrintDefCalFormat, uPrintCalSettings As AccPrintSettingsCal, Optional uPrinterSettings As System.Drawing.Printing.PrinterSettings = Nothing,
                                             Optional ByRef bUserCanceled As Boolean = False, Optional ByVal sPrintText As String = "") As Integer
        On Error GoTo HandleErr
        Dim iRes As Integer
        Dim frm As frmStopPrint = Nothing
        Dim dTimer As Date
        Dim sPrintFile As String
        Dim bBackground As Boolean
        bUserCanceled = False
        ' Raised to at least 1 here. The generators read NumberOfCopies directly and emit one
        ' repeat command per extra copy.
        Dim iCopies As Integer = uPrintCalSettings.NumberOfCopies
        If iCopies < 1 Then iCopies = 1
        ' In text mode, empty or whitespace text counts as a cancel, so no form, file or print
        ' follows.
        If iPrintMode = PSTOP_PrintText Then
            bUserCanceled = String.IsNullOrWhiteSpace(sPrintText)
        End If
        If iRes = 0 And Not bUserCanceled Then
            'create the print stop form
            frm = New frmStopPrint
            frm.Text = "Printing"
            frm.SetMessage("Preparing to Print")
            frm.PercentOff()
            dTimer = Now
            Cursor.Current = Cursors.Default
            ' Shown like a dialog but without blocking, so the code below keeps running while the
            ' user can press stop.
            frm.StartModalSim(mParentForm)
        End If

        sPrintFile = ""
        If iRes = 0 AndAlso Not bUserCanceled Then
            'the calendar file has page breaks
            sPrintFile = AccPrintCalFile.oaCalPrnFile()
            'this is used when printing to the display
            bBackground = True
        End If


        If iRes = 0 And Not bUserCanceled Then
            Select Case iPrintMode
                Case PSTOP_PrintText
                    ' Text mode only switches the progress display on. No file is written for it
                    ' here.
                    frm.PercentOn()
                Case PSTOP_PRNDAYS
                    iRes = MyPrintCalDaysWizNew(uPrintDef, uPrintCalSettings, sPrintFile, frm)
                Case PSTOP_PRNWEEKS
                    iRes = MyPrintCalWeeksWizNew(uPrintDef, uPrintCalSettings, sPrintFile, frm)
                Case PSTOP_PRNMONTHS
                    iRes = MyPrintCalMonthsWizNew(uPrintDef, uPrintCalSettings, sPrintFile, frm)
                Case Else
                    iRes = -993
                    _ErrorDescription = "Invalid Printing Mode: " + iPrintMode.ToString
            End Select
        End If

        If iRes = 0 And Not bUserCanceled Then
            'wait for at least 1 second
            If frm.IsPercentOn Then frm.SetPercent(1, 1, True)
            ' Loops until the clock is at least two whole seconds past dTimer, pumping messages so
            ' the stop button responds. Math.Abs ensures a clock moved backwards still ends the
            ' loop.
            Do While Math.Abs(DateDiff(DateInterval.Second, dTimer, Now)) <= 1
                Application.DoEvents()
                Application.DoEvents()
                Application.DoEvents()
                If frm.Stopped Then Exit Do
            Loop
            ' A stop pressed during the wait counts as a cancel, so nothing is printed.
            If frm.Stopped Then bUserCanceled = True
        End If

        If iRes = 0 And Not bUserCanceled Then
            'print the file
            Dim mPrintDoc As New QUAVABEXPrintDocument
            With mPrintDoc
                .FileToPrint = sPrintFile


                ' Exactly one of printer output or preview is set, based on the wizard's preview
                ' choice.
                .IsPrintToPrinter = Not uPrintCalSettings.IsPrintPreview
                .IsPrintPreview = uPrintCalSettings.IsPrintPreview

                If uPrinterSettings IsNot Nothing Then
                    'the following code is to ensure a repeatable printer settings object is always set
                    'in the print document
                    .DocPrinterSettings = uPrinterSettings
                    If uPrintDef IsNot Nothing Then
                        ' The format's orientation overrides the dialog's page setting. A format
                        ' that is neither portrait nor landscape leaves the dialog's choice in
                        ' place.
                        If uPrintDef.IsOrient_Portrait Then
                            .DocPrinterSettings.DefaultPageSettings.Landscape = False
                        ElseIf uPrintDef.IsOrient_Landscape Then
                            .DocPrinterSettings.DefaultPageSettings.Landscape = True
                        End If
                    End If
                End If

            End With


            If bBackground Then
                ' The parent form takes over the document. The file is kept on this path because
                ' iRes stays 0 and no cancel is set.
                mParentForm.PrintInBackground(mPrintDoc)
            Else
                frm.PercentOff()
                frm.SetMessage("Printing")

                With mPrintDoc
                    ' Prints synchronously and copies the printed page count into the settings. A
                    ' nonzero result or a stop is then reported as a cancel.
                    iRes = .PrintDocument(mParentForm)
                    If iRes = 0 Then
                        uPrintCalSettings.TotalPageCount = .PrintedPageCount
                        uPrintCalSettings.PageCount = .PrintedPageCount
                    End If
                End With

                If iRes <> 0 Then
                    bUserCanceled = True
                ElseIf frm.Stopped Then
                    bUserCanceled = True
                End If
            End If
        End If

TryAgain:
        On Error Resume Next
        ' Any error or cancel reports bUserCanceled True to the caller and removes the partial
        ' print file.
        If iRes <> 0 OrElse bUserCanceled Then
            bUserCanceled = True
            myKillFile(sPrintFile)
        End If
        If frm IsNot Nothing Then
            frm.StopModalSim()
            frm = Nothing
        End If
        MyPrintCalWithStopForm = iRes
        Exit Function

HandleErr:
        _ErrorDescription = "Unable to create cancel form for printing: " + Err.Description
        iRes = -6823
        Resume TryAgain

    End Function

    ''' <summary>
    ''' Copies the wizard settings into a new AccPrintCalOptions. It also normalizes the layout
    ''' flags and the date range that the generators rely on.
    ''' </summary>
    Private Function MyPCOptInit(uPrintCalWizOpt As AccPrintSettingsCal) _
        As AccPrintCalOptions
        Dim uPCOpt As New AccPrintCalOptions

        'initialize the common print options
        With uPrintCalWizOpt
            uPCOpt.DoBlankPages = .DoBlankPages
            uPCOpt.UseAllDay = .UseAllDay
            uPCOpt.UseAppts = .UseAppts
            uPCOpt.UseTasks = .UseTasks
            uPCOpt.UseDoneTasks = .UseDoneTasks
            uPCOpt.UseLocation = .UseLocation
            uPCOpt.UseComment = .UseComment
            uPCOpt.UseCats = .UseCats
            uPCOpt.UseContacts = .UseContacts
            uPCOpt.UseApptStatus = .UseApptStatus
            uPCOpt.UseTaskDueDate = .UseTaskDueDate
            uPCOpt.UseTaskCompleteDate = .UseTaskCompleteDate
            uPCOpt.UseTaskPriority = .UseTaskPriority

            uPCOpt.DoSchedLines = .DoSchedLines
            uPCOpt.DoWeekPerPage = .DoWeekPerPage
            uPCOpt.DoWeekPerCol = .DoWeekPerCol
            uPCOpt.DoDayPerPage = .DoDayPerPage
            uPCOpt.DoDayPerCol = .DoDayPerCol
            ' Only the highest-priority layout flag survives, in the order week per page, week per
            ' column, day per page, day per column. For example, week per column together with day
            ' per page keeps only week per column.
            If uPCOpt.DoWeekPerPage Then
                uPCOpt.DoWeekPerCol = False
                uPCOpt.DoDayPerPage = False
                uPCOpt.DoDayPerCol = False
            ElseIf uPCOpt.DoWeekPerCol Then
                uPCOpt.DoDayPerPage = False
                uPCOpt.DoDayPerCol = False
            ElseIf uPCOpt.DoDayPerPage Then
                uPCOpt.DoDayPerCol = False
            End If

            uPCOpt.DoSchedule = .DoSchedule
            uPCOpt.ScheduleStartHour = .ScheduleStartHour
            uPCOpt.ScheduleEndHour = .ScheduleEndHour
            uPCOpt.ScheduleInterval = .ScheduleInterval
            uPCOpt.Use24HourClock = .Use24HourClock

            ' Times are dropped. An end before the start is clamped to the start, so the day loops
            ' run at least once.
            uPCOpt.StartDate = .StartDate.Date
            uPCOpt.EndDate = .EndDate.Date
            If uPCOpt.EndDate < uPCOpt.StartDate Then uPCOpt.EndDate = uPCOpt.StartDate
        End With

        Return uPCOpt
    End Function

    ''' <summary>
    ''' Builds the month header with one 52-slot block per box, laid out NumAcross by NumDown.
    ''' Within a block, slot 0 is the whole box, slot 1 is the month title, slots 2 to 8 hold the
    ''' weekday names and slots 9 to 50 are the day cells. MyPrintCalMonthsWizNew writes to these
    ''' slots by number.
    ''' </summary>
    Private Function MyPrintMonthInitWiz(uPrintDef As PrintDefCalFormat,
                                   ByVal bUseDate As Boolean, ByVal bUsePage As Boolean, ByVal sHeader As String, ByVal bDoMonthWrap As Boolean, ByVal bStartOnMonday As Boolean) _
                                   As String
        'Description:
        'this function initializes the output for months

        Dim RetVal As String = ""
        Dim sFootTemp As String = ""
        Dim iPos As Integer
        Dim iX As Integer
        Dim iTabStop As Integer
        Dim iPageWidth, iPageHeight As Integer
        Dim iTempWidth, iTempLeft, iTempTop As Integer
        Dim iPageLeft As Integer
        Dim iPageTop As Integer
        Dim iFootVMargin As Integer
        Dim iHeadVMargin As Integer
        Dim iTopMargin As Integer
        Dim sDayName As String = ""
        Dim sDate As String = ""
        Dim sPageHeaderString As String
        Dim iTotalOnEachDownPage As Integer
        Dim bCondensed As Boolean
        Dim sCommands As String
        Dim sStartUp As String
        Dim sHeads As String
        Dim sFoots As String
        Dim sLines As String
        Dim lF As Integer
        Dim lFirst As Integer

        If bUseDate Then
            ' The long date pattern of today is used as the left footer. sPageHeaderString
            ' supplies the right footer.
            sDate = Date.Now.ToString("D")
        End If
        sPageHeaderString = ""
        If bUsePage Then
            sPageHeaderString = sPageBreak + " "
        End If

        'multiple everything will output the total number of elements on each page
        iTotalOnEachDownPage = uPrintDef.NumAcross * uPrintDef.NumDown
        If iTotalOnEachDownPage < 1 Then
            iTotalOnEachDownPage = 1
        End If
        ' Reserves 52 slots per box. For example, 2 across by 2 down gives VN208.
        RetVal = sEsc + "VN" + (mcMonthVPCount * iTotalOnEachDownPage).ToString + " "
        RetVal = RetVal + sEsc + "TN5 "        'needed to forced baseline alignment
        If Not String.IsNullOrEmpty(sHeader) Then
            ' Header and footer counts equal the number of boxes per page, and they are sent only
            ' when there is header or footer text.
            RetVal = RetVal + sEsc + "HN" + iTotalOnEachDownPage.ToString + " "
        End If
        If (Not String.IsNullOrEmpty(sDate)) OrElse (Not String.IsNullOrEmpty(sPageHeaderString)) Then
            RetVal = RetVal + sEsc + "FN" + iTotalOnEachDownPage.ToString + " "
        End If

        'turn on bulk parse
        RetVal = RetVal + (sEsc + "BS ")

        'initialize the columns and center position based on print definition
        If uPrintDef.NumAcross > 1 Then
            ' Multi-column layouts shorten the weekday names to one letter (see below).
            bCondensed = True
        End If

        sCommands = ""
        sStartUp = ""
        sHeads = ""
        sFoots = ""
        sLines = ""

        'initialize the fonts for use
        sStartUp = sStartUp + MyTextDefWiz(uPrintDef, 1, 0, 0) + sEsc + "TE "  'zero tab
        sStartUp = sStartUp + MyTextDefWiz(uPrintDef, 2, 1, 0) + sEsc + "TE "  'day number
        sStartUp = sStartUp + MyTextDefWiz(uPrintDef, 3, 1, 0) + sEsc + "TB " + sEsc + "TE "  'overflow indicator
        sStartUp = sStartUp + MyTextDefWiz(uPrintDef, 4, 1, 10) + sEsc + "TE "  'appointments
        sStartUp = sStartUp + MyTextDefWiz(uPrintDef, 5, 2, 0) + sEsc + "TE "  'month title

        lF = 0
        ' lF counts boxes row by row. lFirst is taken before the increment, so box one uses slots
        ' 0 to 51 and box two uses 52 to 103. lF after the increment is the one-based index for HI
        ' and FI.
        For j As Integer = 1 To uPrintDef.NumDown
            For iAcross As Integer = 1 To uPrintDef.NumAcross
                'calculate the virtual screen for the first and second box
                lFirst = lF * mcMonthVPCount
                lF = lF + 1
                With uPrintDef
                    ' Inches convert at 1440 units each. Left adds the side margin, the horizontal
                    ' pitch times the zero-based column, and the print margin. For example, 0.25,
                    ' 4 and 0.25 in the second column give 6480.
                    iPageWidth = CInt(.PrintWidth * 1440)
                    iPageHeight = CInt(.PrintHeight * 1440)
                    iTopMargin = CInt(.PrintTopMargin * 1440)
                    If .TabStop > 0 Then
                        iTabStop = CInt(.TabStop * 1440)
                    Else
                        iTabStop = 1440 \ 2  '.5"
                    End If
                    iFootVMargin = CInt(.HeaderTopMargin * 1440)  'yes head and foot are switched
                    iHeadVMargin = CInt(.FooterTopMargin * 1440)
                    iPageLeft = CInt((.SideMargin + (iAcross - 1) * .HorizPitch + .PrintLeftMargin) * 1440)
                    iPageTop = CInt((.TopMargin + (j - 1) * .VertPitch + .PrintTopMargin) * 1440)
                End With

                ' A box narrower than 7200 units (five inches) also gets one-letter day names.
                If iPageWidth < (72 * 100) Then
                    bCondensed = True
                End If

                ' Slot 0 covers the full box and carries the outer border.
                sCommands = sCommands + sEsc + "VI" + lFirst.ToString + " "

                sCommands = sCommands + sEsc + "ML" + iPageLeft.ToString + " "
                sCommands = sCommands + sEsc + "MW" + iPageWidth.ToString + " "
                sCommands = sCommands + sEsc + "MT" + iPageTop.ToString + " "
                sCommands = sCommands + sEsc + "MH" + iPageHeight.ToString + " "
                sCommands = sCommands + sEsc + "VC1 "
                sCommands = sCommands + sEsc + "ZT" + iTabStop.ToString + " "


                sCommands = sCommands + sEsc + "VE "

                sCommands = sCommands + sEsc + "VI" + (lFirst + 1).ToString + " "

                ' The title slot is inset 120 on each side and 120 from the top, and is 720 tall.
                ' An inset width of zero or less falls back to the full width.
                iTempLeft = iPageLeft + (72 + 48)
                sCommands = sCommands + sEsc + "ML" + iTempLeft.ToString + " "
                iTempWidth = iPageWidth - (72 + 72 + 48 + 48)
                If iTempWidth <= 0 Then iTempWidth = iPageWidth
                sCommands = sCommands + sEsc + "MW" + iTempWidth.ToString + " "
                iTempTop = iPageTop + (72 + 48)
                sCommands = sCommands + sEsc + "MT" + iTempTop.ToString + " "
                sCommands = sCommands + sEsc + "MH" + (720).ToString + " "
                sCommands = sCommands + sEsc + "VC1 "
                sCommands = sCommands + sEsc + "ZT" + iTabStop.ToString + " "
                sCommands = sCommands + sEsc + "VE "

                sCommands = sCommands + sEsc + "VI" + (lFirst + 2).ToString + " "

                ' The weekday-name slot is inset 72 per side, starts 576 below the box top and is
                ' 432 tall. It is addressed as slots 2 to 8.
                iTempLeft = iPageLeft + 72
                sCommands = sCommands + sEsc + "ML" + iTempLeft.ToString + " "
                iTempWidth = iPageWidth - (72 + 72)
                If iTempWidth <= 0 Then iTempWidth = iPageWidth
                sCommands = sCommands + sEsc + "MW" + iTempWidth.ToString + " "
                iTempTop = iPageTop + (288 + 288)
                sCommands = sCommands + sEsc + "MT" + (iTempTop).ToString + " "
                sCommands = sCommands + sEsc + "MH" + (16 * 27).ToString + " "
                sCommands = sCommands + sEsc + "VC1 "
                sCommands = sCommands + sEsc + "ZT" + (iTabStop).ToString + " "
                sCommands = sCommands + sEsc + "MX7 " + sEsc + "MY1 " + sEsc + "MZ" + (3 * 16).ToString + " " + sEsc + "MG0 "
                sCommands = sCommands + sEsc + "VE "

                sCommands = sCommands + sEsc + "VI" + (lFirst + 9).ToString + " "
                iTempLeft = iPageLeft + 72
                sCommands = sCommands + sEsc + "ML" + iTempLeft.ToString + " "
                iTempWidth = iPageWidth - (72 + 72)
                If iTempWidth <= 0 Then iTempWidth = iPageWidth
                sCommands = sCommands + sEsc + "MW" + iTempWidth.ToString + " "
                ' The day grid starts 1008 below the box top and ends 72 above the bottom.
                ' iTempLeft is reused here to hold that height. The grid is addressed as slots 9
                ' to 50.
                iTempTop = iPageTop + (1008)
                sCommands = sCommands + sEsc + "MT" + (iTempTop).ToString + " "
                iTempLeft = iPageHeight - (1008 + 72)
                If iTempLeft <= 0 Then iTempLeft = iPageHeight
                sCommands = sCommands + sEsc + "MH" + iTempLeft.ToString + " "
                sCommands = sCommands + sEsc + "VC1 "
                sCommands = sCommands + sEsc + "ZT" + (iTabStop).ToString + " "
                If Not bDoMonthWrap Then
                    sCommands = sCommands + sEsc + "VF1 " + sEsc + "VW1 "
                End If

                sCommands = sCommands + sEsc + "MX7 " + sEsc + "MY6 " + sEsc + "MZ" + (3 * 16).ToString + " " + sEsc + "MG0 "
                sCommands = sCommands + sEsc + "VE "

                If sHeader.Length > 0 Then
                    sHeads = sHeads + sEsc + "HI" + lF.ToString + " "
                    Dim sHeadTemp As String = sEsc + "TP1 " + sZS + sHeader
                    ' The HC value is the length of the text that follows it, ESC codes included.
                    sHeads = sHeads + sEsc + "HC" + sHeadTemp.Length.ToString + " " + sHeadTemp
                    sHeads = sHeads + sEsc + "ML" + iPageLeft.ToString + " "
                    sHeads = sHeads + sEsc + "MW" + iPageWidth.ToString + " "
                    sHeads = sHeads + sEsc + "MT" + (iPageTop - iTopMargin + iFootVMargin).ToString + " "
                    sHeads = sHeads + sEsc + "MB0 "
                    sHeads = sHeads + sEsc + "HE "
                End If

                If (sDate.Length > 0) OrElse (sPageHeaderString.Length > 0) Then
                    sFoots = sFoots + sEsc + "FI" + lF.ToString + " "
                    If Not String.IsNullOrEmpty(sDate) Then
                        sFootTemp = sDate
                        ' When the footer text contains the page break token, boxes after the
                        ' first get lF-1 inserted right after it. The page string "ESC ZP "
                        ' becomes "ESC ZP2 " for box 3.
                        iPos = InStr(sFootTemp, sPageBreak, CompareMethod.Binary)
                        If (iPos > 0) And (lF > 1) Then 'and not first page
                            sFootTemp = Left(sFootTemp, InStr(sFootTemp, sPageBreak, CompareMethod.Binary) + Len(sPageBreak) - 1) + (lF - 1).ToString + Mid(sFootTemp, iPos + Len(sPageBreak))
                        End If
                        sFootTemp = sEsc + "TP1 " + sZS + sFootTemp
                        sFoots = sFoots + sEsc + "FL" + sFootTemp.Length.ToString + " " + sFootTemp
                    End If
                    If Not String.IsNullOrEmpty(sPageHeaderString) Then
                        sFootTemp = sPageHeaderString
                        iPos = InStr(sFootTemp, sPageBreak, CompareMethod.Binary)
                        If (iPos > 0) And (lF > 1) Then 'and not first page
                            sFootTemp = Left(sFootTemp, InStr(sFootTemp, sPageBreak, CompareMethod.Binary) + Len(sPageBreak) - 1) + (lF - 1).ToString + Mid(sFootTemp, iPos + Len(sPageBreak))
                        End If
                        sFootTemp = sEsc + "TP1 " + sZS + sFootTemp
                        sFoots = sFoots + sEsc + "FR" + sFootTemp.Length.ToString + " " + sFootTemp
                    End If
                    sFoots = sFoots + sEsc + "ML" + iPageLeft.ToString + " "
                    sFoots = sFoots + sEsc + "MW" + iPageWidth.ToString + " "
                    ' The footer sits below the bottom of the box, offset by the FooterTopMargin
                    ' value.
                    sFoots = sFoots + sEsc + "MT" + (iPageTop + iPageHeight + iHeadVMargin).ToString + " "
                    sFoots = sFoots + sEsc + "MB0 "
                    sFoots = sFoots + sEsc + "FE "
                End If

                'draw the lines
                sLines = sLines + sEsc + "LW28 " + sEsc + "LI0 " + sEsc + "VP" + lFirst.ToString + " " + sEsc + "LR1 "
                sLines = sLines + sEsc + "LW14 " + sEsc + "LI-48 " + sEsc + "VP" + (lFirst + 1).ToString + " " + sEsc + "LR1 "

                'initialize the week day titles
                If bStartOnMonday Then
                    'start on monday (x is for the three lines and the month title)
                    For iX = 2 To 7
                        sDayName = WeekdayName(iX)    'sunday-saturday
                        If bCondensed Then sDayName = Left(sDayName, 1)
                        sLines = sLines + sEsc + "VP" + (lFirst + iX).ToString + " "
                        sLines = sLines + sTP3 + sJC + sZS + sDayName    'tp3 is mid line
                    Next
                    sDayName = WeekdayName(1)
                    If bCondensed Then sDayName = Left(sDayName, 1)
                    sLines = sLines + sEsc + "VP" + (lFirst + 8).ToString + " "
                    sLines = sLines + sTP3 + sJC + sZS + sDayName    'tp3 is mid line
                Else
                    'start on sunday
                    For iX = 1 To 7
                        sDayName = WeekdayName(iX)    'sunday-saturday
                        If bCondensed Then sDayName = Left(sDayName, 1)
                        sLines = sLines + sEsc + "VP" + (lFirst + iX + 1).ToString + " "
                        sLines = sLines + sTP3 + sJC + sZS + sDayName    'tp3 is mid line
                    Next

                End If

                'draw the lines
                For iX = 9 To 50
                    sLines = sLines + sEsc + "VP" + (lFirst + iX).ToString + " "
                    sLines = sLines + sEsc + "LR1 "
                Next
            Next
        Next


        'put all the data together and start the output process
        RetVal = RetVal + sCommands + sStartUp + sHeads + sFoots + sEsc + "BT " + sLines + sEsc + "VE " + sEsc + "BP "

        Return RetVal
    End Function

    ''' <summary>
    ''' Builds the day and week header with one slot per box, numbered from 0. Each slot gets its
    ''' position, optional column count and spacing, a tab stop, a header and a footer. The five
    ''' font definitions and the start commands follow. Unlike the month header, it reserves no
    ''' inner slots.
    ''' </summary>
    Private Function MyPrintFileInitFull(uPrintDef As PrintDefCalFormat,
Optional ByVal bUseDate As Boolean = False, Optional ByVal bUsePage As Boolean = False, Optional ByVal sHeader As String = "", Optional ByVal bPhoneRight As Boolean = False) _
                                   As String
        'Description:
        'this function initializes the output file for printing.
        'this function prints the file header for each printing of text
        'Returns:
        'the file header

        Dim RetVal As String = ""
        Dim sHeadTemp As String = ""
        Dim iTabStop As Integer
        Dim iPageWidth, iPageHeight As Integer
        Dim iPageLeft As Integer
        Dim iPageTop As Integer
        Dim iTopMargin As Integer
        Dim iColSpace As Integer
        Dim iFootVMargin As Integer
        Dim iHeadVMargin As Integer
        Dim iX As Integer
        Dim iFirstAcross As Integer
        Dim iLastAcross As Integer
        Dim iNumSkipAcross As Integer
        Dim iNumSkipDown As Integer
        Dim iFirstDown As Integer
        Dim lFooters(1) As String

        lFooters(0) = ""
        ' The date footer is the same on every box, so lFooters(1) mirrors lFooters(0).
        If bUseDate Then lFooters(0) = Date.Now.ToString("MMM. d, yyyy (ddd) h:mmtt")
        lFooters(1) = lFooters(0)

        'initialize page break strings
        Dim sPageHead(1) As String
        sPageHead(0) = ""    'first line
        sPageHead(1) = ""    '2nd and up on first column
        ' The first box's footer gets ZP and every later box gets ZP1.
        If bUsePage Then
            sPageHead(0) = sEsc + "ZP "
            sPageHead(1) = sEsc + "ZP1 "
        End If

        With uPrintDef
            RetVal = ""
            'multiple everything will output the total number of elements on each page
            iX = .NumDown * .NumAcross
            Dim lPage As Integer
            If iX > 1 Then
                ' VN is sent only when there is more than one box, and it carries the box count
                ' minus one. For example, 2 by 2 gives VN3.
                RetVal = sEsc + "VN" + (iX - 1).ToString + " "
            End If
            RetVal = RetVal + sEsc + "TN5 "        'needed to forced baseline alignment
            If sHeader.Length > 0 Then
                RetVal = RetVal + sEsc + "HN" + iX.ToString + " "
            End If

            If (lFooters(0).Length > 0) Or (sPageHead(0).Length > 0) Then
                RetVal = RetVal + sEsc + "FN" + iX.ToString + " "
            End If

            'turn on bulk parse
            RetVal = RetVal + (sEsc + "BS ")

            'initialize the columns and center position based on print definition
            iPageWidth = CInt(.PrintWidth * 1440)
            iPageHeight = CInt(.PrintHeight * 1440)
            iTopMargin = CInt(.PrintTopMargin * 1440)
            iColSpace = CInt(.ColSpace * 1440)
            If bPhoneRight Then
                If .ColNum <= 1 Then
                    ' For example, width 7.5, two columns and spacing 0.5 give 10080\2 = 5040.
                    ' Taking six tenths gives 3024, and nine tenths of that gives 2721.
                    iTabStop = CInt(.PrintWidth * 1440)
                Else
                    iTabStop = CInt(((.PrintWidth - (.ColSpace * (.ColNum - 1))) * 1440)) \ .ColNum
                End If
                iTabStop = (iTabStop * 6) \ 10
                iTabStop = iTabStop * 9 \ 10
            Else
                If .TabStop > 0 Then
                    ' The day and week generators set TabStop to 0.25 before calling, which gives
                    ' 360 here.
                    iTabStop = CInt(.TabStop * 1440)
                Else
                    iTabStop = 1440 \ 2 '.5"
                End If
            End If
            iFootVMargin = CInt(.HeaderTopMargin * 1440)  'yes head and foot are switched
            iHeadVMargin = CInt(.FooterTopMargin * 1440)

            ' With these bounds, lPage runs from 1 to NumDown*NumAcross in row order, one sub-row
            ' each.
            iFirstAcross = 1
            iLastAcross = .NumAcross
            iNumSkipAcross = 1
            iNumSkipDown = 1
            iFirstDown = 1
            lPage = 0  'start the layout here
            For iDown As Integer = 1 To .NumDown
                For iAcross As Integer = iFirstAcross To iLastAcross Step iNumSkipAcross
                    'per page header footer text
                    For iSub As Integer = 1 To iNumSkipDown
                        lPage = lPage + 1
                        iPageLeft = CInt((.SideMargin + (iAcross - 1) * .HorizPitch + .PrintLeftMargin) * 1440)
                        iPageTop = CInt((.TopMargin + (iDown - 1) * .VertPitch + .PrintTopMargin) * 1440)

                        'initialize the columns and center position
                        RetVal = RetVal + sEsc + "VI" + (lPage - 1).ToString + " "
                        RetVal = RetVal + sEsc + "ML" + iPageLeft.ToString + " "
                        RetVal = RetVal + sEsc + "MW" + iPageWidth.ToString + " "
                        RetVal = RetVal + sEsc + "MT" + iPageTop.ToString + " "
                        RetVal = RetVal + sEsc + "MH" + iPageHeight.ToString + " "
                        ' Column count and spacing are sent only for multi-column formats. The
                        ' weeks printer reads ColNum to choose its breaks.
                        If .ColNum > 1 Then
                            RetVal = RetVal + sEsc + "VC" + CStr(.ColNum) + " "
                            RetVal = RetVal + sEsc + "VS" + CStr(iColSpace) + " "
                        End If
                        If iTabStop > 0 Then
                            RetVal = RetVal + sEsc + "ZT" + iTabStop.ToString + " "
                        End If
                        RetVal = RetVal + sEsc + "VE "
                        If sHeader.Length > 0 Then
                            RetVal = RetVal + sEsc + "HI" + lPage.ToString + " "
                            sHeadTemp = sEsc + "TP1 " + sEsc + "ZS " + sHeader
                            RetVal = RetVal + sEsc + "HC" + sHeadTemp.Length.ToString + " " + sHeadTemp
                            RetVal = RetVal + sEsc + "ML" + iPageLeft.ToString + " "
                            RetVal = RetVal + sEsc + "MW" + iPageWidth.ToString + " "
                            RetVal = RetVal + sEsc + "MT" + (iPageTop - iTopMargin + iFootVMargin).ToString + " "
                            RetVal = RetVal + sEsc + "MB0 "
                            RetVal = RetVal + sEsc + "HE "
                        End If

                        If (lFooters(0).Length > 0) Or (sPageHead(0).Length > 0) Then
                            RetVal = RetVal + sEsc + "FI" + lPage.ToString + " "
                            If lFooters(0) <> "" Then
                                sHeadTemp = sEsc + "TP1 " + sEsc + "ZS "
                                ' Only the first box of the layout uses the index-0 footer texts.
                                If iDown = 1 And iAcross = iFirstAcross And iSub = 1 Then
                                    sHeadTemp = sHeadTemp + lFooters(0)
                                Else
                                    sHeadTemp = sHeadTemp + lFooters(1)
                                End If
                                RetVal = RetVal + sEsc + "FL" + sHeadTemp.Length.ToString + " " + sHeadTemp
                            End If
                            If sPageHead(0).Length > 0 Then
                                sHeadTemp = sEsc + "TP1 " + sEsc + "ZS "
                                If iDown = 1 And iAcross = iFirstAcross And iSub = 1 Then
                                    sHeadTemp = sHeadTemp + sPageHead(0)
                                Else
                                    sHeadTemp = sHeadTemp + sPageHead(1)
                                End If
                                RetVal = RetVal + sEsc + "FR" + sHeadTemp.Length.ToString + " " + sHeadTemp
                            End If

                            RetVal = RetVal + sEsc + "ML" + iPageLeft.ToString + " "
                            RetVal = RetVal + sEsc + "MW" + iPageWidth.ToString + " "
                            RetVal = RetVal + sEsc + "MT" + (iPageTop + iPageHeight + iHeadVMargin).ToString + " "
                            RetVal = RetVal + sEsc + "MB0 "
                            RetVal = RetVal + sEsc + "FE "
                        End If

                        If iFirstDown <> iSub Then
                            RetVal = RetVal + sEsc + "VB" + (lPage - 1).ToString + " "
                            If sHeader.Length > 0 Then RetVal = RetVal + sEsc + "HB" + lPage.ToString + " "
                            If (lFooters(0).Length > 0) Or (sPageHead(0).Length > 0) Then
                                RetVal = RetVal + sEsc + "FB" + lPage.ToString + " "
                            End If
                        End If
                    Next
                Next
            Next

        End With

        'initialize the fonts for use

        RetVal = RetVal + MyTextDefWiz(uPrintDef, 1, 0, 0) + sEsc + "TE "  'zero tab
        RetVal = RetVal + MyTextDefWiz(uPrintDef, 2, 1, 0) + sEsc + "TE "  'day number
        RetVal = RetVal + MyTextDefWiz(uPrintDef, 3, 1, 0) + sEsc + "TB " + sEsc + "TE "  'overflow indicator
        RetVal = RetVal + MyTextDefWiz(uPrintDef, 4, 1, 10) + sEsc + "TE "  'appointments
        RetVal = RetVal + MyTextDefWiz(uPrintDef, 5, 2, 0) + sEsc + "TE "  'month title
        RetVal = RetVal + sEsc + "BT "

        'start the output process
        RetVal = RetVal + sEsc + "BP "

        If iX > 1 Then
            'flow down the columns before going to next box
            RetVal = RetVal + sEsc + "ZV0 "
        End If
        ' Output starts in slot 0, the first box.
        RetVal = RetVal + sEsc + "VP0 "

        Return RetVal
    End Function

    ''' <summary>
    ''' Builds a text definition from one of the format's fonts. An index outside 0 to FontCount-1
    ''' falls back to font 0. lAddToPointSize is multiplied by 20 before it is added, so the
    ''' appointment definition's 10 adds 200 to FontSize.
    ''' </summary>
    Private Function MyTextDefWiz(uPrintDef As PrintDefCalFormat, ByVal lTextDefNum As Integer, ByVal iFontIndex As Integer, ByVal lAddToPointSize As Integer) _
        As String
        Dim oFont As New oaPrintFont

        With uPrintDef
            If (iFontIndex >= .FontCount) OrElse (iFontIndex < 0) Then
                iFontIndex = 0
            End If
            oFont.FaceName = .Fonts(iFontIndex).FontName
            oFont.FontSize = .Fonts(iFontIndex).FontSize
            oFont.IsBold = .Fonts(iFontIndex).FontBold
            oFont.IsItalic = .Fonts(iFontIndex).FontItalic
            oFont.IsUnderline = False
            oFont.IsStrikeOut = False
        End With

        With oFont
            .FontSize += CInt(20 * lAddToPointSize)
        End With

        Return MyPrintTextDef(oFont, lTextDefNum)
    End Function

    ''' <summary>
    ''' The TF length prefix counts the trimmed face name, so the name is sent without surrounding
    ''' spaces. Bold and italic each add their own flag command.
    ''' </summary>
    Private Function MyPrintTextDef(oaFont As oaPrintFont, ByVal lTextDefNum As Integer) _
        As String
        Dim sTemp As String

        sTemp = Trim(oaFont.FaceName)
        sTemp = sEsc + "TI" + lTextDefNum.ToString _
                + " " + sEsc + "TF" + sTemp.Length.ToString + " " + sTemp
        sTemp = sTemp + sEsc + "TS" + oaFont.FontSize.ToString + " "
        If oaFont.IsBold Then
            sTemp = sTemp + sEsc + "TB "
        End If
        If oaFont.IsItalic Then
            sTemp = sTemp + sEsc + "TC "
        End If

        Return sTemp
    End Function

    ''' <summary>
    ''' Writes one PrintCal entry only after a successful MyPrintCal. The key joins the print type
    ''' with a UTC timestamp to the second. The value is msPrintSuccessInfo, a comma and sValue.
    ''' Every failure, including one from ApiLog, is swallowed so that logging never changes the
    ''' print result.
    ''' </summary>
    Public Sub LogPrintCalActivity(ByVal sPrintType As String, ByVal sValue As String)
        Try
            If mbPrintSuccess Then
                Dim sTimestamp As String = DateTime.UtcNow.ToString("yyyyMMddHHmmss")
                Dim Code As String = "PrintCal"
                Dim Key As String = String.Format("{0} {1}", sPrintType, sTimestamp)
                Dim Value As String = msPrintSuccessInfo + ", " + sValue
                Dim ErrorDescription As String = Nothing
                ApiLog.Add(Code, Key, Value, Nothing, ErrorDescription)
            End If
        Catch : End Try
    End Sub

    ''' <summary>
    ''' Writes the header, then one fetched and formatted block per day from start to end, then copy
    ''' repeats and the end command. Returns 0, -1001 when no file name is given, or -99 when
    ''' anything throws. The file is closed in every case. A stop only ends the loop early, and the
    ''' closing commands are still written.
    ''' </summary>
    Private Function MyPrintCalDaysWizNew(uPrintDef As PrintDefCalFormat, uPrintCalWizOpt As AccPrintSettingsCal, sPrintFile As String, frm As frmStopPrint) As Integer
        Dim RetVal As Integer
        Dim iPrintFile As Integer
        Dim bPrintOpen As Boolean
        Dim bHaveFrm As Boolean
        Dim sOwnerUid As String
        Dim s As String
        Dim uPCOpt As AccPrintCalOptions
        Dim dStart As Date
        Dim dEnd As Date
        Dim dToday As Date
        Dim dView As Date
        Dim lTotalDays As Integer
        Dim lDay As Integer
        On Error GoTo HandleErr
        If String.IsNullOrWhiteSpace(sPrintFile) Then
            ErrorDescription = "The print file is not specified."
            Return -1001
        End If
        ' Binary mode writes over an existing file without shortening it, so the old file is
        ' removed first to leave no stale tail.
        myKillFile(sPrintFile)

        bHaveFrm = (frm IsNot Nothing)

        sOwnerUid = uPrintCalWizOpt.OwnerUid
        Dim sFilterByCatID = uPrintCalWizOpt.FilterByCatID
        Dim iTotalCopies = uPrintCalWizOpt.NumberOfCopies
        uPCOpt = MyPCOptInit(uPrintCalWizOpt)

        ' Sets a quarter-inch tab stop on the shared format object before the header is built. The
        ' change stays on uPrintDef after this call.
        uPrintDef.TabStop = 0.25F
        iPrintFile = FreeFile()
        FileOpen(iPrintFile, sPrintFile, OpenMode.Binary, OpenAccess.Write)
        bPrintOpen = True
        s = MyPrintFileInitFull(uPrintDef, uPrintCalWizOpt.UseDate, uPrintCalWizOpt.UsePage, uPrintCalWizOpt.Header, False)
        FilePut(iPrintFile, s)
        If bHaveFrm Then
            frm.PercentOn()
        End If
        dToday = Date.Now.Date
        dStart = uPCOpt.StartDate.Date
        dEnd = uPCOpt.EndDate.Date
        ' Inclusive count: equal start and end give 1, and dates two days apart give 3.
        lTotalDays = DateDiff(DateInterval.Day, dStart, dEnd) + 1
        For lDay = 0 To lTotalDays - 1
            If bHaveFrm Then
                If frm.Stopped Then Exit For
            End If
            dView = dStart.AddDays(lDay)

            ' Each day is a separate API request built from the same options, with only the view
            ' date changing.
            Dim uParams = New DayRequest()
            uParams.aid = ApiCredentials.gApiAid
            uParams.sid = ApiCredentials.gApiSid
            uParams.tzid = TimeZoneInfo.Local.Id
            uParams.AssignedToUid = sOwnerUid
            uParams.ViewDate = ApiDateHelper.NoTimezoneDateOnly(dView)
            uParams.TodayDate = ApiDateHelper.NoTimezoneDateOnly(dToday)
            uParams.GetDayColors = False
            ' With blank pages chosen, no items are requested, so days carry only their titles and
            ' any schedule slots.
            uParams.GetAppts = (uPCOpt.UseAppts Or uPCOpt.UseAllDay) And (Not uPCOpt.DoBlankPages)
            uParams.GetTasks = (uPCOpt.UseTasks Or uPCOpt.UseDoneTasks) And (Not uPCOpt.DoBlankPages)
            uParams.GetItemIsDeleted = False
            uParams.GetItemAssignedByMe = False
            If uParams.GetAppts OrElse uParams.GetTasks Then
                uParams.GetItemContactLinks = uPCOpt.UseContacts
                ' Category links are also requested when sFilterByCatID is a valid non-null GUID,
                ' not only when categories are printed.
                uParams.GetItemCatLinks = uPCOpt.UseCats OrElse AccGuidHelper.IsValidGuidAndNotNullGuid(sFilterByCatID, "B")
            End If
            uParams.GetItemReminders = False
            uParams.PastDoneDayCount = 0
            uParams.FutureNotDoneDayCount = 0
            uParams.InsertSchedule = uPCOpt.DoSchedule
            uParams.IncludeScheduleEndHour = True
            uParams.ScheduleStartHour = uPCOpt.ScheduleStartHour
            uParams.ScheduleEndHour = uPCOpt.ScheduleEndHour
            uParams.ScheduleIntervalMinutes = uPCOpt.ScheduleInterval
            uParams.FilterByCalCatIDs = sFilterByCatID
            Dim uRes As DayResult = Nothing
            Dim oHttp = New OaApiClient.CalView.Day(ApiHttpClient.gApiHttpClient)
            ' A failed request throws, so HandleErr closes the file and returns -99 with the HTTP
            ' error text.
            If oHttp.DoAction(uParams) <> 0 Then
                Throw New Exception(oHttp.HttpError.Message)
            Else
                uRes = oHttp.ResultObject
            End If

            Dim sHeadItems As String = ""
            If uPCOpt.UseAllDay AndAlso Not uPCOpt.DoBlankPages Then
                sHeadItems = myPrintListAppts(uRes.AllDayAppts, uPCOpt, False)
            End If

            Dim sSchedItems As String = ""
            ' The schedule list is printed whenever DoSchedule is on, even if appointments are off
            ' or blank pages are chosen.
            If (uPCOpt.UseAppts AndAlso Not uPCOpt.DoBlankPages) OrElse uPCOpt.DoSchedule Then
                sSchedItems = myPrintListAppts(uRes.ScheduledAppts, uPCOpt, False)
            End If

            Dim sTaskItems As String = ""
            If uPCOpt.UseTasks AndAlso Not uPCOpt.DoBlankPages Then
                sTaskItems = myPrintListTasks(uRes.TasksToDo, uPCOpt, False)
            End If

            Dim sTaskDoneItems As String = ""
            If uPCOpt.UseDoneTasks AndAlso Not uPCOpt.DoBlankPages Then
                sTaskDoneItems = myPrintListTasks(uRes.TasksDoneOnViewDate, uPCOpt, False)
            End If

            ' Each day is wrapped between sID+sKS and sKE. The title uses TP5 and the items TP2,
            ' with fat lines around the title only when schedule lines are on.
            Dim sOut As String = sID + sKS
            If uPCOpt.DoSchedLines Then
                sOut += sDrawFatLine
            End If
            sOut += sTP5 + sZS + dView.ToString("MMMM d, yyyy") + " - " + dView.ToString("dddd") + Environment.NewLine
            sOut += sTP2
            If uPCOpt.DoSchedLines Then
                sOut += sDrawFatLine
            End If
            sOut += sHeadItems + sSchedItems + sTaskItems + sTaskDoneItems

            sOut += sZS + Environment.NewLine + sKE
            ' No break follows the last day. Otherwise day per page or day per column breaks after
            ' every day, while the week options break only after Sunday.
            If lDay < (lTotalDays - 1) Then
                Dim bNewPage As Boolean = False
                Dim bNewCol As Boolean = False
                If uPCOpt.DoDayPerPage Then
                    bNewPage = True
                ElseIf uPCOpt.DoDayPerCol Then
                    bNewCol = True
                ElseIf Weekday(dView) = vbSunday Then
                    If uPCOpt.DoWeekPerPage Then
                        bNewPage = True
                    ElseIf uPCOpt.DoWeekPerCol Then
                        bNewCol = True
                    End If
                End If
                If bNewPage Then
                    ' ZB1 is emitted for a new page and ZC for a new column.
                    sOut += sEsc + "ZB1 "
                ElseIf bNewCol Then
                    sOut += sEsc + "ZC "
                End If
            End If
            FilePut(iPrintFile, sOut)
            If bHaveFrm Then
                If frm.Stopped Then
                    Exit For
                End If
                ' Progress is counted in days done out of lTotalDays.
                frm.SetPercent(lDay + 1, lTotalDays, False)
            End If
        Next

        If RetVal = 0 Then
            'end it
            Dim sEnd = "" + sEsc + "VE "
            For lIndex As Integer = 2 To iTotalCopies
                sEnd += sEsc + "ZR "
            Next
            sEnd += sEsc + "ZE "
            FilePut(iPrintFile, sEnd)
        End If


TryAgain:
        On Error Resume Next
        If bPrintOpen Then
            FileClose(iPrintFile)
            bPrintOpen = False
        End If
        If RetVal <> 0 Then
            ' Keeps a more specific message already set by an earlier step.
            If String.IsNullOrWhiteSpace(_ErrorDescription) Then
                _ErrorDescription = "Unable to Print Days: " + RetVal.ToString
            End If
        End If
        MyPrintCalDaysWizNew = RetVal
        Exit Function

HandleErr:
        _ErrorDescription = "Unable to Print the Days: " + Err.Description
        RetVal = -99
        Resume TryAgain

    End Function

    ''' <summary>
    ''' Concatenates the formatted items, adding a thin line after each one when schedule lines are
    ''' on. Nothing or an empty list gives empty text.
    ''' </summary>
    Private Function myPrintListAppts(ByVal items As List(Of DayAppt), ByVal opt As AccPrintCalOptions, ByVal bMonth As Boolean) As String
        myPrintListAppts = ""

        If items Is Nothing OrElse items.Count = 0 Then
            Exit Function
        End If

        For Each appt In items
            myPrintListAppts += myPrintApptModel(appt, opt, bMonth)
            If opt.DoSchedLines Then
                myPrintListAppts += sDrawThinLine
            End If
        Next
    End Function

    Private Function myPrintListTasks(ByVal items As List(Of DayTask), ByVal opt As AccPrintCalOptions, ByVal bMonth As Boolean) As String
        myPrintListTasks = ""

        If items Is Nothing OrElse items.Count = 0 Then
            Exit Function
        End If

        For Each item In items
            myPrintListTasks += myPrintTaskModel(item, opt, bMonth)
            If opt.DoSchedLines Then
                myPrintListTasks += sDrawThinLine
            End If
        Next
    End Function

    ''' <summary>
    ''' For day and week output, the first line starts with the task indent commands and the details
    ''' follow. Month output starts with ZS alone, swaps tabs for spaces and keeps only priority,
    ''' the done marker and the subject. On Error Resume Next skips a failing step and keeps the
    ''' text built so far.
    ''' </summary>
    Private Function myPrintTaskModel(ByVal uTask As DayTask, ByVal uPCOpt As AccPrintCalOptions, ByVal bMonth As Boolean) As String
        On Error Resume Next
        Dim t As String

        If bMonth Then
            t = sZS
        Else
            t = sILTask + sIF0 + sZTTask + sZS
        End If
        With uTask.Task
            If uPCOpt.UseTaskPriority Then
                ' High priority prints A and low priority prints C. Normal priority prints nothing
                ' before the tab.
                If .IsPriorityHigh Then
                    t += "A"
                ElseIf .IsPriorityLow Then
                    t += "C"
                End If
            End If
            t += vbTab
            If .IsStatusDone Then
                t += "(done) " + Environment.NewLine
            End If
            t += .Subject + Environment.NewLine

            If bMonth Then
                t = Replace(t, vbTab, " ") 'reset tabs for month printing
            Else
                Dim s As String
                If uPCOpt.UseContacts Then
                    s = FormatContactLinks(.ContactLinks)
                    If s.Length > 0 Then
                        t += "Contacts: " + s + Environment.NewLine
                    End If
                End If

                If uPCOpt.UseTaskCompleteDate AndAlso .IsStatusDone Then
                    t += "(Completed: " + .DoneDate.ToString("MM/dd/yyy") + ")" + Environment.NewLine
                End If

                If uPCOpt.UseTaskDueDate AndAlso .IsDueDateValid Then
                    t += "(Due: " + .DueDate.ToString("MM/dd/yyy") + ")" + Environment.NewLine
                End If

                If uPCOpt.UseComment AndAlso Not String.IsNullOrWhiteSpace(.Comment) Then
                    t += .Comment + Environment.NewLine
                End If

                If uPCOpt.UseCats Then
                    s = FormatCatLinks(.CatLinks)
                    If s.Length > 0 Then
                        t += "Categories: " + s + Environment.NewLine
                    End If
                End If
            End If

        End With

        If Not bMonth Then
            Dim sPrefixAfterNewline As String
            sPrefixAfterNewline = sILTask + sZS
            ' Every newline gets the continuation prefix so detail lines keep the indent. The
            ' prefix after the last newline is trimmed, so the result ends with a bare newline.
            t = Replace(t, Environment.NewLine, Environment.NewLine + sPrefixAfterNewline)
            If t.EndsWith(sPrefixAfterNewline) Then
                t = t.Substring(0, t.Length - sPrefixAfterNewline.Length)
            End If
        End If

        Return t
    End Function

    ''' <summary>
    ''' Nothing gives empty text. A real appointment goes to the all-day or timed formatter, and an
    ''' empty timeslot goes to the blank-slot formatter.
    ''' </summary>
    Private Function myPrintApptModel(ByVal uAppt As DayAppt, ByVal uPCOpt As AccPrintCalOptions, ByVal bMonth As Boolean) As String
        If uAppt Is Nothing Then
            Return ""
        End If

        If uAppt.IsValidAppt Then
            'This is a real appointment in the schedule
            If uAppt.Appt.IsAllDay Then
                Return myPrintAllDayAppt(uAppt, uPCOpt, bMonth)
            Else
                Return myPrintScheduledNonEmptyAppt(uAppt, uPCOpt, bMonth)
            End If
        Else
            'This is an empty timeslot in the schedule
            Dim dtTimeslot As New DateTime(2000, 1, 1, uAppt.TimeslotStartHour, uAppt.TimeslotStartMinute, 0)
            Return myPrintScheduledBlankAppt(dtTimeslot, bMonth, uAppt.TimeslotIsBusy, uPCOpt.Use24HourClock)
        End If
    End Function

    ''' <summary>
    ''' Builds the slot start time, a tab, and a range for appointments spanning more than one day.
    ''' The subject follows, and for non-month output the selected details come after it.
    ''' </summary>
    Private Function myPrintScheduledNonEmptyAppt(ByVal uAppt As DayAppt, ByVal uPCOpt As AccPrintCalOptions, ByVal bMonth As Boolean) As String
        On Error Resume Next
        Dim sResult As String
        ' With h:mmt, 14:30 prints as 2:30 followed by the first letter of the PM designator. With
        ' the 24-hour option it prints 14:30.
        Dim sTimeSpec As String = If(uPCOpt.Use24HourClock, "HH:mm", "h:mmt")
        Dim sMultiDaySpec As String = "d-MMM-yyyy " + sTimeSpec

        If bMonth Then
            sResult = sZS
        Else
            sResult = sILAppt + sIF0 & sZTAppt & sZS
        End If

        '  Timeslot start time
        With uAppt
            Dim dtTimeslot As New DateTime(2000, 1, 1, .TimeslotStartHour, .TimeslotStartMinute, 0)
            sResult += dtTimeslot.ToString(sTimeSpec) + vbTab
            '  If multi-day appointment, then show date ranges
            If .Appt.EndDate > .Appt.StartDate Then
                If .TimeslotContinuesFromPrevDay Then
                    sResult += "cont. from " + .Appt.StartDate.ToString(sMultiDaySpec)
                    If .TimeslotContinuesToNextDay Then
                        sResult += " to " + .Appt.EndDate.ToString(sMultiDaySpec) + Environment.NewLine
                    Else
                        sResult += " to " + .Appt.EndDate.ToString(sTimeSpec) + Environment.NewLine
                    End If
                ElseIf .TimeslotContinuesToNextDay Then
                    sResult += " to " + .Appt.EndDate.ToString(sMultiDaySpec) & Environment.NewLine
                Else
                    sResult += " to " + .Appt.EndDate.ToString(sTimeSpec) + ", "
                End If
            End If
        End With

        Dim sSubject As String
        With uAppt.Appt
            sSubject = .Subject.Trim
            ' An empty subject on a busy slot prints X so the slot does not look free.
            If sSubject.Length = 0 AndAlso uAppt.TimeslotIsBusy Then
                sSubject = "X"
            End If
            sResult += sSubject + Environment.NewLine
            If bMonth Then
                sResult = Replace(sResult, vbTab, " ") 'replace month print to replace tab
            Else
                Dim s As String
                If uPCOpt.UseContacts Then
                    s = FormatContactLinks(.ContactLinks)
                    If s.Length > 0 Then
                        sResult += "Contacts: " + s + Environment.NewLine
                    End If
                End If

                If uPCOpt.UseApptStatus AndAlso (Not String.IsNullOrWhiteSpace(.StatusText)) Then
                    sResult += "(Status: " + .StatusText + ")" + Environment.NewLine
                End If

                If uPCOpt.UseCats Then
                    s = FormatCatLinks(.CatLinks)
                    If s.Length > 0 Then
                        sResult += "Categories: " + s + Environment.NewLine
                    End If
                End If

                If uPCOpt.UseLocation AndAlso (Not String.IsNullOrWhiteSpace(.Location)) Then
                    sResult += "Location: " + .Location.Trim + Environment.NewLine
                End If

                If uPCOpt.UseComment AndAlso (Not String.IsNullOrWhiteSpace(.Comment)) Then
                    sResult += .Comment + Environment.NewLine
                End If
            End If
        End With

        '  Set the insert line
        If Not bMonth Then
            ' Applies the same continuation-prefix step as tasks, using the appointment indent.
            Dim sPrefixAfterNewline As String = sILAppt + sZS
            sResult = sResult.Replace(Environment.NewLine, Environment.NewLine + sPrefixAfterNewline)
            If sResult.EndsWith(sPrefixAfterNewline) Then sResult = sResult.Substring(0, sResult.Length - sPrefixAfterNewline.Length)
        End If

        Return sResult
    End Function

    ''' <summary>
    ''' Prints the subject, a date range when the appointment spans days, and the selected details.
    ''' No indent commands are added. The month flag only swaps tabs for spaces and drops the
    ''' details.
    ''' </summary>
    Private Function myPrintAllDayAppt(ByVal uAppt As DayAppt, ByVal uPCOpt As AccPrintCalOptions, ByVal bMonth As Boolean) As String
        On Error Resume Next
        Dim sResult As String = sZS
        Dim sMultiDayRange As String = ""

        If uAppt.TimeslotContinuesFromPrevDay OrElse uAppt.TimeslotContinuesToNextDay Then
            Dim dStart = uAppt.Appt.StartDate.Date
            Dim dEnd = uAppt.Appt.EndDate.Date
            ' EndDate is treated as exclusive, so the range ends on the day before it.
            Dim dEndInclusive = dEnd.AddDays(-1)
            If dStart.Month = dEndInclusive.Month AndAlso dStart.Year = dEndInclusive.Year Then
                ' The leading space in " d" makes it a custom day-number format rather than the
                ' standard short-date "d", so a same-month range shows only the end day.
                sMultiDayRange = " (" + dStart.ToString("MMM d") + " to " + dEndInclusive.ToString(" d") + ")"
            ElseIf dStart.Year = dEndInclusive.Year OrElse dStart > dEndInclusive.AddDays(-360) Then
                sMultiDayRange = " (" + dStart.ToString("MMM d") + " to " + dEndInclusive.ToString("MMM d") + ")"
            Else
                sMultiDayRange = " (" + dStart.ToString("MMM d, yyyy") + " to " + dEndInclusive.ToString("MMM d, yyyy") + ")"
            End If
        End If

        With uAppt.Appt
            sResult += .Subject + sMultiDayRange + Environment.NewLine

            If bMonth Then
                sResult = Replace(sResult, vbTab, " ") 'replace month print to replace tab
            Else
                Dim s As String
                If uPCOpt.UseContacts Then
                    s = FormatContactLinks(.ContactLinks)
                    If s.Length > 0 Then
                        sResult += "Contacts: " + s + Environment.NewLine
                    End If
                End If

                If uPCOpt.UseApptStatus AndAlso (Not String.IsNullOrWhiteSpace(.StatusText)) Then
                    sResult += "(Status: " + .StatusText + ")" + Environment.NewLine
                End If

                If uPCOpt.UseCats Then
                    s = FormatCatLinks(.CatLinks)
                    If s.Length > 0 Then
                        sResult += "Categories: " + s + Environment.NewLine
                    End If
                End If

                If uPCOpt.UseLocation AndAlso (Not String.IsNullOrWhiteSpace(.Location)) Then
                    sResult += "Location: " + .Location + Environment.NewLine
                End If

                If uPCOpt.UseComment AndAlso (Not String.IsNullOrWhiteSpace(.Comment)) Then
                    sResult += .Comment + Environment.NewLine
                End If
            End If
        End With

        Return sResult
    End Function

    ''' <summary>
    ''' Builds the indent commands, the time, a tab and X when busy. Month output shows nothing for
    ''' an empty slot.
    ''' </summary>
    Private Function myPrintScheduledBlankAppt(dStart As Date, ByVal bMonth As Boolean, ByVal bTimeslotIsBusy As Boolean, ByVal b24HourClock As Boolean) As String
        If bMonth Then
            Return ""
        End If

        Dim sTimeSpec As String = If(b24HourClock, "HH:mm", "h:mmt")
        Dim sIsBusy As String = ""
        If bTimeslotIsBusy Then
            sIsBusy = "X"
        End If
        Return sILAppt + sIF0 + sZTAppt + sZS + dStart.ToString(sTimeSpec) + vbTab + sIsBusy + Environment.NewLine
    End Function

    ''' <summary>
    ''' Joins category names with "; ". Nothing or an empty list gives empty text.
    ''' </summary>
    Private Function FormatCatLinks(links As List(Of CatLink)) As String
        If links Is Nothing OrElse links.Count = 0 Then
            Return ""
        End If

        Dim sRes As String = ""
        For Each link In links
            If sRes.Length > 0 Then
                sRes += "; " + link.Name
            Else
                sRes = link.Name
            End If
        Next

        Return sRes
    End Function

    ''' <summary>
    ''' Joins the formatted contact names with "; ", always asking for "no name" on nameless
    ''' contacts.
    ''' </summary>
    Private Function FormatContactLinks(links As List(Of ContactCalLink)) As String
        If links Is Nothing OrElse links.Count = 0 Then
            Return ""
        End If

        Dim sRes As String = ""
        For Each link In links
            If sRes.Length > 0 Then
                sRes += "; " + FormatContactLinkNameAndCompany(link, True)
            Else
                sRes = FormatContactLinkNameAndCompany(link, True)
            End If
        Next

        Return sRes
    End Function

    ''' <summary>
    ''' Returns the first and last name plus ", " and the company, dropping blank parts. With no
    ''' personal name it returns the company alone. With neither, it returns "no name" when
    ''' bSetNoName is set and empty text otherwise.
    ''' </summary>
    Private Function FormatContactLinkNameAndCompany(ByVal link As ContactCalLink, Optional ByVal bSetNoName As Boolean = True) As String
        On Error Resume Next
        If link Is Nothing Then
            Return ""
        End If

        Dim sFirst As String
        Dim sLast As String
        Dim sComp As String
        Dim sTemp As String
        sFirst = If(String.IsNullOrWhiteSpace(link.FirstName), "", link.FirstName.Trim)
        sLast = If(String.IsNullOrWhiteSpace(link.LastName), "", link.LastName.Trim)
        sComp = If(String.IsNullOrWhiteSpace(link.Company), "", link.Company.Trim)

        sTemp = (sFirst + " " + sLast).Trim
        If sTemp.Length = 0 Then
            sTemp = sComp
            If sTemp.Length = 0 Then
                If bSetNoName Then
                    sTemp = "no name"
                End If
            End If
        Else
            If sComp.Length > 0 Then
                sTemp += ", " + sComp
            End If
        End If
        Return sTemp
    End Function

    ''' <summary>
    ''' Writes the month file: the month header, then one fetched day at a time placed by slot
    ''' number into that month's 52-slot block, moving to a new block at each month change. A new
    ''' sheet starts when the boxes per page run out. Returns 0, -1001 for a missing file name or
    ''' -99 on any error, and the file is always closed.
    ''' </summary>
    Private Function MyPrintCalMonthsWizNew(uPrintDef As QUAVABEX.PrintDefCalFormat, ByVal uPrintCalWizOpt As QUAVABEX.AccPrintSettingsCal, ByVal sPrintFile As String, frm As frmStopPrint) As Integer
        On Error GoTo HandleErr
        Dim RetVal As Integer
        Dim iPrintFile As Integer
        Dim bPrintOpen As Boolean
        Dim bHaveFrm As Boolean
        Dim sOwnerUid As String
        Dim s As String
        Dim uPCOpt As AccPrintCalOptions
        Dim dNow As Date
        Dim dToday As Date
        Dim dStart As Date
        Dim dEnd As Date
        Dim dView As Date
        Dim lTotalDays As Integer
        Dim lDay As Integer
        Dim iMonthStartVPOffset As Integer
        If String.IsNullOrWhiteSpace(sPrintFile) Then
            ErrorDescription = "The print file is not specified."
            Return -1001
        End If
        myKillFile(sPrintFile)

        bHaveFrm = (frm IsNot Nothing)


        sOwnerUid = uPrintCalWizOpt.OwnerUid
        Dim sFilterByCatID = uPrintCalWizOpt.FilterByCatID
        Dim iTotalCopies = uPrintCalWizOpt.NumberOfCopies
        Dim bStartOfMonday = uPrintCalWizOpt.StartOnMonday
        ' Emitted with the month title, after TP5 and JC.
        Dim sPageBreakOutput = sEsc + "XY72 "
        uPCOpt = MyPCOptInit(uPrintCalWizOpt)

        uPrintDef.TabStop = 0.25F

        'force the month printing to start and end on the first date
        If uPCOpt.StartDate.Day <> 1 Then uPCOpt.StartDate = New Date(uPCOpt.StartDate.Year, uPCOpt.StartDate.Month, 1)
        ' An end before the new start is clamped to it.
        If uPCOpt.EndDate.Date < uPCOpt.StartDate.Date Then uPCOpt.EndDate = uPCOpt.StartDate
        ' Extends the end to the month's last day. An end on the 15th becomes the 30th or 31st,
        ' while an end already on the last day is left alone because the next day is the 1st.
        dEnd = uPCOpt.EndDate.Date.AddDays(1)
        If dEnd.Day <> 1 Then uPCOpt.EndDate = New Date(uPCOpt.EndDate.Year, uPCOpt.EndDate.Month, 1).AddMonths(1).AddDays(-1)

        ' Months never print schedule slots, contacts or categories. Only this fresh options copy
        ' is changed.
        uPCOpt.DoSchedule = False
        uPCOpt.UseContacts = False
        uPCOpt.UseCats = False

        iPrintFile = FreeFile()
        FileOpen(iPrintFile, sPrintFile, OpenMode.Binary, OpenAccess.Write)
        bPrintOpen = True
        s = MyPrintMonthInitWiz(uPrintDef, uPrintCalWizOpt.UseDate, uPrintCalWizOpt.UsePage, uPrintCalWizOpt.Header, uPrintCalWizOpt.DoMonthWrap, uPrintCalWizOpt.StartOnMonday)
        FilePut(iPrintFile, s)
        If bHaveFrm Then
            frm.PercentOn()
        End If
        dNow = Date.Now
        dToday = dNow.Date
        dStart = uPCOpt.StartDate.Date
        dEnd = uPCOpt.EndDate.Date
        lTotalDays = DateDiff(DateInterval.Day, dStart, dEnd) + 1
        Dim iTotalPages As Integer
        ' Number of month boxes on one sheet, at least 1.
        iTotalPages = uPrintDef.NumAcross * uPrintDef.NumDown
        If iTotalPages < 1 Then
            iTotalPages = 1
        End If
        ' iCurPage is the one-based box on the current sheet, and iCurVPCount is the first slot of
        ' its block.
        Dim iCurPage As Integer = 1
        Dim iCurVPCount As Integer = 0
        For lDay = 0 To lTotalDays - 1
            If bHaveFrm Then
                If frm.Stopped Then Exit For
            End If
            dView = dStart.AddDays(lDay)

            Dim uParams = New DayRequest()
            uParams.aid = ApiCredentials.gApiAid
            uParams.sid = ApiCredentials.gApiSid
            uParams.tzid = TimeZoneInfo.Local.Id
            uParams.AssignedToUid = sOwnerUid
            uParams.ViewDate = ApiDateHelper.NoTimezoneDateOnly(dView)
            uParams.TodayDate = ApiDateHelper.NoTimezoneDateOnly(dToday)
            uParams.GetDayColors = False
            uParams.GetAppts = (uPCOpt.UseAppts Or uPCOpt.UseAllDay) And (Not uPCOpt.DoBlankPages)
            uParams.GetTasks = (uPCOpt.UseTasks Or uPCOpt.UseDoneTasks) And (Not uPCOpt.DoBlankPages)
            uParams.GetItemIsDeleted = False
            uParams.GetItemAssignedByMe = False
            If uParams.GetAppts OrElse uParams.GetTasks Then
                uParams.GetItemContactLinks = uPCOpt.UseContacts
                uParams.GetItemCatLinks = uPCOpt.UseCats OrElse AccGuidHelper.IsValidGuidAndNotNullGuid(sFilterByCatID, "B")
            End If
            uParams.GetItemReminders = False
            uParams.PastDoneDayCount = 0
            uParams.FutureNotDoneDayCount = 0
            uParams.InsertSchedule = False
            uParams.IncludeScheduleEndHour = False
            uParams.ScheduleStartHour = 0
            uParams.ScheduleEndHour = 0
            uParams.ScheduleIntervalMinutes = 0
            uParams.FilterByCalCatIDs = sFilterByCatID
            Dim uRes As DayResult = Nothing
            Dim oHttp = New OaApiClient.CalView.Day(ApiHttpClient.gApiHttpClient)
            If oHttp.DoAction(uParams) <> 0 Then
                Throw New Exception(oHttp.HttpError.Message)
            Else
                uRes = oHttp.ResultObject
            End If

            Dim sHeadItems As String = ""
            If uPCOpt.UseAllDay AndAlso Not uPCOpt.DoBlankPages Then
                sHeadItems = myPrintListAppts(uRes.AllDayAppts, uPCOpt, True)
            End If

            Dim sSchedItems As String = ""
            If uPCOpt.UseAppts AndAlso Not uPCOpt.DoBlankPages Then
                sSchedItems = myPrintListAppts(uRes.ScheduledAppts, uPCOpt, True)
            End If

            Dim sTaskItems As String = ""
            If uPCOpt.UseTasks AndAlso Not uPCOpt.DoBlankPages Then
                sTaskItems = myPrintListTasks(uRes.TasksToDo, uPCOpt, True)
            End If

            Dim sTaskDoneItems As String = ""
            If uPCOpt.UseDoneTasks AndAlso Not uPCOpt.DoBlankPages Then
                sTaskDoneItems = myPrintListTasks(uRes.TasksDoneOnViewDate, uPCOpt, True)
            End If

            Dim sOut As String = ""
            If dView.Day = 1 Then
                ' Picks the grid cell of the 1st. With a Sunday start, a month starting on
                ' Wednesday gives 4+8 = 12, the fourth cell of the first row. Months starting on
                ' Sunday or Monday move down a row to 16 or 17. With a Monday start, Monday and
                ' Tuesday starts move down a row to 16 or 17, and Sunday gives 15.
                Dim iTempX = Weekday(dView)
                If bStartOfMonday Then
                    If iTempX = vbSunday Then
                        iMonthStartVPOffset = 15
                    Else
                        iMonthStartVPOffset = 8 + (iTempX - 1)
                        If iTempX = vbMonday OrElse iTempX = vbTuesday Then
                            iMonthStartVPOffset += 7
                        End If
                    End If
                Else
                    iMonthStartVPOffset = iTempX + 8
                    If iTempX = vbSunday OrElse iTempX = vbMonday Then
                        iMonthStartVPOffset += 7
                    End If
                End If
                ' The month title goes in slot 1 of the current block.
                sOut += sEsc + "VP" + (iCurVPCount + 1).ToString + " "
                sOut += sTP5 + sJC + sPageBreakOutput + sZS + dView.ToString("MMMM yyyy")
            Else
                ' Each later day moves one cell on, and every seven cells begin the next row.
                iMonthStartVPOffset += 1
            End If
            sOut += sEsc + "VP" + (iCurVPCount + iMonthStartVPOffset).ToString + " "
            ' Each cell holds the day number in TP3, a blank line, and the items in TP2. VE closes
            ' the cell.
            sOut += sTP3 + sZS + dView.Day.ToString + Environment.NewLine
            sOut += Environment.NewLine
            sOut += sTP2
            sOut += sHeadItems + sSchedItems + sTaskItems + sTaskDoneItems

            sOut += sEsc + "VE "
            If lDay < (lTotalDays - 1) Then
                Dim bNewPage As Boolean = False
                Dim dTomorrow = dView.AddDays(1)
                ' After a month's last day, the next month moves to the next 52-slot block. For
                ' example, with two boxes per sheet, the third month resets to block 0 and emits
                ' ZB1 for a new page.
                If dTomorrow.Day = 1 Then
                    iCurPage += 1
                    iCurVPCount += mcMonthVPCount
                    'see if new page needed
                    If iCurPage > iTotalPages Then
                        iCurPage = 1
                        iCurVPCount = 0
                        bNewPage = True
                    End If
                End If
                If bNewPage Then sOut += sEsc + "ZB1 "
            End If
            If sOut.Length > 0 Then
                FilePut(iPrintFile, sOut)
            End If
            If bHaveFrm Then
                If frm.Stopped Then Exit For
                frm.SetPercent(lDay + 1, lTotalDays, False)
            End If
        Next
        If RetVal = 0 Then
            'end it
            Dim sEnd = ""
            For lIndex As Integer = 2 To iTotalCopies
                sEnd += sEsc + "ZR "
            Next
            sEnd += sEsc + "ZE "
            FilePut(iPrintFile, sEnd)
        End If

TryAgain:
        On Error Resume Next
        If bPrintOpen Then
            FileClose(iPrintFile)
            bPrintOpen = False
        End If
        MyPrintCalMonthsWizNew = RetVal
        Exit Function

HandleErr:
        _ErrorDescription = "Unable to Print the Months: " + Err.Description
        RetVal = -99
        Resume TryAgain

    End Function

    ''' <summary>
    ''' Widens the range to whole Monday-to-Sunday weeks, then writes one block per day under the
    ''' standard header. Each week runs Monday to Wednesday in one column and Thursday to Sunday in
    ''' the next. Returns 0, -1001 for a missing file name or -99 on any error, always closing the
    ''' file.
    ''' </summary>
    Private Function MyPrintCalWeeksWizNew(uPrintDef As PrintDefCalFormat, uPrintCalWizOpt As AccPrintSettingsCal, sPrintFile As String, frm As frmStopPrint) As Integer
        On Error GoTo HandleErr
        Dim RetVal As Integer
        Dim iPrintFile As Integer
        Dim bPrintOpen As Boolean
        Dim bHaveFrm As Boolean
        Dim sOwnerUid As String
        Dim s As String
        Dim uPCOpt As AccPrintCalOptions
        Dim dStart As Date
        Dim dEnd As Date
        Dim dToday As Date
        Dim dView As Date
        Dim lTotalDays As Integer
        Dim lDay As Integer

        If String.IsNullOrWhiteSpace(sPrintFile) Then
            ErrorDescription = "The print file is not specified."
            Return -1001
        End If
        myKillFile(sPrintFile)

        bHaveFrm = (frm IsNot Nothing)


        sOwnerUid = uPrintCalWizOpt.OwnerUid
        Dim sFilterByCatID = uPrintCalWizOpt.FilterByCatID
        Dim iTotalCopies = uPrintCalWizOpt.NumberOfCopies
        uPCOpt = MyPCOptInit(uPrintCalWizOpt)

        uPrintDef.TabStop = 0.25F

        'force the weeks to start/end on mon-sun dates
        Dim iWeekDay As Integer

        ' A Wednesday start moves back two days and a Sunday start moves back six, both landing on
        ' Monday. A Thursday end moves forward three days to Sunday.
        iWeekDay = Weekday(uPCOpt.StartDate)
        If iWeekDay <> vbMonday Then
            If iWeekDay = vbSunday Then
                uPCOpt.StartDate = uPCOpt.StartDate.AddDays(-6)
            Else
                uPCOpt.StartDate = uPCOpt.StartDate.AddDays(-iWeekDay + 2)
            End If
        End If
        iWeekDay = Weekday(uPCOpt.EndDate)
        If iWeekDay <> vbSunday Then
            uPCOpt.EndDate = uPCOpt.EndDate.AddDays(8 - iWeekDay)
        End If

        iPrintFile = FreeFile()
        FileOpen(iPrintFile, sPrintFile, OpenMode.Binary, OpenAccess.Write)
        bPrintOpen = True
        s = MyPrintFileInitFull(uPrintDef, uPrintCalWizOpt.UseDate, uPrintCalWizOpt.UsePage, uPrintCalWizOpt.Header, False)
        FilePut(iPrintFile, s)
        If bHaveFrm Then
            frm.PercentOn()
        End If
        dToday = Date.Now.Date
        dStart = uPCOpt.StartDate.Date
        dEnd = uPCOpt.EndDate.Date
        lTotalDays = DateDiff(DateInterval.Day, dStart, dEnd) + 1
        For lDay = 0 To lTotalDays - 1
            If bHaveFrm Then
                If frm.Stopped Then Exit For
            End If
            dView = dStart.AddDays(lDay)

            Dim uParams = New DayRequest()
            uParams.aid = ApiCredentials.gApiAid
            uParams.sid = ApiCredentials.gApiSid
            uParams.tzid = TimeZoneInfo.Local.Id
            uParams.AssignedToUid = sOwnerUid
            uParams.ViewDate = ApiDateHelper.NoTimezoneDateOnly(dView)
            uParams.TodayDate = ApiDateHelper.NoTimezoneDateOnly(dToday)
            uParams.GetDayColors = False
            uParams.GetAppts = (uPCOpt.UseAppts Or uPCOpt.UseAllDay) And (Not uPCOpt.DoBlankPages)
            uParams.GetTasks = (uPCOpt.UseTasks Or uPCOpt.UseDoneTasks) And (Not uPCOpt.DoBlankPages)
            uParams.GetItemIsDeleted = False
            uParams.GetItemAssignedByMe = False
            If uParams.GetAppts OrElse uParams.GetTasks Then
                uParams.GetItemContactLinks = uPCOpt.UseContacts
                uParams.GetItemCatLinks = uPCOpt.UseCats OrElse AccGuidHelper.IsValidGuidAndNotNullGuid(sFilterByCatID, "B")
            End If
            uParams.GetItemReminders = False
            uParams.PastDoneDayCount = 0
            uParams.FutureNotDoneDayCount = 0
            ' Weeks never request schedule slots.
            uParams.InsertSchedule = False
            uParams.IncludeScheduleEndHour = False
            uParams.ScheduleStartHour = 0
            uParams.ScheduleEndHour = 0
            uParams.ScheduleIntervalMinutes = 0
            uParams.FilterByCalCatIDs = sFilterByCatID
            Dim uRes As DayResult = Nothing
            Dim oHttp = New OaApiClient.CalView.Day(ApiHttpClient.gApiHttpClient)
            If oHttp.DoAction(uParams) <> 0 Then
                Throw New Exception(oHttp.HttpError.Message)
            Else
                uRes = oHttp.ResultObject
            End If

            Dim sHeadItems As String = ""
            If uPCOpt.UseAllDay AndAlso Not uPCOpt.DoBlankPages Then
                sHeadItems = myPrintListAppts(uRes.AllDayAppts, uPCOpt, False)
            End If

            Dim sSchedItems As String = ""
            If uPCOpt.UseAppts AndAlso Not uPCOpt.DoBlankPages Then
                sSchedItems = myPrintListAppts(uRes.ScheduledAppts, uPCOpt, False)
            End If

            Dim sTaskItems As String = ""
            If uPCOpt.UseTasks AndAlso Not uPCOpt.DoBlankPages Then
                sTaskItems = myPrintListTasks(uRes.TasksToDo, uPCOpt, False)
            End If

            Dim sTaskDoneItems As String = ""
            If uPCOpt.UseDoneTasks AndAlso Not uPCOpt.DoBlankPages Then
                sTaskDoneItems = myPrintListTasks(uRes.TasksDoneOnViewDate, uPCOpt, False)
            End If

            Dim sOut As String = ""

            ' Mondays and Thursdays start at the top of their column. The second and third day of
            ' each half get the 33 and 66 moves, and Sunday, the fourth day of the second half,
            ' gets 83.
            Select Case Weekday(dView)
                Case vbTuesday, vbFriday
                    sOut += sVertMove33
                Case vbWednesday, vbSaturday
                    sOut += sVertMove66
                Case vbSunday
                    sOut += sVertMove83
            End Select
            sOut += sID
            sOut += sKS
            ' The week title always gets a fat line. A second one follows only when schedule lines
            ' are on.
            sOut += sDrawFatLine

            sOut += sTP5 + sZS + dView.ToString("MMMM d, yyyy") + " - " + dView.ToString("dddd") + Environment.NewLine
            sOut += sTP2
            If uPCOpt.DoSchedLines Then
                sOut += sDrawFatLine
            End If
            sOut += sHeadItems + sSchedItems + sTaskItems + sTaskDoneItems

            sOut += sZS + Environment.NewLine + sKE
            If lDay < (lTotalDays - 1) Then
                Dim bNewPage As Boolean = False
                Dim bNewCol As Boolean = False
                ' After Sunday, a format with at most two columns starts a new page, while wider
                ' formats start a new column. After Wednesday, a new column always starts.
                If Weekday(dView) = vbSunday Then
                    If uPrintDef.ColNum <= 2 Then
                        bNewPage = True
                    Else
                        bNewCol = True
                    End If
                ElseIf Weekday(dView) = vbWednesday Then
                    bNewCol = True
                End If
                If bNewPage Then
                    sOut += sEsc + "ZB1 "
                ElseIf bNewCol Then
                    sOut += sEsc + "ZC "
                End If
            End If
            FilePut(iPrintFile, sOut)
            If bHaveFrm Then
                If frm.Stopped Then Exit For
                frm.SetPercent(lDay + 1, lTotalDays, False)
            End If
        Next
        ' Closes with VE, one ZR per extra copy, then ZE, the same as the day file.
        If RetVal = 0 Then
            'end it
            Dim sEnd As String = sEsc + "VE "
            For lIndex As Integer = 2 To iTotalCopies
                sEnd += sEsc + "ZR "
            Next
            sEnd += sEsc + "ZE "
            FilePut(iPrintFile, sEnd)
        End If


TryAgain:
        On Error Resume Next
        If bPrintOpen Then
            FileClose(iPrintFile)
            bPrintOpen = False
        End If
        MyPrintCalWeeksWizNew = RetVal
        Exit Function

HandleErr:
        _ErrorDescription = "Unable to Print the Weeks: " + Err.Description
        RetVal = -99
        Resume TryAgain

    End Function

End Class
End Namespace
