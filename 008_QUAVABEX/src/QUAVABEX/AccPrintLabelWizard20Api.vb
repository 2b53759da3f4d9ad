' Runs a label-printing wizard in one of four modes: a single contact, a list of contact entry IDs
' from a search, a return address, or free text. Each public entry point resets the error and
' success state, stores its arguments in shared fields, sets the mode and calls MyWizard. MyWizard
' loads saved label settings and label formats, fetches the contact when needed, shows the wizard
' dialog, and saves the choices. It then writes an escape-coded label file and hands it to a print
' document for printing or preview. Results are integer codes (0 on success), with the text in
' ErrorDescription, and the success flag set during printing decides whether the entry point logs
' the activity afterwards.
Option Explicit On
Namespace QUAVABEX
Public Class AccPrintLabelWizard20Api

#Region "Public Methods"

  ''' <summary>
  ''' Holds the text of the latest failure; each public entry point clears it, and a later failing
  ''' step overwrites whatever an earlier one wrote.
  ''' </summary>
  Public Property ErrorDescription As String
    Get
      Return _ErrorDescription
    End Get
    Set(value As String)
      _ErrorDescription = value
    End Set
  End Property

  Public Sub New()
  End Sub

  ''' <summary>
  ''' Values run 0 to 3 by implicit increment; MyWizard branches on this for the settings mode, the
  ''' form setup and the printed content.
  ''' </summary>
  Public Enum WizardModeEnum
    Contact = 0
    SearchResult
    ReturnAddress
    Text
  End Enum

  ' * Print a single contact, given EntryID
  Public Function PrintContact(uParentForm As DbmainFrm, uUserSettings As AccPBUserSettingsNet, _
                               sEntryID As String, sUserID As String) As Integer
    ' Any run-time error jumps to the handler, which returns -2341; MyWizard traps its own errors,
    ' so normally only the logging line can get here.
    On Error GoTo PROC_ERR_HANDLER

    ' Resetting the flag matters because LogPrintLabelActivity writes only when a print in this
    ' call set it again.
    _ErrorDescription = ""
    mbPrintSuccess = False

    mParentForm = uParentForm
    mUserSettings = uUserSettings

    msEntryID = sEntryID
    msUserID = sUserID
    mWizardMode = WizardModeEnum.Contact

    Dim retValue As Integer
    ' Returns 0 when the wizard finishes, including when the user cancels the dialog; the log line
    ' below runs either way but records only a successful print.
    retValue = MyWizard()

    'log activity 
    LogPrintLabelActivity("Contact", $"EntryID={sEntryID}")

' Resume Next here keeps the return assignment from raising again inside the error path.
PROC_EXIT:
    On Error Resume Next
    PrintContact = retValue
    Exit Function

PROC_ERR_HANDLER:
    _ErrorDescription = "Unable to print contact labels: " & Err.Description
    retValue = -2341
    Resume PROC_EXIT
  End Function

  ''' <summary>
  ''' The list holds contact entry IDs; a Nothing list makes the logging line raise, so the call
  ''' ends in the handler with -2342.
  ''' </summary>
  Public Function PrintSearchResult(uParentForm As DbmainFrm, uUserSettings As AccPBUserSettingsNet, _
                             uSearchResult As List(Of String), sUserID As String) As Integer

    On Error GoTo PROC_ERR_HANDLER

    _ErrorDescription = ""
    mbPrintSuccess = False

    mParentForm = uParentForm
    mUserSettings = uUserSettings

    mSearchResult = uSearchResult
    msEntryID = ""
    msUserID = sUserID
    mWizardMode = WizardModeEnum.SearchResult

    Dim retValue As Integer
    retValue = MyWizard()
    'log activity 
    LogPrintLabelActivity("SearchResult", $"ContactCount={uSearchResult.Count.ToString}")

PROC_EXIT:
    On Error Resume Next
    PrintSearchResult = retValue
    Exit Function

PROC_ERR_HANDLER:
    _ErrorDescription = "Unable to print the search result labels: " & Err.Description
    retValue = -2342
    Resume PROC_EXIT

  End Function

  ''' <summary>
  ''' Clears the search list and entry ID because this mode prints no contact record; it shares the
  ''' -2342 failure code with the search-result path.
  ''' </summary>
  Public Function PrintReturnAddress(uParentForm As DbmainFrm, uUserSettings As AccPBUserSettingsNet,
                                         sUserID As String) As Integer

    On Error GoTo PROC_ERR_HANDLER

    _ErrorDescription = ""
    mbPrintSuccess = False

    mParentForm = uParentForm
    mUserSettings = uUserSettings

    mSearchResult = Nothing
    msEntryID = ""
    msUserID = sUserID
    mWizardMode = WizardModeEnum.ReturnAddress

    Dim retValue As Integer
    retValue = MyWizard()
    'log activity 
    LogPrintLabelActivity("ReturnAddress", "")

PROC_EXIT:
    On Error Resume Next
    PrintReturnAddress = retValue
    Exit Function

PROC_ERR_HANDLER:
    _ErrorDescription = "Unable to print the search result labels: " & Err.Description
    retValue = -2342
    Resume PROC_EXIT

  End Function

  ''' <summary>
  ''' Same shape as PrintReturnAddress, including the -2342 failure code, but selects Text mode.
  ''' </summary>
  Public Function PrintText(uParentForm As DbmainFrm, uUserSettings As AccPBUserSettingsNet,
                                         sUserID As String) As Integer

    On Error GoTo PROC_ERR_HANDLER

    _ErrorDescription = ""
    mbPrintSuccess = False

    mParentForm = uParentForm
    mUserSettings = uUserSettings

    mSearchResult = Nothing
    msEntryID = ""
    msUserID = sUserID
    mWizardMode = WizardModeEnum.Text

    Dim retValue As Integer
    retValue = MyWizard()
    LogPrintLabelActivity("Text", "")
PROC_EXIT:
    On Error Resume Next
    PrintText = retValue
    Exit Function

PROC_ERR_HANDLER:
    _ErrorDescription = "Unable to print the search result labels: " & Err.Description
    retValue = -2342
    Resume PROC_EXIT

  End Function

#End Region

#Region "Private"

  ' * Error status.
  Private _ErrorDescription As String

  ''' <summary>
  ''' Set by the latest public call and read by MyWizard to pick settings mode, form setup and
  ''' record handling.
  ''' </summary>
  Private mWizardMode As WizardModeEnum
  Private mParentForm As DbmainFrm
  Private mUserSettings As AccPBUserSettingsNet

  ''' <summary>
  ''' Only filled in search-result mode; MyWizard clamps ranges against its count and MyPrintLabels
  ''' indexes into it.
  ''' </summary>
  Private mSearchResult As List(Of String)
  Private msEntryID As String

  Private msUserID As String
  ''' <summary>
  ''' Set by MyPrintLabelsWithStopForm and read by LogPrintLabelActivity; the info string is not
  ''' cleared between calls but is only read when the flag was set in the same run.
  ''' </summary>
  Private mbPrintSuccess As Boolean
  Private msPrintSuccessInfo As String

  ''' <summary>
  ''' Each stage runs only while retValue is 0, so the first failing stage skips everything after it
  ''' and leaves its code and error text; codes seen here include -101, -102, -632, -2566, -2351 and
  ''' those passed up from the helpers.
  ''' </summary>
  Private Function MyWizard() As Integer
    On Error GoTo PROC_ERR_HANDLER

    Dim retValue As Integer

    ' * Load the print settings

    Dim oLabelSettings As AccPrintSettingsLabel = Nothing

    ' retValue is always 0 at this point; the test keeps every stage under the same gate.
    If (retValue = 0) Then

      oLabelSettings = New AccPrintSettingsLabel
      With oLabelSettings
        .UserID = msUserID
        ' Text mode reaches SetModeText through Case Else, as does any value outside the enum.
        Select Case mWizardMode
          Case WizardModeEnum.Contact
            .SetModeContact()

          Case WizardModeEnum.SearchResult
            .SetModeSearchResult()

          Case WizardModeEnum.ReturnAddress
            .SetModeReturnAddress()

          Case Else
            .SetModeText()
        End Select

        ' Loads the stored settings for this user and mode; a nonzero result copies the settings
        ' object's error text.
        retValue = .GetSettings()
        If (retValue <> 0) Then
          _ErrorDescription = .ErrorDescription
        End If
      End With

    End If

    ' * Load the label definitions

    Dim oPrintLabelDefs As PrintDefLabelFormats = Nothing

    If retValue = 0 Then
      oPrintLabelDefs = New PrintDefLabelFormats()
      With oPrintLabelDefs
        ' Any nonzero integer counts as True in this test, so every failure code copies the
        ' formats' error text.
        retValue = .GetFormats(False)
        If (retValue) Then
          _ErrorDescription = .ErrorDescription
        End If
      End With

    End If

    ' *  Load the contact, if we are printing only one contact, belonging to owner's vault 
    Dim oContact As DorvaZa.Contact.EditGetResult = Nothing
    Dim userFound As Boolean = False
    If retValue = 0 Then

      ' Only single-contact mode fetches the contact up front; search mode fetches each record
      ' while printing. A missing result gives -101 with the REST error text, a denied one -102.
      If mWizardMode = WizardModeEnum.Contact Then

        Dim sOaRestError As String = ""
        oContact = ApiContactItem.GetContact(msEntryID, True, True, True, True, True, sOaRestError)

        If oContact Is Nothing Then
          retValue = -101
          _ErrorDescription = sOaRestError
        ElseIf oContact.PermissionDenied Then
          retValue = -102
          _ErrorDescription = "Unable to load contact: Permission denied"
        End If
      End If

    End If

    ' * Setup the frmPrintLabelWizard  
    Dim oCommDefaultPrinter As Printing.PrinterSettings = Nothing
    If retValue = 0 Then

      ' Using disposes the wizard form once the dialog closes, whatever the outcome.
      Using uFrm As New frmPrintLabelWizard21Api
        With uFrm

          Select Case mWizardMode

            Case WizardModeEnum.Contact
              retValue = .SetupFormForContact(oPrintLabelDefs, mUserSettings, oLabelSettings, oContact)


            Case WizardModeEnum.SearchResult
              With oLabelSettings

                ' * Fix Range exception user assigned values 
                If (.RangeStart > mSearchResult.Count OrElse .RangeStart <= 0) Then
                  .RangeStart = 1
                End If
                If (.RangeEnd > mSearchResult.Count OrElse .RangeEnd <= 0) Then
                  .RangeEnd = mSearchResult.Count
                End If
                If (.RangeEnd < .RangeStart) Then
                  .RangeEnd = .RangeStart
                End If
                .RangeLimit = mSearchResult.Count
              End With

              retValue = .SetupFormForSearchResult(oPrintLabelDefs, mUserSettings, oLabelSettings, mSearchResult.Count)

            Case WizardModeEnum.ReturnAddress
              retValue = .SetupFormForReturnAddress(oPrintLabelDefs, mUserSettings, oLabelSettings)

            Case WizardModeEnum.Text
              retValue = .SetupFormForText(oPrintLabelDefs, mUserSettings, oLabelSettings)

            ' Reached only when the mode holds a value outside the enum.
            Case Else
              retValue = -2566
              _ErrorDescription = "Invalid Label Wizard Mode: " & mWizardMode.ToString
          End Select

          If (retValue = 0) Then
            ' Resets the pointer so the dialog is not shown with a wait cursor.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            .ShowDialog(mParentForm)

            ' IsOK reflects the user confirming the dialog; on cancel retValue stays 0, so
            ' MyWizard returns 0 without saving or printing.
            userFound = .IsOK
            If userFound Then
              oCommDefaultPrinter = .DocPrinterSettings
            End If

          End If
        End With
      End Using
    End If

    ' * Wizard completed, so save settings 
    If retValue = 0 Then
      ' Settings are saved before printing, so the user's choices persist even if printing later
      ' fails.
      If userFound Then
        With oLabelSettings
          retValue = .SaveSettings()

          If retValue Then
            _ErrorDescription = .ErrorDescription
          End If
        End With

      End If
    End If

    ' * Print labels 

    If retValue = 0 Then

      ' * Locate the print format  

      If userFound Then


        Dim oPrintFormat As PrintDefLabelFormat = Nothing

        ' Finds the chosen format by PrintID and fills its frame lines from the settings; the
        ' format object in the loaded list is changed in place.
        For Each def In oPrintLabelDefs.Formats
          If (def.PrintID = oLabelSettings.PrintID) Then
            oPrintFormat = def
            MySetPrintLines(oLabelSettings, oPrintFormat)
            Exit For
          End If
        Next

        ' *  call MyPrintLabels with the selected PrintDefLabel 

        Dim bUserCanceled As Boolean = False
        ' -632 means the saved PrintID matched none of the loaded formats.
        If (oPrintFormat Is Nothing) Then
          retValue = -632
          _ErrorDescription = "The selected print format could not be found."
        Else
          ' bUserCanceled is not used after this call; only the returned code flows out.
          retValue = MyPrintLabelsWithStopForm(oPrintFormat, oLabelSettings, oCommDefaultPrinter, bUserCanceled)
        End If
      End If
    End If


PROC_EXIT:
    On Error Resume Next
    MyWizard = retValue

    Exit Function

' Errors not already turned into codes become -2351 with the run-time message.
PROC_ERR_HANDLER:
    _ErrorDescription = "Unable to complete the label wizard: " & Err.Description
    retValue = -2351
    Resume PROC_EXIT

  End Function

  ' * Set the print lines of the contact, return address and text frames from the label settings
  ' *
  Private Sub MySetPrintLines(
                              ByVal uLabelSettings As AccPrintSettingsLabel, ByVal uPrintLabelDef As PrintDefLabelFormat)
    ' With Resume Next, a failure on one frame leaves that frame as it was and the others still
    ' get their lines.
    On Error Resume Next

    ' Inactive frames get empty text, so lines from an earlier run never carry over into this one.
    With uPrintLabelDef.Frame_Contact
      If (.IsActive) Then
        .PrintLines = uLabelSettings.ContactLines
      Else
        .PrintLines = ""
      End If
    End With

    ' *Return address frame
    With uPrintLabelDef.Frame_ReturnAddress
      If (.IsActive) Then
        .PrintLines = uLabelSettings.ReturnAddressLines
      Else
        .PrintLines = ""
      End If
    End With

    ' *Text frame
    With uPrintLabelDef.Frame_Text
      If (.IsActive) Then
        .PrintLines = uLabelSettings.TextLines
      Else
        .PrintLines = ""
      End If
    End With

  End Sub

#Region "Label Printing"

  ' *
  ' * Print the Labels with definition oLabel with a cancel for allowing the user to stop the printing progress  
  ' *

  Private Function MyPrintLabelsWithStopForm(
                                           ByVal uPrintLabelDef As PrintDefLabelFormat, ByVal uLabelSettings As AccPrintSettingsLabel,
                                           ByVal uPrinterSettings As System.Drawing.Printing.PrinterSettings, ByRef bUserCanceled As Boolean) As Integer
    ' Shows a stop form, writes the label file with progress, then prints or previews it. A
    ' failure or user stop deletes the file, and a stop also forces -6823 codes down the same
    ' cleanup path.
    On Error GoTo PROC_ERR_HANDLER

    bUserCanceled = False
    Dim iRetValue As Integer
    Dim frmStopSend As New frmStopPrint
    Dim sFileToPrint As String
    With frmStopSend
      .Text = "Printing Labels"
      .SetMessage("Preparing to Print")
      .PercentOff()

      ' *pause for one second in case the user can't react fast enough to see the stop print form
      Dim endWait As Date = Now.AddSeconds(1)
      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
      ' Shows the stop form against the parent while work continues on this thread.
      .StartModalSim(mParentForm)


      ' * Get the temporary file name and whether we are to do the preview

      ' * printing is performed in the background,
      ' so we always print to a temp file
      sFileToPrint = AccPrintPBFile.oaPrnFile()
      ' Despite its name this is True when the settings do not ask for a preview; that case goes
      ' to PrintInBackground, while a preview runs PrintDocument here.
      Dim bIsPrintPreview = Not uLabelSettings.IsPrintPreview

      ' * Print the file
      iRetValue = MyPrintLabels(uPrintLabelDef, uLabelSettings, sFileToPrint, frmStopSend)
      ' After a good write, progress is shown full and the form stays until the one-second
      ' deadline, then a stop pressed meanwhile counts as a cancel.
      If iRetValue = 0 Then
        If (.IsPercentOn()) Then
          .SetPercent(1, 1, True)
        End If
        .PauseUntil(endWait)

        If .Stopped Then
          bUserCanceled = True
        End If
      End If

      ' * Print the file 
      If (iRetValue = 0 And Not bUserCanceled) Then
        Dim oQuavabexPrint As New QUAVABEXPrintDocument

        With oQuavabexPrint
          .FileToPrint = sFileToPrint
          .IsPrintToPrinter = Not uLabelSettings.IsPrintPreview
          .IsPrintPreview = uLabelSettings.IsPrintPreview
          ' Printer settings from the dialog override the document's defaults only when the dialog
          ' returned some.
          If (Not uPrinterSettings Is Nothing) Then
            .DocPrinterSettings = uPrinterSettings
          End If
        End With

        ' * perform printing in the background
        If bIsPrintPreview Then
          mParentForm.PrintInBackground(oQuavabexPrint)
        Else

          .PercentOff()
          .SetMessage("Printing Labels")
          iRetValue = oQuavabexPrint.PrintDocument(Nothing)
          ' A nonzero result from PrintDocument is treated like a user stop and returned with its text.
          If iRetValue Then
            _ErrorDescription = oQuavabexPrint.ErrorDescription
            bUserCanceled = True
          ElseIf .Stopped Then
            bUserCanceled = True
          End If
        End If

      End If

      'set print success - for activity logging
      mbPrintSuccess = iRetValue = 0 AndAlso Not bUserCanceled
      'set printSuccessInfo - for activity logging
      If mbPrintSuccess Then
        ' Builds the log detail from format and printer names, empty where missing, for example
        ' "Format=Address:Standard, Printer=LabelPrinter" or "Format=:, Printer=".
        Dim sCategoryName = ""
        Dim sFormatName = ""
        Dim sPrinterName = ""
        If uPrintLabelDef IsNot Nothing Then
          If Not String.IsNullOrWhiteSpace(uPrintLabelDef.CategoryName) Then
            sCategoryName = uPrintLabelDef.CategoryName
          End If
          If Not String.IsNullOrWhiteSpace(uPrintLabelDef.FormatName) Then
            sFormatName = uPrintLabelDef.FormatName
          End If
        End If
        If uPrinterSettings IsNot Nothing Then
          If Not String.IsNullOrWhiteSpace(uPrinterSettings.PrinterName) Then
            sPrinterName = uPrinterSettings.PrinterName
          End If
        End If
        msPrintSuccessInfo = $"Format={sCategoryName}:{sFormatName}, Printer={sPrinterName}"
      End If

    End With

PROC_EXIT:
    On Error Resume Next
    ' On failure or stop the temporary file is deleted and the flag forced True; on success the
    ' file is kept because printing may still be reading it in the background.
    If (iRetValue <> 0 OrElse bUserCanceled) Then
      bUserCanceled = True
      myKillFile(sFileToPrint)
    End If
    ' The stop form is closed on every path, including after a trapped error.
    If (Not frmStopSend Is Nothing) Then
      frmStopSend.StopModalSim()
      frmStopSend.Close()
      frmStopSend = Nothing
    End If

    MyPrintLabelsWithStopForm = iRetValue
    Exit Function

' Errors in this method return -6823; the cleanup above still runs through Resume.
PROC_ERR_HANDLER:
    _ErrorDescription = "Unable to create cancel form for label printing: " & Err.Description
    iRetValue = -6823
    Resume PROC_EXIT

  End Function

  ''' <summary>
  ''' Skips empty names and swallows any delete failure, so cleanup can never raise.
  ''' </summary>
  Private Sub myKillFile(sFile As String)
    Try
      If (Not String.IsNullOrEmpty(sFile)) Then
        If (System.IO.File.Exists(sFile)) Then
          System.IO.File.Delete(sFile)
        End If
      End If
    Catch
    End Try
  End Sub

  ' * Print labels with the label definition uLabelDef to the print file  
  ' *
  Private Function MyPrintLabels(ByVal uLabelDef As PrintDefLabelFormat,
                                 ByVal uLabelSettings As AccPrintSettingsLabel, ByVal sPrintFile As String, ByVal frm As frmStopPrint) As Integer
    ' Writes one escape-coded file: a header from myPrintLabelsFileInit, then one numbered slot
    ' per active frame per label, then an end marker.
    On Error GoTo PROC_ERR_HANDLER

    ' Returns -1001 before any file is opened, so skipping the close in PROC_EXIT leaves nothing
    ' open.
    If (String.IsNullOrWhiteSpace(sPrintFile)) Then
      Me.ErrorDescription = "The print file is not specified."
      Return -1001
    End If

    Dim iRetValue As Integer

    Dim bIsFrm As Boolean = (frm IsNot Nothing)

    Dim iFile As Integer = FreeFile()
    FileOpen(iFile, sPrintFile, OpenMode.Binary, OpenAccess.Write)

    ' * Determine the range of records to print

    Dim iRecFirst As Integer = 0
    Dim iRecLast As Integer = 0
    Dim sLabelNames As String() = Nothing
    ' Converts the 1-based settings range to 0-based indexes: range 3 to 5 over 10 results gives 2
    ' to 4; without a range all results print. Other modes keep 0 to 0, so the record loop runs
    ' once.
    If (uLabelSettings.IsModeSearchResult) Then
      If (Not uLabelSettings.UseRange) Then
        iRecLast = mSearchResult.Count - 1
      Else
        iRecFirst = uLabelSettings.RangeStart - 1
        If (iRecFirst < 0) Then
          iRecFirst = 0
        End If
        iRecLast = uLabelSettings.RangeEnd - 1
        If (iRecLast >= mSearchResult.Count) Then
          iRecLast = mSearchResult.Count - 1
        End If
      End If

      sLabelNames = mSearchResult.ToArray
    End If

    ' * Field division

    Dim sFieldMark As String = Convert.ToChar(27)

    ' * Initialize the learning label print format 
    Dim iPrintSpot As Integer
    ' Every command is ESC followed by a short code and a trailing space; the header must be the
    ' first thing in the file.
    Dim sFileInit As String
    sFileInit = myPrintLabelsFileInit(uLabelDef)
    FilePut(iFile, sFileInit)

    Dim iFormatCount As Integer
    Dim iFormatLimit As Integer
    Dim iCopyCount As Integer

    ' Without copies, one record fills a whole sheet starting at slot 1. With copies, the start
    ' label comes from LabelRow and LabelCol treated as zero-based: 3 across, row 1, column 2
    ' gives 3*1+2+1 = 6.
    If (Not uLabelSettings.UseCopies) Then
      iCopyCount = uLabelDef.NumAcross * uLabelDef.NumDown
      iPrintSpot = 1
    Else
      'If we are recalling settings, then user should see these numbers
      iCopyCount = uLabelSettings.Copies
      If (uLabelSettings.Copies <= 0) Then
        iCopyCount = 1
      End If

      ' * determine the field number of the starting column
      iPrintSpot = uLabelDef.NumAcross * uLabelSettings.LabelRow + uLabelSettings.LabelCol + 1
    End If

    ' * Count the number of active frames 
    Dim iTotalFrames As Integer = 0
    Dim iFrameIdx As Integer
    For iFrameIdx = 0 To uLabelDef.FrameCount - 1
      If uLabelDef(iFrameIdx).IsActive Then
        iTotalFrames += 1
      End If
    Next

    ' * Adjust the PrintSpot and the label per sheet to account for the
    ' frames.  

    iPrintSpot = ((iPrintSpot - 1) * iTotalFrames) + 1
    ' Each label position takes one slot per active frame. With 2 active frames, label 6 starts at
    ' slot (5*2)+1 = 11, and a 3 by 10 sheet has 60 slots.
    iFormatLimit = uLabelDef.NumAcross * uLabelDef.NumDown * iTotalFrames

    ' * Set the return address text to the personal address lines
    If (uLabelSettings.IsModeReturnAddress) Then
      ' In these modes the contact frame carries the return-address or text lines, replacing what
      ' MySetPrintLines set.
      uLabelDef.Frame_Contact.PrintLines = uLabelSettings.ReturnAddressLines
    ElseIf (uLabelSettings.IsModeText) Then
      uLabelDef.Frame_Contact.PrintLines = uLabelSettings.TextLines
    End If

    'Percentage on
    If (bIsFrm) Then
      frm.PercentOn()
    End If

    ' * Get other information needed for printing labels.

    Dim bUseTitle As Boolean = mUserSettings.UseTitle
    ' Read once here and passed to field replacement for every record.
    Dim sCSZFormat As String = mUserSettings.CSZFormat
    Dim oEntry As DorvaZa.Contact.EditGetResult = Nothing
    ' Reused across records; entries for inactive frames are never written or printed.
    Dim sFrameLabels(uLabelDef.FrameCount - 1) As String

    For iRecIdx As Integer = iRecFirst To iRecLast

      ' * Stop form 
      If (bIsFrm) Then
        If (frm.Stopped()) Then
          Exit For
        End If
      End If

      Dim bCannotPrintRecord As Boolean = False

      Dim sEntryID As String = ""
      ' Search mode fetches each record and contact mode fetches msEntryID again. A failed fetch
      ' shows a message and skips that record, but it still counts toward progress.
      If (uLabelSettings.IsModeSearchResult) Then
        sEntryID = sLabelNames(iRecIdx)

        If myPrintLabelsGetEntryWiz(sEntryID, oEntry, True) <> 0 Then
          bCannotPrintRecord = True
        End If
      ElseIf (uLabelSettings.IsModeText() OrElse uLabelSettings.IsModeReturnAddress()) Then
        sEntryID = ""
      Else
        sEntryID = msEntryID
        If myPrintLabelsGetEntryWiz(sEntryID, oEntry, True) <> 0 Then
          bCannotPrintRecord = True
        End If
      End If

      If (bCannotPrintRecord = False) Then

        ' * Copy the defined labels for each frame into the array sFrameLabels 
        ' * Replace personal data into the frame 

        For iFrameIdx = 0 To uLabelDef.FrameCount - 1

          If uLabelDef(iFrameIdx).IsActive Then

            ' TP selects text definition frame+2, matching the numbering written by the header,
            ' where definition 1 is the barcode font.
            sFrameLabels(iFrameIdx) = sFieldMark + "TP" + (iFrameIdx + 2).ToString + " " + sFieldMark + "ZS "

            ' Only search mode builds the first frame from record data: strip unused fields,
            ' substitute the record's values, then optionally apply postal rules. Other modes,
            ' contact included, print the frame's PrintLines as set.
            If iFrameIdx = 0 Then

              Dim sLinesWithData = ""
              ' *  make a copy so we can change it 
              If (uLabelSettings.IsModeSearchResult) Then
                sLinesWithData = modLabel.LabelStripFields(uLabelDef(iFrameIdx).Lines, uLabelSettings.UseName,
                                                  uLabelSettings.UsePosition, uLabelSettings.UseCompany,
                                                  uLabelSettings.UseDept,
                                                  uLabelSettings.UseCountry, uLabelSettings.UseCounty)
                sLinesWithData = modLabel.ReplaceFieldsWithDataApi(sLinesWithData, oEntry, uLabelSettings.UseAddressOpt,
                                                      uLabelSettings.UseAddrNum, uLabelSettings.UseAddrType,
                                                      sCSZFormat, bUseTitle)

                If (uLabelSettings.UsePostalReg) Then
                  sLinesWithData = AccPostalRegs.DoPostalRegs(sLinesWithData)
                End If
              Else
                sLinesWithData = uLabelDef(iFrameIdx).PrintLines
              End If

              sFrameLabels(iFrameIdx) = sFrameLabels(iFrameIdx) + sLinesWithData

              ' The barcode block uses definition 1 and is prepended to the frame. UseAddrNum is
              ' 1-based, so 2 selects Addresses(1); with no addresses or an out-of-range number,
              ' the block carries no barcode text.
              If (uLabelSettings.UseBarcode) Then
                If (uLabelSettings.IsModeSearchResult OrElse uLabelSettings.IsModeContact) Then
                  ' * if search mode or contact mode
                  ' we are printing from the entry form.
                  Dim sBarCode As String = sFieldMark + "TE " + sFieldMark + "TP1 " + sFieldMark + "ZS "


                  If (oEntry.Addresses?.Count > 0) Then
                    If (uLabelSettings.UseAddrNum >= 1 And uLabelSettings.UseAddrNum <= oEntry.Addresses.Count) Then

                      sBarCode = sBarCode + ApiContactAddressItem.FormatBarCode(oEntry.Addresses(uLabelSettings.UseAddrNum - 1))
                    End If
                  End If
                  sBarCode = sBarCode + sFieldMark + "XY144 "
                  sFrameLabels(iFrameIdx) = sBarCode + sFrameLabels(iFrameIdx)
                End If
              End If
            Else
              sFrameLabels(iFrameIdx) += uLabelDef(iFrameIdx).PrintLines
            End If

            ' Every active frame's text is closed with TE and VE before it is written.
            sFrameLabels(iFrameIdx) += sFieldMark + "TE " + sFieldMark + "VE "
          End If
        Next

        ' * Page Printing 
        For iCopyIdx As Integer = 1 To iCopyCount

          ' Each copy writes the active frames into consecutive slots. When the slot number passes
          ' the limit, ZB0 is written and numbering restarts at 1; with a limit of 30, writing
          ' slot 30 gives 31, so ZB0 follows and the next slot is 1.
          For iFrameIdx = 0 To uLabelDef.FrameCount - 1

            If uLabelDef(iFrameIdx).IsActive Then
              FilePut(iFile, sFieldMark + "VP" + iPrintSpot.ToString + " " + sFrameLabels(iFrameIdx))

              iPrintSpot += 1

              If (iPrintSpot > iFormatLimit) Then
                FilePut(iFile, sFieldMark + "ZB0 ")
                iPrintSpot = 1
              End If
            End If

          Next

          ' * Stop Form
          If (bIsFrm) Then
            If (frm.Stopped()) Then
              Exit For
            End If
          End If
        Next
      End If

      ' * Print second progress level
      If bIsFrm Then
        ' A stop here ends the record loop. Progress counts records within the range, so range 2
        ' to 4 reports 1 of 3 after the first record.
        If frm.Stopped() Then
          Exit For
        End If

        frm.SetPercent(iRecIdx - iRecFirst + 1, iRecLast - iRecFirst + 1, False)
      End If
    Next

    ' When the last sheet stops early, empty entries are written for the final two slots; with a
    ' limit of 30 and slot 12 reached, VP29 and VP30 are written.
    If (iPrintSpot < iFormatLimit - 1 And iFormatLimit > 2) Then
      For iFrameIdx = iFormatLimit - 1 To iFormatLimit
        FilePut(iFile,
                sFieldMark + "VP" + iFrameIdx.ToString + " " + sFieldMark + "ZS  " + sFieldMark + "TE " + sFieldMark +
                "VE ")
      Next
    End If

    ' ZE closes the label file; an error before it skips the marker but PROC_EXIT still closes the
    ' file.
    FilePut(iFile, sFieldMark + "ZE ")

PROC_EXIT:
    On Error Resume Next
    FileClose(iFile)
    MyPrintLabels = iRetValue
    Exit Function

PROC_ERR_HANDLER:
    _ErrorDescription = "Error while printing labels: " & Err.Description
    iRetValue = -1001
    Resume PROC_EXIT

  End Function

  ' *
  ' * Build the label file header, based off of the definitions
  ' *
  Private Function myPrintLabelsFileInit(ByVal uLabelDef As PrintDefLabelFormat) As String
    ' The header sets VN to active frames times labels per sheet and TN to frame count plus 1.
    ' With 3 by 10 labels and 2 of 3 frames active, that gives VN60 and TN4.
    On Error GoTo PROC_ERR_HANDLER

    Dim sFileInit As String = ""
    Dim sFieldMark As String = Convert.ToChar(27)

    ' * make the sheet definition and count all of the labels on the sheet
    Dim iTotalFrames As Integer = 0
    Dim iTotalFramesActive As Integer = 0
    Dim iPerSheet As Integer = uLabelDef.NumAcross * uLabelDef.NumDown

    ' * count the total label format
    For iFrameIdx = 0 To uLabelDef.FrameCount() - 1
      With uLabelDef(iFrameIdx)

        If (.IsActive) Then
          iTotalFrames += iPerSheet
          iTotalFramesActive += 1
        End If
      End With
    Next

    ' * Laser Print formatting
    sFileInit = sFieldMark + "VN" + (iTotalFrames).ToString + " "
    sFileInit = sFileInit + sFieldMark + "TN" + (uLabelDef.FrameCount + 1).ToString + " "

    ' * Start Binary file - lbl
    sFileInit = sFileInit + sFieldMark + "BS "

    ' Positions are scaled by 1440 (twips per inch) and converted to integers; the top offset
    ' advances by the vertical pitch per row and the left offset restarts per row.
    Dim iTop As Integer = uLabelDef.TopMargin * 1440
    Dim iLeft As Integer
    Dim iSpot As Integer

    ' Slots are numbered row by row, left to right, then by active frame within a label, the same
    ' order MyPrintLabels uses for VP numbers.
    For iRow As Integer = 1 To uLabelDef.NumDown
      iLeft = uLabelDef.SideMargin * 1440
      For iCol As Integer = 1 To uLabelDef.NumAcross
        For iFrameCount As Integer = 0 To uLabelDef.FrameCount - 1
          With uLabelDef(iFrameCount)
            If (.IsActive) Then
              iSpot += 1
              sFileInit = sFileInit + sFieldMark + "VI" + iSpot.ToString + " " + sFieldMark + "ML" +
                          (iLeft + CInt(.LeftMargin * 1440)).ToString + " " +
                          sFieldMark + "MW" + CInt(.FrameWidth * 1440).ToString + " " +
                          sFieldMark + "MT" + (iTop + CInt(.TopMargin * 1440)).ToString + " " +
                          sFieldMark + "MH" + CInt(.FrameHeight * 1440).ToString + " " +
                          sFieldMark + "VE "
            End If
          End With
        Next
        iLeft += CInt(uLabelDef.HorizPitch * 1440)
      Next
      iTop += CInt(uLabelDef.VertPitch * 1440)
    Next

    ' * Define ZipCode Barcode font
    Dim oFont As New oaPrintFont
    With oFont
      .FaceName = "ZipCodeBarCodeTT"
      .FontSize = 320
      .IsBold = False
      .IsItalic = False
      .IsUnderline = False
      .IsStrikeOut = False
    End With
    sFileInit = sFileInit + MyPrintTextDef(oFont, 1) + sFieldMark + "TE "

    ' A definition is written for every frame, active or not; an inactive frame reuses the font
    ' last loaded into oFont, so numbers stay aligned with frame index + 2.
    For iFrameIdx = 0 To uLabelDef.FrameCount() - 1
      If (uLabelDef(iFrameIdx).IsActive) Then
        MyGetTextDefLabel(oFont, uLabelDef(iFrameIdx).Font)
      End If
      sFileInit = sFileInit + MyPrintTextDef(oFont, iFrameIdx + 2) + sFieldMark + "TE "
    Next

    ' BT and BP close the header block that BS opened.
    sFileInit = sFileInit + sFieldMark + "BT "
    sFileInit = sFileInit + sFieldMark + "BP "

PROC_EXIT:
    On Error Resume Next
    myPrintLabelsFileInit = sFileInit
    Exit Function

' An error here yields an empty header rather than raising to the caller.
PROC_ERR_HANDLER:
    sFileInit = ""
    Resume PROC_EXIT

  End Function

  ''' <summary>
  ''' Emits TI with the number, TF with the trimmed face name's length and the name, and TS with the
  ''' size, plus TB for bold and TC for italic. The barcode font gives TF16 ZipCodeBarCodeTT and
  ''' TS320; underline and strikeout are never emitted, and the caller appends TE.
  ''' </summary>
  Private Function MyPrintTextDef(ByVal oaFont As oaPrintFont, iTextDefNum As Integer) As String
    Dim sFieldMark As String = Convert.ToChar(27)

    Dim sString = oaFont.FaceName.Trim
    sString = sFieldMark + "TI" + iTextDefNum.ToString + " " + sFieldMark + "TF" + sString.Length.ToString + " " +
              sString
    sString = sString + sFieldMark + "TS" + oaFont.FontSize.ToString + " "

    If oaFont.IsBold = True Then
      sString = sString + sFieldMark + "TB "
    End If

    If oaFont.IsItalic = True Then
      sString = sString + sFieldMark + "TC "
    End If

    Return sString
  End Function

  ''' <summary>
  ''' Copies one frame's font into the shared oaPrintFont; with Resume Next, a failure leaves
  ''' earlier values in place.
  ''' </summary>
  Private Sub MyGetTextDefLabel(ByVal oaFont As oaPrintFont, ByVal font As PrintDefFormatFont)
    On Error Resume Next
    With oaFont
      .FaceName = font.FontName
      .FontSize = font.FontSize
      .IsBold = font.FontBold
      .IsItalic = font.FontItalic
      .IsUnderline = False
      .IsStrikeOut = False
    End With
  End Sub

  ' * Helper function for PrintLabels  
  ' *
#Disable Warning IDE1006 ' Naming Styles
  ''' <summary>
  ''' Returns 0 and sets uContact on success, or -101 or -102 with an optional message box, leaving
  ''' uContact unchanged. An ID that is not a valid non-null GUID returns 1 with uContact cleared
  ''' and no message.
  ''' </summary>
  Private Function myPrintLabelsGetEntryWiz(ByVal sEntryID As String, ByRef uContact As DorvaZa.Contact.EditGetResult, bDoMsg As Boolean) As Integer
#Enable Warning IDE1006 ' Naming Styles
    On Error Resume Next
    Dim iRetValue As Integer

    If (AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B")) Then

      Dim sOaRestError As String = ""
      Dim oContact = ApiContactItem.GetContact(sEntryID, True, True, True, True, True, sOaRestError)

      If oContact Is Nothing Then
        iRetValue = -101
      ElseIf oContact.PermissionDenied Then
        iRetValue = -102
        sOaRestError = "Unable to load contact: Permission denied"
      Else
        uContact = oContact
      End If

      If (bDoMsg AndAlso iRetValue <> 0) Then
        MAIN1.oaMsgBox(Nothing, "Unable to get contact." & Environment.NewLine & Environment.NewLine & sOaRestError, "")
      End If
    Else
      uContact = Nothing
      iRetValue = 1
    End If

    myPrintLabelsGetEntryWiz = iRetValue
  End Function

#End Region

#Region "Log Activity"
  ''' <summary>
  ''' Writes only after a successful print in this run, tagging the entry with the type and a
  ''' 14-digit UTC stamp from year to seconds; any failure is swallowed so logging never changes the
  ''' result.
  ''' </summary>
  Private Sub LogPrintLabelActivity(ByVal sPrintType As String, sValue As String)
    Try
      If mbPrintSuccess Then
        Dim sDateTime As String = DateTime.UtcNow.ToString("yyyyMMddHHmmss")
        ApiLog.Add("PrintLabel",
                   $"{sPrintType} {sDateTime}",
                   $"{msPrintSuccessInfo}, {sValue}", Nothing, Nothing)
      End If
    Catch

    End Try
  End Sub
#End Region
#End Region

End Class
End Namespace
