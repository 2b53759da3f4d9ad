Option Explicit On

Imports System
Imports System.Drawing
Imports System.Drawing.Printing

Namespace QUAVABEX
''' <summary>
''' Prints one print file per call to PrintDocument. All parsing and layout state lives in instance
''' fields, so one instance must not run two jobs at the same time.
''' </summary>
Public Class QUAVABEXPrintDocument

   'Variables passed in:
   Private msErrorDescription As String = ""

#Region "Print Methods"

   Private msFileToPrint As String = ""
   Private msDocumentName As String = ""

   Private mbCancelPrint As Boolean = False

   Private mlPrintedPageCount As Integer = 0

   Private mDocPrinterSettings As PrinterSettings = Nothing
   Private WithEvents mPrintDoc As PrintDocument

   Private mbIsPrintPreview As Boolean = False
   Private mbIsPrintToPrinter As Boolean = False   'False means Print Preview.

   Public Property ErrorDescription() As String
      Get
         Return msErrorDescription
      End Get
      Set(ByVal value As String)
         msErrorDescription = value
      End Set
   End Property

   Public Property IsPrintToPrinter() As Boolean
      Get
         Return mbIsPrintToPrinter
      End Get
      Set(ByVal value As Boolean)
         mbIsPrintToPrinter = value
      End Set
   End Property

   Public Property IsPrintPreview() As Boolean
      Get
         Return mbIsPrintPreview
      End Get
      Set(ByVal value As Boolean)
         mbIsPrintPreview = value
      End Set
   End Property

   Public Property FileToPrint() As String
      Get
         Return msFileToPrint
      End Get
      Set(ByVal value As String)
         msFileToPrint = value
      End Set
   End Property

   Public Property DocumentName() As String
      Get
         Return msDocumentName
      End Get
      Set(ByVal value As String)
         msDocumentName = value
      End Set
   End Property

   Public Property DocPrinterSettings() As PrinterSettings
      Get
         Return mDocPrinterSettings
      End Get
      Set(ByVal value As PrinterSettings)
         mDocPrinterSettings = value
      End Set
   End Property


   Public ReadOnly Property PrintedPageCount() As Integer
      Get
         Return mlPrintedPageCount
      End Get
   End Property

   Public ReadOnly Property PrintCanceled() As Boolean
      Get
         Return mbCancelPrint
      End Get
   End Property

   ''' <summary>
   ''' The flag is checked between directives and after each laid-out line, and DoEvents lets it be
   ''' set while printing runs. The current page ends, and the document stops.
   ''' </summary>
   Public Sub CancelPrint()
      mbCancelPrint = True
   End Sub

   Public Function PrintDocument(Optional ByVal uOwnerForm As System.Windows.Forms.Form = Nothing) As Integer
      'Prints a file, in OA print language, to the given printer, or to Print Preview.
      Return Me.myPrintFile(msFileToPrint, mbIsPrintToPrinter, mbIsPrintPreview, uOwnerForm)
   End Function

   '*** Page Settings for a Print Item ***
   Private Const OAINDEX_MAX As Integer = 4

   Private mCurrIndex(OAINDEX_MAX) As Integer
   Private mCurrIndexSave(OAINDEX_MAX) As Integer
   Private mMaxIndex(OAINDEX_MAX) As Integer
   Private Const INJECT_MAX As Integer = 4

   ''' <summary>
   ''' Returns 0 on success, 99 when no file is named, -100 when the file cannot be opened, -101
   ''' when it is empty, -102 when an exception is raised, or the code from page counting. Print
   ''' and ShowDialog raise the BeginPrint
   ''' and PrintPage handlers before they return, so the file opened here is still open for them.
   ''' The Finally closes it whatever happened.
   ''' </summary>
   Private Function myPrintFile(ByVal sFileName As String, ByVal bDoPrint As Boolean, ByVal bDoPrintPreview As Boolean, ByVal uOwnerForm As System.Windows.Forms.Form) As Integer
      'Prints a file, in OA print language, to the given printer, or to Print Preview.
      ' If bDoPrint = TRUE then Print; else if bDoPrintPreview = TRUE then Print Preview;
      ' otherwise calculate the number of pages.
      Dim lngRet As Integer

      msErrorDescription = ""
      mlPrintedPageCount = 0
      mbCancelPrint = False
      mbFileIsOpen = False
      mbDoPrint = False  'No printing is occurring yet; we're just calculating the number of pages.

      Try
         ' Each step runs only if every earlier one succeeded, so the first error code and message
         ' are the ones returned.
         If lngRet = 0 Then
            If String.IsNullOrWhiteSpace(sFileName) Then
               lngRet = 99
               msErrorDescription = "No print file was specified."
            Else
               msFileName = sFileName
            End If
         End If

         If lngRet = 0 Then
            If bFileOpenForBinary(msFileName, mhFile) Then
               mbFileIsOpen = True
            Else
               lngRet = -100
               msErrorDescription = "Unable to open the print file: " & msFileName
            End If
         End If

         If lngRet = 0 Then
            If LOF(mhFile) = 0 Then
               'A zero-length file is not a bug, but would cause the event routines below to fail if we tried to print it.
               msErrorDescription = "The given print file is empty: " & msFileName
               lngRet = -101
            End If
         End If

         If lngRet = 0 Then
            'Open a new print document.
            mPrintDoc = New PrintDocument
            If msDocumentName.Length = 0 Then
               mPrintDoc.DocumentName = "Accelerator Print"
            Else
               mPrintDoc.DocumentName = msDocumentName
            End If
            ' Without explicit settings, PrintDocument uses the default printer.
            If Not mDocPrinterSettings Is Nothing Then
               mPrintDoc.PrinterSettings = mDocPrinterSettings
            End If

            'Set mbDoPrint = FALSE to calculate the number of pages,
            ' and set mbDoPrint = TRUE to print
            If bDoPrint Then
               ' Layout always runs, but drawing happens only while mbDoPrint is True. Page
               ' counting keeps it False and goes through the same code.
               mbDoPrint = True
               mPrintDoc.Print()
            Else
               If bDoPrintPreview Then
                  mbDoPrint = True
                  ' The dialog drives mPrintDoc itself and raises BeginPrint and PrintPage for
                  ' each rendering. The dialog is disposed on return, but mPrintDoc is kept.
                  Using PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog
                     With PrintPreviewDialog1
                        .Text = "Print Preview - " & mPrintDoc.DocumentName
                        .Document = mPrintDoc
                        .WindowState = System.Windows.Forms.FormWindowState.Maximized
                        If Not uOwnerForm Is Nothing Then
                           .Owner = uOwnerForm
                           If Not uOwnerForm.Icon Is Nothing Then
                              .Icon = uOwnerForm.Icon
                              .ShowIcon = True
                           End If
                        End If
                        .ShowDialog(uOwnerForm)
                     End With
                  End Using

               Else
                  mbDoPrint = False
                  ' On success this returns 0; the number of pages is read from PrintedPageCount.
                  lngRet = CalculatePages()
               End If
            End If
         End If

      Catch ex As Exception
         ' ex.ToString includes the stack trace.
         msErrorDescription = "Unable to print the document: " & ex.ToString
         lngRet = -102

      Finally
         Try
            If mbFileIsOpen Then
               FileClose(mhFile)
               mbFileIsOpen = False
            End If
         Catch
            'do not report any exceptions that occur while cleaning up.
         End Try
      End Try

      Return lngRet
   End Function

   ''' <summary>
   ''' Runs at the start of every print run, including repeated renderings from the preview dialog.
   ''' All state is therefore reset, and the file is reopened if an earlier run closed it.
   ''' </summary>
   Private Sub mPrintDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles mPrintDoc.BeginPrint
      Dim bCancel As Boolean = False
      If BeginPrinting() <> 0 Then bCancel = True
      If mbCancelPrint Then bCancel = True
      e.Cancel = bCancel
      Try
         If bCancel AndAlso mbFileIsOpen Then
            'We canceled the print operation, so close the file handle here before the print event is canceled and the Finally block is skipped.
            mbFileIsOpen = False
            FileClose(mhFile)
         End If
      Catch
         'do not report any exceptions that occur while cleaning up.
      End Try

   End Sub

   Private Sub mPrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles mPrintDoc.PrintPage
      'Use .Cancel when quitting early, because out-of-memory thrown errors may not be able to reach our error handlers.
      'oacal9319 If a multi-page region runs out of data to print, need to signal that only one page
      ' is normally printed, then the process is ended w/ .Cancel = True.
      Dim iRet As Integer
      ' HasMorePages is set only after a page that completed normally with more data left.
      Dim bHasMorePages As Boolean = False
      Dim bCancel As Boolean = False
      iRet = PrintNextPage(e.PageSettings, e.Graphics)
      If iRet = 0 Then
         If Not mbCancelPrint Then
            If Not mbPrintIsDone Then bHasMorePages = True
         End If
      End If
      If iRet <> 0 Then bCancel = True
      If mbCancelPrint Then bCancel = True
      e.HasMorePages = bHasMorePages
      e.Cancel = bCancel
      Try
         If bCancel OrElse Not bHasMorePages Then
            'We canceled the print operation or finished the file.
            'Close the file handle, since the print event may not be canceled and the Finally block later skipped.
            If mbFileIsOpen Then
               mbFileIsOpen = False
               FileClose(mhFile)
            End If
         End If
      Catch
         'do not report any exceptions that occur while cleaning up.
      End Try
   End Sub

   ''' <summary>
   ''' Runs the same layout as printing with nothing drawn, so the count matches the printed output.
   ''' Returns 0, or a negative code with ErrorDescription set.
   ''' </summary>
   Private Function CalculatePages() As Integer
      'To calculate the number of pages, the result from this routine is returned immediately, and not returned by the Event Handler.
      On Error GoTo CalculatePages_ERROR
      Dim iRet As Integer

      mbDoPrint = False  'Attempt to reset flag in case of multiple previews.
      iRet = BeginPrinting()
      If iRet = 0 Then
         ' A measurement Graphics for the printer gives the same text widths and line breaks as
         ' real printing.
         Using uGraphics As Graphics = mPrintDoc.PrinterSettings.CreateMeasurementGraphics()
            Do While iRet = 0
               If mbCancelPrint Then Exit Do
               If mbPrintIsDone Then Exit Do
               iRet = PrintNextPage(mPrintDoc.DefaultPageSettings, uGraphics)
            Loop
         End Using
      End If
CalculatePages_EXIT:
      On Error Resume Next
      If mbFileIsOpen Then
         mbFileIsOpen = False
         FileClose(mhFile)
      End If
      Return iRet
CalculatePages_ERROR:
      msErrorDescription = "Unable to calculate the page count: " & Err.Description
      iRet = -991
      Resume CalculatePages_EXIT
   End Function

   ''' <summary>
   ''' Resets all parsing and layout state to the start of the file. Each array gets a single
   ''' default element, so index 0 is valid before any declaration.
   ''' </summary>
   Private Function BeginPrinting() As Integer
      'Initializes the print variables. Opens the given file, which must already exist.
      On Error GoTo BeginPrinting_ERROR
      Dim iRet As Integer
      Dim i As Integer

      mbPrintIsDone = False
      mbNewPage = False
      miSection = 0
      miInitType = OAPRNT_VPAGE
      ReDim mHeaders(0)
      mHeaders(0) = New oaPrintHeader
      ReDim mFooters(0)
      mFooters(0) = New oaPrintFooter
      ReDim mTexts(0)
      mTexts(0) = New oaPrintText2
      ReDim mVPages(0)
      mVPages(0) = New oaPrintVPage
      msTemplateCommands = ""
      miTemplateStart = 0
      miTemplateEnd = 0
      msHeaderBuf = ""
      msFooterBuf = ""
      miPrintCommand = 0
      miNumericParam = 0
      ReDim miInjectCommand(INJECT_MAX)
      ReDim miInjectCommandSave(INJECT_MAX)
      mbVPageBreaking = False
      mPrintRegion = New oaPrintRegion
      mPrintRegionStatus = New oaPrintRegionStatus
      mPrintLine = New oaPrintLine
      mPrintRegionSave = New oaPrintRegion
      mPrintRegionStatusSave = New oaPrintRegionStatus
      mPrintLineSave = New oaPrintLine
      msFileBuffer = ""
      msFileBufferSave = ""
      ' -1 means no keep-together is pending.
      miKeepLocation = -1
      miNewPageSetup = 0
      miNewPageStatus = 0
      miCurrentPageNumber = 0
      miReprintCommandCount = 0
      ' Starts at 1 for the ZR repeat logic.
      miPrintCopyCount = 1
      miPrintSectionStart = 0

      If Not mbFileIsOpen Then
         If bFileOpenForBinary(msFileName, mhFile) Then
            mbFileIsOpen = True
         Else
            iRet = -100
            msErrorDescription = "Unable to open the print file: " & msFileName
         End If
      End If

      If iRet = 0 Then
         ' File positions are 1-based; 1 is the first byte.
         Seek(mhFile, 1) 'move to start of file

         ResetInject(miInjectCommand)
         For i = 0 To OAINDEX_MAX - 1
            mCurrIndex(i) = 0
            mCurrIndexSave(i) = 0
            mMaxIndex(i) = 0
         Next
      End If

BeginPrinting_EXIT:
      On Error Resume Next
      Return iRet
BeginPrinting_ERROR:
      msErrorDescription = "Unable to begin printing: " & Err.Description
      iRet = -990
      Resume BeginPrinting_EXIT
   End Function

   ''' <summary>
   ''' ReadWrite access is requested, so a file that can only be read fails to open. Any failure
   ''' returns False.
   ''' </summary>
   Private Function bFileOpenForBinary(ByVal sFileName As String, ByRef hFile As Integer) As Boolean
      On Error GoTo bFileOpenForBinary_ERROR
      Dim bRet As Boolean = False

      hFile = FreeFile()
      FileOpen(hFile, sFileName, OpenMode.Binary, OpenAccess.ReadWrite)
      bRet = True

bFileOpenForBinary_EXIT:
      On Error Resume Next
      bFileOpenForBinary = bRet
      Exit Function
bFileOpenForBinary_ERROR:
      bRet = False
      Resume bFileOpenForBinary_EXIT
   End Function

   '*** Print Routines ***

   '*** Printing and Print Preview ***
   Dim mbVPageBreaking As Boolean
   Dim mPrintRegion As oaPrintRegion
   Dim mPrintRegionStatus As oaPrintRegionStatus  'The status of the current PrintRegion 
   Dim mPrintLine As oaPrintLine
   Dim mPrintRegionSave As oaPrintRegion
   Dim mPrintRegionStatusSave As oaPrintRegionStatus  'The status of the current PrintRegion 
   Dim mPrintLineSave As oaPrintLine
   Dim msFileBuffer As String 'buffer for reading file
   Dim msFileBufferSave As String 'buffer for saving file when printing page numbers
   Dim miKeepLocation As Integer 'to save file location when keeping together
   Dim miNewPageSetup As Integer  'current part to set up while printing new page
   Dim miNewPageStatus As Integer 'current status
   Dim miCurrentPageNumber As Integer
   Dim miReprintCommandCount As Integer  'For repeat commands, count of times command executed
   Dim miPrintCopyCount As Integer   'For repeat commands, total prints including original
   Dim miPrintSectionStart As Integer  'For repeat commands, beginning location of print section

   ''' <summary>
   ''' Returns 0, or -999 with ErrorDescription set when an error interrupts the page.
   ''' </summary>
   Private Function PrintNextPage(ByVal uPageSettings As PageSettings, ByVal uGraphics As Graphics) As Integer
      'Print next page of a print file.
      ' NOTE: maintain file position, since BeginPrinting seeks to first write position; store current printing point in global var
      ' if a page is saved or keep together is set, seek to appropriate location, set flag to re-read current location if save/keep can't be continued
      On Error GoTo PrintNextPage_ERROR
      Dim iRet As Integer
      Dim bDone As Boolean
      Dim lItem As Integer, lIMax As Integer, lIItem As Integer
      Dim lNext As Integer, l As Integer, i As Integer
      Dim iRegionRet As Integer
      Dim sTempBuf As String
      Dim lngLeft As Integer, lngTop As Integer
      Dim lngIndent As Integer
      Dim lngNewX As Integer, lngNewY As Integer
      Dim dInchesPerCharacter As Single
      ' Numeric parameters are scaled by 1/14.4 into page units. Example: 1440 becomes 100, one
      ' inch in the hundredths of an inch PaperSize uses, and 72 becomes 5. The later Integer
      ' conversions round the result.
      dInchesPerCharacter = 1.0F / 14.4F 'Scale factor for the numeric parameters

      bDone = False
      ' One call lays out one physical page. Directives run until ZN ends the page (bDone), ZE
      ' ends the document, or printing is canceled. A page break sets mbNewPage, so the next call
      ' first runs the headers, footers and template.
      Do Until mbPrintIsDone OrElse bDone
         If mbNewPage Then
            mbNewPage = False
            miCurrentPageNumber += 1
            miNewPageSetup = OAPRN_NPSETUP_HL
            miNewPageStatus = OAPRN_NPSTATUS_START
         End If

         ' In the body, the buffer is topped up from the file. During new-page setup it holds
         ' header, footer or template text instead, and the file is not read.
         If miNewPageSetup = 0 Then
            'Public buffer is read first if we are printing the new page create for a page break.
            If Not EOF(mhFile) Then
               If msFileBuffer.Length < OAPRNC_INVALID Then
                  ' Seek is the 1-based next position, so LOF - Seek + 1 is the count still
                  ' unread. Example: LOF 12000 with Seek 10001 leaves 2000. The buffer is topped
                  ' up only while shorter than OAPRNC_INVALID characters, and by at most that
                  ' many.
                  lNext = CInt(LOF(mhFile) - Seek(mhFile) + 1)
                  If lNext > OAPRNC_INVALID Then lNext = OAPRNC_INVALID
                  If lNext > 0 Then
                     sTempBuf = Space(lNext)
                     FileGet(mhFile, sTempBuf)
                     msFileBuffer &= sTempBuf
                     sTempBuf = ""
                  End If
               End If
            End If
         Else
            ' Before header, footer or template text replaces the buffer, the body's unread text,
            ' print region, line settings, pending injections and current indexes are saved. The
            ' TEMPLATE step puts them back, so page furniture leaves the body state as it was.
            ' Clearing the queue keeps queued body commands from running inside a header.
            If msFileBufferSave.Length = 0 Then
               msFileBufferSave = msFileBuffer
               msFileBuffer = ""

               mPrintRegion.Copy(mPrintRegionSave)
               mPrintRegionStatus.Copy(mPrintRegionStatusSave)
               mPrintLine.Copy(mPrintLineSave)
               For lIndex As Integer = 0 To INJECT_MAX - 1
                  miInjectCommandSave(lIndex) = miInjectCommand(lIndex)
                  miInjectCommand(lIndex) = OAPRNC_INVALID
               Next lIndex
               For lIndex As Integer = 0 To OAINDEX_MAX - 1
                  mCurrIndexSave(lIndex) = mCurrIndex(lIndex)
               Next lIndex
            End If

            ' Steps run in the order HL, HC, HR, FL, FC, FR, TEMPLATE, and each header or footer
            ' step walks every declared header or footer. An item's text is loaded with its page
            ' numbers filled in and then run through the same command loop; the next item loads
            ' once the buffer is empty. Steps with nothing declared are skipped.
            Select Case miNewPageSetup
               Case OAPRN_NPSETUP_HL, OAPRN_NPSETUP_HC, OAPRN_NPSETUP_HR
                  If miNewPageStatus = OAPRN_NPSTATUS_START Then
                     If mMaxIndex(OAPRNT_HEADER) > 0 Then
                        mCurrIndex(OAPRNT_HEADER) = -1  'So that we can use incremental code below.
                        msFileBuffer = ""
                        miNewPageStatus = OAPRN_NPSTATUS_PRINT
                     Else
                        miNewPageSetup = OAPRN_NPSETUP_FL
                     End If
                  End If
                  If miNewPageStatus = OAPRN_NPSTATUS_PRINT And msFileBuffer.Length = 0 Then
                     mCurrIndex(OAPRNT_HEADER) += 1
                     If mCurrIndex(OAPRNT_HEADER) < mMaxIndex(OAPRNT_HEADER) Then
                        ' HeaderToPrnReg resets Align to left, so the center and right alignment
                        ' must be set after it.
                        HeaderToPrnReg(mHeaders(mCurrIndex(OAPRNT_HEADER)), mPrintRegion)
                        If miNewPageSetup = OAPRN_NPSETUP_HL Then
                           msHeaderBuf = mHeaders(mCurrIndex(OAPRNT_HEADER)).strLText
                        ElseIf miNewPageSetup = OAPRN_NPSETUP_HC Then
                           msHeaderBuf = mHeaders(mCurrIndex(OAPRNT_HEADER)).strCText
                           mPrintRegion.Align = TA_CENTER
                        ElseIf miNewPageSetup = OAPRN_NPSETUP_HR Then
                           msHeaderBuf = mHeaders(mCurrIndex(OAPRNT_HEADER)).strRText
                           mPrintRegion.Align = TA_RIGHT
                        End If
                        msFileBuffer = msHeaderBuf
                        DoPageNumbers(miCurrentPageNumber, msFileBuffer)
                        Exit Select
                     End If
                     'Finished with this item, early or naturally.
                     'oacal9319 Page numbers missing; set start before end; otherwise when finished don't set up again.
                     miNewPageStatus = OAPRN_NPSTATUS_START  'Set up for the next header.
                     If miNewPageSetup = OAPRN_NPSETUP_HL Then
                        miNewPageSetup = OAPRN_NPSETUP_HC
                        Exit Select
                     ElseIf miNewPageSetup = OAPRN_NPSETUP_HC Then
                        miNewPageSetup = OAPRN_NPSETUP_HR
                        Exit Select
                     ElseIf miNewPageSetup = OAPRN_NPSETUP_HR Then
                        'Finished with header setup, set up footers next.
                        miNewPageSetup = OAPRN_NPSETUP_FL
                        Exit Select
                     End If
                  End If
               Case OAPRN_NPSETUP_FL, OAPRN_NPSETUP_FC, OAPRN_NPSETUP_FR
                  If miNewPageStatus = OAPRN_NPSTATUS_START Then
                     If mMaxIndex(OAPRNT_FOOTER) > 0 Then
                        mCurrIndex(OAPRNT_FOOTER) = -1  'So that we can use incremental code below.
                        msFileBuffer = ""
                        miNewPageStatus = OAPRN_NPSTATUS_PRINT
                     Else
                        miNewPageSetup = OAPRN_NPSETUP_TEMPLATE
                     End If
                  End If
                  If miNewPageStatus = OAPRN_NPSTATUS_PRINT And msFileBuffer.Length = 0 Then
                     mCurrIndex(OAPRNT_FOOTER) += 1
                     If mCurrIndex(OAPRNT_FOOTER) < mMaxIndex(OAPRNT_FOOTER) Then
                        ' FooterToPrnReg resets Align to left, so the center and right alignment
                        ' must be set after it.
                        FooterToPrnReg(mFooters(mCurrIndex(OAPRNT_FOOTER)), mPrintRegion)
                        If miNewPageSetup = OAPRN_NPSETUP_FL Then
                           msFooterBuf = mFooters(mCurrIndex(OAPRNT_FOOTER)).strLText
                        ElseIf miNewPageSetup = OAPRN_NPSETUP_FC Then
                           msFooterBuf = mFooters(mCurrIndex(OAPRNT_FOOTER)).strCText
                           mPrintRegion.Align = TA_CENTER
                        ElseIf miNewPageSetup = OAPRN_NPSETUP_FR Then
                           msFooterBuf = mFooters(mCurrIndex(OAPRNT_FOOTER)).strRText
                           mPrintRegion.Align = TA_RIGHT
                        End If
                        msFileBuffer = msFooterBuf
                        DoPageNumbers(miCurrentPageNumber, msFileBuffer)
                        Exit Select
                     End If
                     'Finished with this item, early or naturally.
                     'oacal9319 Page numbers missing; set start before end; otherwise when finished don't set up again.
                     miNewPageStatus = OAPRN_NPSTATUS_START  'Set up for the next footer.
                     If miNewPageSetup = OAPRN_NPSETUP_FL Then
                        miNewPageSetup = OAPRN_NPSETUP_FC
                        Exit Select
                     ElseIf miNewPageSetup = OAPRN_NPSETUP_FC Then
                        miNewPageSetup = OAPRN_NPSETUP_FR
                        Exit Select
                     ElseIf miNewPageSetup = OAPRN_NPSETUP_FR Then
                        miNewPageSetup = OAPRN_NPSETUP_TEMPLATE
                        Exit Select
                     End If
                  End If
               Case OAPRN_NPSETUP_TEMPLATE
                  If miNewPageStatus = OAPRN_NPSTATUS_START Then
                     ' The text saved between BT and BP runs on every new page, after the headers
                     ' and footers.
                     msFileBuffer = msTemplateCommands
                     miNewPageStatus = OAPRN_NPSTATUS_PRINT
                  End If
                  If miNewPageStatus = OAPRN_NPSTATUS_PRINT And msFileBuffer.Length = 0 Then
                     'Finished with this item, early or naturally.
                     miNewPageSetup = 0
                     msFileBuffer = msFileBufferSave
                     msFileBufferSave = ""

                     mPrintRegionSave.Copy(mPrintRegion)
                     mPrintRegionStatusSave.Copy(mPrintRegionStatus)
                     mPrintLineSave.Copy(mPrintLine)
                     For lIndex As Integer = 0 To INJECT_MAX - 1
                        miInjectCommand(lIndex) = miInjectCommandSave(lIndex)
                     Next
                     For lIndex As Integer = 0 To OAINDEX_MAX - 1
                        mCurrIndex(lIndex) = mCurrIndexSave(lIndex)
                     Next lIndex

                     Exit Select
                  End If
               ' An unknown step value restores the body state the same way, so printing carries
               ' on.
               Case Else
                  miNewPageSetup = 0
                  msFileBuffer = msFileBufferSave
                  msFileBufferSave = ""

                  mPrintRegionSave.Copy(mPrintRegion)
                  mPrintRegionStatusSave.Copy(mPrintRegionStatus)
                  mPrintLineSave.Copy(mPrintLine)
                  For lIndex As Integer = 0 To INJECT_MAX - 1
                     miInjectCommand(lIndex) = miInjectCommandSave(lIndex)
                  Next
                  For lIndex As Integer = 0 To OAINDEX_MAX - 1
                     mCurrIndex(lIndex) = mCurrIndexSave(lIndex)
                  Next lIndex
            End Select
         End If

         If miInjectCommand(0) = OAPRNC_INVALID Then
            miPrintCommand = OAPRNC_INVALID
            miNumericParam = 0
            If msFileBuffer.Length > 0 Then
               ' ESC starts a directive, and only what follows it is kept. Any other character
               ' reaching this point is dropped singly, which is how text copied by HL, FL, TF and
               ' similar commands gets skipped.
               If Asc(msFileBuffer) = 27 Then
                  msFileBuffer = Mid(msFileBuffer, GetCommand(msFileBuffer, miPrintCommand, miNumericParam) + 1)
               ElseIf Not (miNewPageSetup <> 0 And msFileBuffer.Length = 0) Then
                  'Text - neither header nor footer
                  msFileBuffer = Mid(msFileBuffer, 2)
               End If 'otherwise a letter might be stripped off the next file buffer. OAPRINT-161
            End If
         Else
            ' Injected commands are taken before any buffered text, and they always run with a
            ' numeric parameter of 0. The rest of the queue moves up one slot, and the freed last
            ' slot is marked empty.
            miPrintCommand = miInjectCommand(0)
            miNumericParam = 0
            For lIndex As Integer = 0 To 2
               miInjectCommand(lIndex) = miInjectCommand(lIndex + 1)
            Next
            miInjectCommand(3) = OAPRNC_INVALID
         End If

         'Begin to initialize print variables
         Select Case miSection
            ' Sections only move forward: DECLARE until BS, SETUP until BT, TEMPLATE until BP,
            ' then PRINT. A directive is handled only in the sections that list it, and some
            ' letters, such as VE and ZT, act differently in SETUP and PRINT.
            Case OAPRN_SEC_DECLARE
               Select Case miPrintCommand
                  Case OAPRNC_VN 'Set highest page number in document
                     SetMaxIndex(OAPRNT_VPAGE, miNumericParam)
                  Case OAPRNC_TN 'Set highest text number in document
                     SetMaxIndex(OAPRNT_TEXT, miNumericParam)
                  Case OAPRNC_HN
                     'Set highest header number in document
                     SetMaxIndex(OAPRNT_HEADER, miNumericParam)
                  Case OAPRNC_FN 'Set highest footer number in document
                     SetMaxIndex(OAPRNT_FOOTER, miNumericParam)
                  ' The declared maxima fix the array sizes from here on. Headers and footers get
                  ' one element per number from 1 to n; texts and virtual pages get one per number
                  ' from 0 to the maximum. New texts default to 12 points, and new virtual pages
                  ' to one column, a 1x1 grid and left alignment.
                  Case OAPRNC_BS 'Finished with initializing print language, set things up
                     miSection = OAPRN_SEC_SETUP
                     If mMaxIndex(OAPRNT_HEADER) > 0 Then
                        ReDim mHeaders(mMaxIndex(OAPRNT_HEADER) - 1)
                        For lItem = 0 To mMaxIndex(OAPRNT_HEADER) - 1
                           mHeaders(lItem) = New oaPrintHeader
                           mHeaders(lItem).lngnum = mMaxIndex(OAPRNT_HEADER)
                        Next
                     End If
                     If mMaxIndex(OAPRNT_FOOTER) > 0 Then
                        ReDim mFooters(mMaxIndex(OAPRNT_FOOTER) - 1)
                        For lItem = 0 To mMaxIndex(OAPRNT_FOOTER) - 1
                           mFooters(lItem) = New oaPrintFooter
                           mFooters(lItem).lngnum = mMaxIndex(OAPRNT_FOOTER)
                        Next
                     End If
                     If mMaxIndex(OAPRNT_TEXT) >= 0 Then
                        ReDim mTexts(mMaxIndex(OAPRNT_TEXT))
                        For lItem = 0 To mMaxIndex(OAPRNT_TEXT)
                           mTexts(lItem) = New oaPrintText2
                           mTexts(lItem).lngnum = mMaxIndex(OAPRNT_TEXT)
                           mTexts(lItem).PointSize = 12.0F
                        Next
                     End If
                     If mMaxIndex(OAPRNT_VPAGE) >= 0 Then
                        ReDim mVPages(mMaxIndex(OAPRNT_VPAGE))
                        For lItem = 0 To mMaxIndex(OAPRNT_VPAGE)
                           mVPages(lItem) = New oaPrintVPage
                           mVPages(lItem).lngnum = mMaxIndex(OAPRNT_VPAGE)
                           mVPages(lItem).ColMax = 1
                           mVPages(lItem).GridCols = 1
                           mVPages(lItem).GridRows = 1
                           mVPages(lItem).Align = OAPRNALIGN_LEFT
                        Next
                     End If

                     ' Page size comes from PaperSize, in hundredths of an inch, and the hard
                     ' margins from the page settings of the page being laid out when BS is met.
                     ' All later geometry uses these units.
                     mPrintRegion.PageWidth = CType(uPageSettings.PaperSize.Width, Integer)
                     mPrintRegion.PageHeight = CType(uPageSettings.PaperSize.Height, Integer)
                     mPrintRegion.HorzOffset = CType(uPageSettings.HardMarginX, Integer)
                     mPrintRegion.VertOffset = CType(uPageSettings.HardMarginY, Integer)
                     mPrintRegionStatus.PType = OAPRNT_TEXT
                     mPrintRegionStatus.bFirstIsFirst = True
                     mPrintLine.lngWidth = 2  'For Print Formatting
                     mPrintLine.Above = 5
                     mPrintLine.Below = 5
                     mPrintLine.SEOffset = 0
                     mPrintLine.indent = 0
                     mPrintLine.Disable = 0
               End Select
            Case OAPRN_SEC_SETUP
               Select Case miPrintCommand
                  Case OAPRNC_VI
                     miInitType = OAPRNT_VPAGE
                     ' Virtual-page and text numbers run from 0 up to the declared maximum,
                     ' inclusive.
                     SetCurrIndex(miInitType, miNumericParam)
                  Case OAPRNC_VE
                     miInitType = OAPRNT_VPAGE
                     mCurrIndex(miInitType) = 0
                  Case OAPRNC_VC
                     If miNumericParam <= 0 Then miNumericParam = 1
                     ' Virtual-page settings write to mVPages(mCurrIndex(0)); index 0 is
                     ' OAPRNT_VPAGE.
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).ColMax = miNumericParam
                  Case OAPRNC_VS
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).ColSpace = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_VF
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).FirstLineOnly = miNumericParam
                  Case OAPRNC_VW
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).NoWhiteBreak = miNumericParam
                  Case OAPRNC_VB
                     If mMaxIndex(OAPRNT_VPAGE) >= miNumericParam Then mVPages(miNumericParam).PrintBlank = 1
                  Case OAPRNC_VA 'activates a virtual page
                     If mMaxIndex(OAPRNT_VPAGE) >= miNumericParam Then mVPages(miNumericParam).PrintBlank = 0
                  Case OAPRNC_TI 'set current text item
                     miInitType = OAPRNT_TEXT
                     SetCurrIndex(miInitType, miNumericParam)
                  Case OAPRNC_TE 'end of setting a text item
                     miInitType = OAPRNT_VPAGE
                     mCurrIndex(miInitType) = 0
                  Case OAPRNC_TB 'TextBold
                     If miInitType = OAPRNT_TEXT Then mTexts(mCurrIndex(OAPRNT_TEXT)).Bold = 1
                  Case OAPRNC_TC 'TextItalic
                     If miInitType = OAPRNT_TEXT Then mTexts(mCurrIndex(OAPRNT_TEXT)).Italic = 1
                  Case OAPRNC_TS 'TextSize
                     ' The parameter is divided by 20: 240 gives a 12-point size.
                     If miInitType = OAPRNT_TEXT Then mTexts(mCurrIndex(OAPRNT_TEXT)).PointSize = CType(miNumericParam / 20, Single)
                  Case OAPRNC_TO 'TextStrikeout
                     If miInitType = OAPRNT_TEXT Then mTexts(mCurrIndex(OAPRNT_TEXT)).Strikeout = 1
                  Case OAPRNC_TU 'TextUnderline
                     If miInitType = OAPRNT_TEXT Then mTexts(mCurrIndex(OAPRNT_TEXT)).Underline = 1
                  Case OAPRNC_TF 'TextFont
                     ' Copies up to 100 characters of the following text, cut at the next
                     ' directive or null, as the font family name. The text is not consumed here;
                     ' the main loop later drops it one character at a time.
                     GetPrnText(msFileBuffer, 100, mTexts(mCurrIndex(OAPRNT_TEXT)).FontFamilyName)
                  Case OAPRNC_HI 'set current header item
                     miInitType = OAPRNT_HEADER
                     ' Header and footer numbers in the file start at 1 (HI, FI, HB, HA, FB, FA),
                     ' hence the minus one.
                     SetCurrIndex(miInitType, miNumericParam - 1)
                  Case OAPRNC_HE 'end of setting a header item
                     miInitType = OAPRNT_VPAGE
                     mCurrIndex(miInitType) = 0
                  Case OAPRNC_HL 'set left text
                     ' The next miNumericParam characters of the buffer become this header's text.
                     ' They stay in the buffer, and the main loop skips them character by
                     ' character. ZP directives inside them are replaced by page numbers only when
                     ' the header prints.
                     If mMaxIndex(OAPRNT_HEADER) > 0 Then mHeaders(mCurrIndex(OAPRNT_HEADER)).strLText = Left(msFileBuffer, miNumericParam)
                  Case OAPRNC_HC 'set center text
                     If mMaxIndex(OAPRNT_HEADER) > 0 Then mHeaders(mCurrIndex(OAPRNT_HEADER)).strCText = Left(msFileBuffer, miNumericParam)
                  Case OAPRNC_HR 'set right text
                     If mMaxIndex(OAPRNT_HEADER) > 0 Then mHeaders(mCurrIndex(OAPRNT_HEADER)).strRText = Left(msFileBuffer, miNumericParam)
                  Case OAPRNC_HB 'header not to print at start of a doc
                     If mMaxIndex(OAPRNT_HEADER) > miNumericParam - 1 Then mHeaders(miNumericParam - 1).PrintBlank = 1
                  Case OAPRNC_HA 'header to print at start of the doc, (default)
                     If mMaxIndex(OAPRNT_HEADER) > miNumericParam - 1 Then mHeaders(miNumericParam - 1).PrintBlank = 0
                  Case OAPRNC_FI  'set current footer item
                     miInitType = OAPRNT_FOOTER
                     SetCurrIndex(miInitType, miNumericParam - 1)
                  Case OAPRNC_FE 'end of setting a footer item
                     miInitType = OAPRNT_VPAGE
                     mCurrIndex(miInitType) = 0
                  Case OAPRNC_FL 'set left text
                     If mMaxIndex(OAPRNT_FOOTER) > 0 Then mFooters(mCurrIndex(OAPRNT_FOOTER)).strLText = Left(msFileBuffer, miNumericParam)
                  Case OAPRNC_FC 'set center text
                     If mMaxIndex(OAPRNT_FOOTER) > 0 Then mFooters(mCurrIndex(OAPRNT_FOOTER)).strCText = Left(msFileBuffer, miNumericParam)
                  Case OAPRNC_FR 'set right text
                     If mMaxIndex(OAPRNT_FOOTER) > 0 Then mFooters(mCurrIndex(OAPRNT_FOOTER)).strRText = Left(msFileBuffer, miNumericParam)
                  Case OAPRNC_FB 'footer not to print at start of a doc
                     If mMaxIndex(OAPRNT_FOOTER) > miNumericParam - 1 Then mFooters(miNumericParam - 1).PrintBlank = 1
                  Case OAPRNC_FA 'Footer to print at start of the doc, (default)
                     If mMaxIndex(OAPRNT_FOOTER) > miNumericParam - 1 Then mFooters(miNumericParam - 1).PrintBlank = 0
                  Case OAPRNC_IL 'VP - left indent
                     If miInitType = OAPRNT_VPAGE Then
                        ' Setting the left indent also resets the first-line indent, so IF must
                        ' come after IL to give the first line a different indent.
                        mVPages(mCurrIndex(0)).LIndent = CType(miNumericParam * dInchesPerCharacter, Integer)
                        mVPages(mCurrIndex(0)).FIndent = CType(miNumericParam * dInchesPerCharacter, Integer)
                     End If
                  Case OAPRNC_IR 'VP - right indent
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).RIndent = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_IF 'VP - First line indent (OAPRINT-414)
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).FIndent = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_JL 'Align VP Left
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).Align = OAPRNALIGN_LEFT
                  Case OAPRNC_JR 'Align VP Right
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).Align = OAPRNALIGN_RIGHT
                  Case OAPRNC_JC
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).Align = OAPRNALIGN_CENTER
                  Case OAPRNC_ML 'VP - left margin
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).LMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_HEADER Then mHeaders(mCurrIndex(OAPRNT_HEADER)).LMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_FOOTER Then mFooters(mCurrIndex(OAPRNT_FOOTER)).LMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_MR 'VP - right margin
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).RMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_HEADER Then mHeaders(mCurrIndex(OAPRNT_HEADER)).RMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_FOOTER Then mFooters(mCurrIndex(OAPRNT_FOOTER)).RMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_MW 'VP - width
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).lngWidth = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_HEADER Then mHeaders(mCurrIndex(OAPRNT_HEADER)).lngWidth = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_FOOTER Then mFooters(mCurrIndex(OAPRNT_FOOTER)).lngWidth = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_MT 'VP - top margin
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).TMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_HEADER Then mHeaders(mCurrIndex(OAPRNT_HEADER)).TMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_FOOTER Then mFooters(mCurrIndex(OAPRNT_FOOTER)).TMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_MB 'VP - bottom margin
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).BMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_HEADER Then mHeaders(mCurrIndex(OAPRNT_HEADER)).BMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_FOOTER Then mFooters(mCurrIndex(OAPRNT_FOOTER)).BMarg = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_MH 'VP - height
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).lngHeight = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_HEADER Then mHeaders(mCurrIndex(OAPRNT_HEADER)).lngHeight = CType(miNumericParam * dInchesPerCharacter, Integer)
                     If miInitType = OAPRNT_FOOTER Then mFooters(mCurrIndex(OAPRNT_FOOTER)).lngHeight = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_MX 'VP - Grid Columns
                     If miInitType = OAPRNT_VPAGE And miNumericParam > 0 Then mVPages(mCurrIndex(0)).GridCols = miNumericParam
                  Case OAPRNC_MY 'VP - Grid Rows
                     If miInitType = OAPRNT_VPAGE And miNumericParam > 0 Then mVPages(mCurrIndex(0)).GridRows = miNumericParam
                  Case OAPRNC_MZ 'VP - Grid Indent
                     If miInitType = OAPRNT_VPAGE And miNumericParam > 0 Then mVPages(mCurrIndex(0)).GridIndent = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_MG 'end VP setup, if 0 finish calculating initial print position
                     ' MG with parameter 0 finishes a virtual page: a width or height still at 0
                     ' becomes the page size less the margins, and the page is then split into the
                     ' grid. Any other parameter, or MG outside a virtual-page block, does
                     ' nothing.
                     If miInitType <> OAPRNT_VPAGE Or miNumericParam <> 0 Then
                        Exit Select
                     End If
                     If mVPages(mCurrIndex(OAPRNT_VPAGE)).lngWidth <= 0 Then
                        'Initialize width with the margins of the virtual page.
                        mVPages(mCurrIndex(OAPRNT_VPAGE)).lngWidth = mPrintRegion.PageWidth - mVPages(mCurrIndex(OAPRNT_VPAGE)).LMarg - mVPages(mCurrIndex(OAPRNT_VPAGE)).RMarg
                     End If
                     If mVPages(mCurrIndex(OAPRNT_VPAGE)).lngHeight <= 0 Then
                        'Initialized height with the margins of the virtual page.
                        mVPages(mCurrIndex(OAPRNT_VPAGE)).lngHeight = mPrintRegion.PageHeight - mVPages(mCurrIndex(OAPRNT_VPAGE)).TMarg - mVPages(mCurrIndex(OAPRNT_VPAGE)).BMarg
                     End If
                     'Calculate height and width based on columns, rows and indents
                     Dim colCol As Integer = mVPages(mCurrIndex(OAPRNT_VPAGE)).GridCols
                     Dim colRows As Integer = mVPages(mCurrIndex(OAPRNT_VPAGE)).GridRows
                     ' Each cell gets the whole-number share of the width and height, and the
                     ' leftover units go one each to the first columns or rows. Example: width 802
                     ' over 3 columns gives 267 each with remainder 1, so the widths are 268, 267
                     ' and 267.
                     Dim gridWidth As Integer = mVPages(mCurrIndex(OAPRNT_VPAGE)).lngWidth \ colCol
                     Dim gridHeight As Integer = mVPages(mCurrIndex(OAPRNT_VPAGE)).lngHeight \ colRows
                     Dim remainderWidth As Integer = mVPages(mCurrIndex(OAPRNT_VPAGE)).lngWidth - gridWidth * colCol
                     Dim remainderHeight As Integer = mVPages(mCurrIndex(OAPRNT_VPAGE)).lngHeight - gridHeight * colRows

                     'Copies template offsets to all other pages (grid elements) for correct printing.
                     For i = 1 To colRows * colCol - 1
                        'copies begin with the 2nd virtual page of a form
                        mVPages(mCurrIndex(OAPRNT_VPAGE)).Copy(mVPages(mCurrIndex(OAPRNT_VPAGE) + i))
                     Next
                     'Create the virtual pages
                     lngTop = mVPages(mCurrIndex(OAPRNT_VPAGE)).TMarg
                     ' The grid occupies virtual pages mCurrIndex through mCurrIndex + rows * cols
                     ' - 1, and all of them must lie within the declared VN maximum. Each one was
                     ' given the template page's settings just above, before its own position and
                     ' size are set here.
                     lngLeft = mVPages(mCurrIndex(OAPRNT_VPAGE)).LMarg
                     lngIndent = mVPages(mCurrIndex(OAPRNT_VPAGE)).GridIndent
                     For l = 0 To colRows - 1
                        lngNewX = lngLeft
                        For i = 0 To colCol - 1
                           lIItem = mCurrIndex(OAPRNT_VPAGE) + l * colCol + i
                           If i < remainderWidth Then
                              mVPages(lIItem).lngWidth = gridWidth + 1
                           Else
                              mVPages(lIItem).lngWidth = gridWidth
                           End If
                           If l < remainderHeight Then
                              mVPages(lIItem).lngHeight = gridHeight + 1
                           Else
                              mVPages(lIItem).lngHeight = gridHeight
                           End If
                           mVPages(lIItem).LMarg = lngNewX + lngIndent
                           mVPages(lIItem).TMarg = lngTop + lngIndent
                           lngNewX += mVPages(lIItem).lngWidth
                           ' GridIndent is taken off both sides of every cell, after the cell
                           ' width has already advanced lngNewX.
                           mVPages(lIItem).lngWidth -= lngIndent + lngIndent
                           mVPages(lIItem).lngHeight -= lngIndent + lngIndent
                        Next i
                        ' The last cell's height already lost both indents, so adding them back
                        ' steps lngTop by one full row.
                        lngTop += mVPages(lIItem).lngHeight + lngIndent + lngIndent
                     Next l
                  Case OAPRNC_ZT 'offset of table for form printing.
                     If miInitType = OAPRNT_VPAGE Then mVPages(mCurrIndex(0)).TabPos = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_BT  'begin template commands
                     miSection = OAPRN_SEC_TEMPLATE
                     ' Seek gives the next unread 1-based file position, and the buffer already
                     ' holds msFileBuffer.Length characters read ahead of it. Subtracting them
                     ' gives the file position of the first character not yet parsed. KS records
                     ' its rewind point the same way.
                     miTemplateStart = CType((Seek(mhFile) - msFileBuffer.Length), Integer)
                     ' On leaving setup, headers, footers and virtual pages without an explicit
                     ' width or height get the page size less their own margins. Template commands
                     ' follow until BP.
                     For l = 0 To mMaxIndex(OAPRNT_HEADER) - 1
                        If mHeaders(l).lngWidth <= 0 Then
                           'Initialize width with the margins of the active header.
                           '(Generally the print region = page width - L margin - R margin
                           mHeaders(l).lngWidth = mPrintRegion.PageWidth - mHeaders(l).LMarg - mHeaders(l).RMarg
                        End If
                        If mHeaders(l).lngHeight <= 0 Then
                           'Initialize height with the height of the active header.
                           '(Generally the print region = page height - T margin - B margin
                           mHeaders(l).lngHeight = mPrintRegion.PageHeight - mHeaders(l).TMarg - mHeaders(l).BMarg
                        End If
                     Next l

                     For l = 0 To mMaxIndex(OAPRNT_FOOTER) - 1
                        If mFooters(l).lngWidth <= 0 Then
                           'Initialize width with the margins of the active footer.
                           '(Generally the print region = page width - L margin - R margin
                           mFooters(l).lngWidth = mPrintRegion.PageWidth - mFooters(l).LMarg - mFooters(l).RMarg
                        End If
                        If mFooters(l).lngHeight <= 0 Then
                           'Initialize height with the height of the active footer.
                           '(Generally the print region = page height - T margin - B margin
                           mFooters(l).lngHeight = mPrintRegion.PageHeight - mFooters(l).TMarg - mFooters(l).BMarg
                        End If
                     Next l

                     For l = 0 To mMaxIndex(OAPRNT_VPAGE)
                        'Process any pages set up on grids
                        If mVPages(l).lngWidth <= 0 Then
                           'Initialize width with the margins of the virtual page.
                           mVPages(l).lngWidth = mPrintRegion.PageWidth - mVPages(l).LMarg - mVPages(l).RMarg
                        End If
                        If mVPages(l).lngHeight <= 0 Then
                           'Initialized height with the margins of the virtual page.
                           mVPages(l).lngHeight = mPrintRegion.PageHeight - mVPages(l).TMarg - mVPages(l).BMarg
                        End If
                     Next l
               End Select
            Case OAPRN_SEC_TEMPLATE
               If miPrintCommand = OAPRNC_BP Then 'end template commands
                  miTemplateEnd = CType((Seek(mhFile) - msFileBuffer.Length), Integer)
                  ' If BP follows BT directly, nothing is read and the template stays empty.
                  If miTemplateEnd - miTemplateStart > 4 Then
                     ' The start lies just after BT and the end just after BP. When BP has no
                     ' parameter, its directive takes four characters (ESC, two letters and the
                     ' closing space), so those four are left out. Example: start 200 and end 260
                     ' read 56 characters. The file pointer is then put back so buffered reading
                     ' carries on where it was.
                     msTemplateCommands = Space(miTemplateEnd - miTemplateStart - 4)
                     lIMax = CType(Seek(mhFile), Integer)
                     Seek(mhFile, miTemplateStart)
                     FileGet(mhFile, msTemplateCommands)
                     Seek(mhFile, lIMax)
                  End If
                  miSection = OAPRN_SEC_PRINT
                  ' Starts the first page. ZR later rewinds to miTemplateEnd, the first position
                  ' of the print data.
                  mbNewPage = True
                  miPrintSectionStart = miTemplateEnd 'For REPEAT command
               End If

            Case OAPRN_SEC_PRINT
               Select Case miPrintCommand
                  Case OAPRNC_FB 'footer not to print
                     If mMaxIndex(OAPRNT_FOOTER) > miNumericParam - 1 Then mFooters(miNumericParam - 1).PrintBlank = 1
                  Case OAPRNC_FA 'footer to print
                     If mMaxIndex(OAPRNT_FOOTER) > miNumericParam - 1 Then mFooters(miNumericParam - 1).PrintBlank = 0
                  Case OAPRNC_HB 'header not to print
                     If mMaxIndex(OAPRNT_HEADER) > miNumericParam - 1 Then mHeaders(miNumericParam - 1).PrintBlank = 1
                  Case OAPRNC_HA 'header to print
                     If mMaxIndex(OAPRNT_HEADER) > miNumericParam - 1 Then mHeaders(miNumericParam - 1).PrintBlank = 0
                  Case OAPRNC_IL
                     'Indent left
                     mPrintRegion.Left2 = mPrintRegion.Left2 + CType(miNumericParam * dInchesPerCharacter, Integer) - mPrintRegion.LIndent
                     mPrintRegion.Left1 = mPrintRegion.Left2
                     mPrintRegion.lngWidth2 = mPrintRegion.lngWidth2 + mPrintRegion.LIndent - CType(miNumericParam * dInchesPerCharacter, Integer)
                     mPrintRegion.lngWidth1 = mPrintRegion.lngWidth2
                     mPrintRegion.LIndent = CType(miNumericParam * dInchesPerCharacter, Integer)
                     mPrintRegion.FIndent = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_IR
                     'Indent right
                     mPrintRegion.lngWidth2 = mPrintRegion.lngWidth2 + mPrintRegion.RIndent - CType(miNumericParam * dInchesPerCharacter, Integer)
                     mPrintRegion.lngWidth1 = mPrintRegion.lngWidth2
                     mPrintRegion.RIndent = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_IF
                     ' The same delta rule, for the first line only.
                     mPrintRegion.Left1 = mPrintRegion.Left1 + CType(miNumericParam * dInchesPerCharacter, Integer) - mPrintRegion.FIndent
                     mPrintRegion.lngWidth1 = mPrintRegion.lngWidth1 + mPrintRegion.FIndent - CType(miNumericParam * dInchesPerCharacter, Integer)
                     mPrintRegion.FIndent = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_ID
                     'Indent default - set back to VP defaults
                     mPrintRegion.FIndent = mVPages(mCurrIndex(0)).FIndent
                     mPrintRegion.LIndent = mVPages(mCurrIndex(0)).LIndent
                     mPrintRegion.RIndent = mVPages(mCurrIndex(0)).RIndent
                     'oacal9847
                     mPrintRegion.Left2 = mPrintRegion.ColLeft - mPrintRegion.HorzOffset + mPrintRegion.LIndent
                     mPrintRegion.Left1 = mPrintRegion.ColLeft - mPrintRegion.HorzOffset + mPrintRegion.FIndent
                     mPrintRegion.lngWidth2 = mPrintRegion.ColWidth - mPrintRegion.RIndent - mPrintRegion.LIndent
                     mPrintRegion.lngWidth1 = mPrintRegion.ColWidth - mPrintRegion.RIndent - mPrintRegion.FIndent
                  Case OAPRNC_JL 'Align text left
                     ' These literal values equal TA_LEFT, TA_RIGHT and TA_CENTER, which
                     ' PrintToRegion compares against.
                     mPrintRegion.Align = 0
                  Case OAPRNC_JR
                     mPrintRegion.Align = 2
                  Case OAPRNC_JC
                     mPrintRegion.Align = 6
                  Case OAPRNC_KS 'Keep together on different page, start
                     ' Keep-together start. The file position and the full print state are saved,
                     ' and PType switches to VPAGE, which makes PrintToRegion and LM lay text out
                     ' and advance Top without drawing it. If KE comes first, the block fit: the
                     ' file is rewound and the state restored, so the same text prints for real.
                     ' If ZC or ZN comes first, the block did not fit: they rewind and restore the
                     ' same way, then re-inject themselves so the block starts in the next column
                     ' or page. A second KS while one is pending is ignored.
                     If miKeepLocation < 0 And mPrintRegion.Top <> mVPages(mCurrIndex(0)).TMarg - mPrintRegion.VertOffset Then
                        'This condition stops you from trying to implement the KeepTogether if you're at the top of the page.
                        miKeepLocation = CType((Seek(mhFile) - msFileBuffer.Length), Integer)
                        mPrintRegion.Copy(mPrintRegionSave)
                        mPrintRegionStatus.Copy(mPrintRegionStatusSave)
                        mPrintLine.Copy(mPrintLineSave)
                        For lIndex As Integer = 0 To INJECT_MAX - 1
                           miInjectCommandSave(lIndex) = miInjectCommand(lIndex)
                           miInjectCommand(lIndex) = OAPRNC_INVALID
                        Next lIndex
                        For lIndex As Integer = 0 To OAINDEX_MAX - 1
                           mCurrIndexSave(lIndex) = mCurrIndex(lIndex)
                        Next
                        mPrintRegionStatus.PType = OAPRNT_VPAGE
                     End If
                  Case OAPRNC_KE 'Keep together on different page, end
                     If miKeepLocation >= 0 Then
                        Seek(mhFile, miKeepLocation)
                        msFileBuffer = ""
                        mPrintRegionSave.Copy(mPrintRegion)
                        mPrintRegionStatusSave.Copy(mPrintRegionStatus)
                        mPrintLineSave.Copy(mPrintLine)
                        For lIndex As Integer = 0 To INJECT_MAX - 1
                           miInjectCommand(lIndex) = miInjectCommandSave(lIndex)
                        Next lIndex
                        For lIndex As Integer = 0 To OAINDEX_MAX - 1
                           mCurrIndex(lIndex) = mCurrIndexSave(lIndex)
                        Next lIndex
                        miKeepLocation = -1
                     End If
                     mPrintRegionStatus.PType = OAPRNT_TEXT
                  Case OAPRNC_LS 'line start - set to VP margins
                     mPrintLine.SEMode = 0
                     mPrintLine.SEOffset = 0
                  Case OAPRNC_LE 'line end - set to VP print region
                     mPrintLine.SEMode = 1
                     mPrintLine.SEOffset = 0
                  Case OAPRNC_LO 'relative line start/end position
                     mPrintLine.SEOffset = 1
                  Case OAPRNC_LX
                     ' After LE, LX and LY set the end point; otherwise they set the start point.
                     ' After LO they add to the point instead of replacing it, and LS or LE clear
                     ' LO again.
                     If mPrintLine.SEMode <> 0 Then
                        'Ending position
                        If mPrintLine.SEOffset <> 0 Then
                           'add to current position
                           mPrintLine.EndX += CType(miNumericParam * dInchesPerCharacter, Integer)
                        Else
                           'new absolute position
                           mPrintLine.EndX = CType(miNumericParam * dInchesPerCharacter, Integer) - mPrintRegion.HorzOffset
                        End If
                     Else
                        'Starting position
                        If mPrintLine.SEOffset <> 0 Then
                           'add to current position
                           mPrintLine.StartX += CType(miNumericParam * dInchesPerCharacter, Integer)
                        Else
                           'new absolute position
                           mPrintLine.StartX = CType(miNumericParam * dInchesPerCharacter, Integer) - mPrintRegion.HorzOffset
                        End If
                     End If
                  Case OAPRNC_LY
                     If mPrintLine.SEMode <> 0 Then
                        'Ending position
                        If mPrintLine.SEOffset <> 0 Then
                           'add to current position
                           mPrintLine.EndY += CType(miNumericParam * dInchesPerCharacter, Integer)
                        Else
                           'new absolute position
                           mPrintLine.EndY = CType(miNumericParam * dInchesPerCharacter, Integer) - mPrintRegion.VertOffset
                        End If
                     Else
                        'Starting position
                        If mPrintLine.SEOffset <> 0 Then
                           'add to current position
                           mPrintLine.StartY += CType(miNumericParam * dInchesPerCharacter, Integer)
                        Else
                           'new absolute position
                           mPrintLine.StartY = CType(miNumericParam * dInchesPerCharacter, Integer) - mPrintRegion.VertOffset
                        End If
                     End If
                  Case OAPRNC_LA 'Top line offset
                     mPrintLine.Above = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_LB 'Bottom line offset
                     mPrintLine.Below = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_LW 'Line width parameter
                     mPrintLine.lngWidth = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_LI 'Add indent to both ends of line
                     mPrintLine.indent = CType(miNumericParam * dInchesPerCharacter, Integer)
                  Case OAPRNC_LD 'Disable the line draw
                     mPrintLine.Disable = miNumericParam
                  Case OAPRNC_LL 'Draw the line
                     mPrintLine.DrawType = OAPRNT_VPAGE
                     If mPrintLine.Disable = 0 And mPrintRegion.PrintBlank = 0 Then
                        If mbDoPrint Then
                           DrawOALine(mPrintLine.StartX, mPrintLine.StartY,
                                      mPrintLine.EndX, mPrintLine.EndY,
                                      mPrintLine.lngWidth, uGraphics)
                        End If
                     End If
                  Case OAPRNC_LM 'Draw the VP Margin line
                     mPrintLine.DrawType = OAPRNT_VPAGE
                     ' A nonzero parameter spans the current column; 0 spans the whole virtual
                     ' page.
                     If miNumericParam <> 0 Then
                        mPrintLine.StartX = mPrintRegion.ColLeft - mPrintRegion.HorzOffset
                        mPrintLine.EndX = mPrintLine.StartX + mPrintRegion.ColWidth
                     Else
                        mPrintLine.StartX = mVPages(mCurrIndex(0)).LMarg - mPrintRegion.HorzOffset
                        mPrintLine.EndX = mPrintLine.StartX + mVPages(mCurrIndex(0)).lngWidth
                     End If
                     mPrintLine.StartY = mPrintRegion.Top + mPrintLine.Above
                     mPrintLine.EndY = mPrintLine.StartY
                     If mPrintLine.Disable = 0 Then
                        If mPrintRegionStatus.PType <> OAPRNT_VPAGE Then
                           If mPrintRegion.PrintBlank = 0 Then
                              If mbDoPrint Then
                                 DrawOALine(mPrintLine.StartX, mPrintLine.StartY, mPrintLine.EndX, mPrintLine.EndY, mPrintLine.lngWidth, uGraphics)
                              End If
                           End If
                        End If
                        ' Top moves down by Above + Below even during a keep-together dry run,
                        ' where the line is not drawn, so the measured layout matches the real
                        ' one.
                        mPrintRegion.Top = mPrintRegion.Top + mPrintLine.Above + mPrintLine.Below
                        mPrintRegion.lngHeight -= mPrintLine.Above + mPrintLine.Below
                        mPrintRegionStatus.NextTop = mPrintRegion.Top
                     End If
                  Case OAPRNC_LR
                     'Draws a rectangle: used in place of LM
                     mPrintLine.DrawType = OAPRNT_TEXT
                     ' With a nonzero parameter the rectangle is the current virtual page, inset
                     ' by indent on every side. With 0 it uses the points set earlier by LX and
                     ' LY.
                     If miNumericParam <> 0 Then
                        'Draw a rectangle at the current region parameters
                        mPrintLine.StartX = mVPages(mCurrIndex(OAPRNT_VPAGE)).LMarg - mPrintRegion.HorzOffset + mPrintLine.indent
                        mPrintLine.EndX = mVPages(mCurrIndex(OAPRNT_VPAGE)).LMarg - mPrintRegion.HorzOffset + mVPages(mCurrIndex(OAPRNT_VPAGE)).lngWidth - mPrintLine.indent
                        mPrintLine.StartY = mVPages(mCurrIndex(OAPRNT_VPAGE)).TMarg - mPrintRegion.VertOffset + mPrintLine.indent
                        mPrintLine.EndY = mVPages(mCurrIndex(OAPRNT_VPAGE)).TMarg - mPrintRegion.VertOffset + mVPages(mCurrIndex(OAPRNT_VPAGE)).lngHeight - mPrintLine.indent
                     End If
                     If mPrintLine.Disable = 0 And mPrintRegion.PrintBlank = 0 Then
                        If mbDoPrint Then
                           DrawOARectNoFill(mPrintLine.StartX, mPrintLine.StartY, mPrintLine.EndX, mPrintLine.EndY, mPrintLine.lngWidth, uGraphics)
                        End If
                     End If
                  Case OAPRNC_TP
                     SetCurrIndex(OAPRNT_TEXT, miNumericParam)

                  Case OAPRNC_TE
                     SetCurrIndex(OAPRNT_TEXT, 0) 'restore defaults

                  Case OAPRNC_VP
                     ' --- VIRTUAL PAGE INITIALIZATION ---
                     SetCurrIndex(OAPRNT_VPAGE, miNumericParam)
                     mPrintRegion.ColNum = 1
                     'Set up the default values for the next print region
                     mPrintRegion.ColLeft = mVPages(mCurrIndex(OAPRNT_VPAGE)).LMarg
                     If mVPages(mCurrIndex(OAPRNT_VPAGE)).ColMax <= 1 Then
                        mPrintRegion.ColSpace = 0
                        mPrintRegion.ColWidth = mVPages(mCurrIndex(OAPRNT_VPAGE)).lngWidth
                     Else
                        mPrintRegion.ColSpace = mVPages(mCurrIndex(OAPRNT_VPAGE)).ColSpace
                        ' The columns share the width less the gaps between them. Example: width
                        ' 600, ColSpace 30 and ColMax 3 give (600 + 30) / 3 - 30 = 180, and 3 *
                        ' 180 + 2 * 30 = 600.
                        mPrintRegion.ColWidth = CType((mVPages(mCurrIndex(OAPRNT_VPAGE)).lngWidth + mPrintRegion.ColSpace) / mVPages(mCurrIndex(OAPRNT_VPAGE)).ColMax, Integer) - mPrintRegion.ColSpace
                     End If
                     mPrintRegion.FIndent = mVPages(mCurrIndex(OAPRNT_VPAGE)).FIndent
                     mPrintRegion.LIndent = mVPages(mCurrIndex(OAPRNT_VPAGE)).LIndent
                     mPrintRegion.RIndent = mVPages(mCurrIndex(OAPRNT_VPAGE)).RIndent
                     ' Page positions are measured from the paper edge, while the printer Graphics
                     ' origin sits at the hard margin. HorzOffset and VertOffset are therefore
                     ' subtracted before anything is drawn.
                     mPrintRegion.Top = mVPages(mCurrIndex(OAPRNT_VPAGE)).TMarg - mPrintRegion.VertOffset
                     mPrintRegion.lngHeight = mVPages(mCurrIndex(OAPRNT_VPAGE)).lngHeight
                     mPrintRegion.Left1 = mPrintRegion.ColLeft - mPrintRegion.HorzOffset + mPrintRegion.FIndent
                     mPrintRegion.Left2 = mPrintRegion.ColLeft - mPrintRegion.HorzOffset + mPrintRegion.LIndent
                     mPrintRegion.lngWidth1 = mPrintRegion.ColWidth - mPrintRegion.RIndent - mPrintRegion.FIndent
                     mPrintRegion.lngWidth2 = mPrintRegion.ColWidth - mPrintRegion.RIndent - mPrintRegion.LIndent
                     mPrintRegion.TabPos = mVPages(mCurrIndex(OAPRNT_VPAGE)).TabPos
                     mPrintRegion.Align = mVPages(mCurrIndex(OAPRNT_VPAGE)).Align
                     mPrintRegion.FirstLineOnly = mVPages(mCurrIndex(OAPRNT_VPAGE)).FirstLineOnly
                     mPrintRegion.NoWhiteBreak = mVPages(mCurrIndex(OAPRNT_VPAGE)).NoWhiteBreak
                     mPrintRegion.PrintBlank = mVPages(mCurrIndex(OAPRNT_VPAGE)).PrintBlank
                     mPrintRegionStatus.PType = OAPRNT_TEXT
                     mPrintRegionStatus.bFirstIsFirst = True

                  ' Ending a virtual page while a keep-together is pending resolves it with KE.
                  ' Otherwise VP, run with parameter 0, returns to virtual page 0.
                  Case OAPRNC_VE
                     ' Inject a keep-together end or a page command
                     If miKeepLocation >= 0 Then
                        SetInject(miInjectCommand, OAPRNC_KE)
                     Else
                        SetInject(miInjectCommand, OAPRNC_VP)
                     End If
                  Case OAPRNC_VF
                     'vp first line only
                     mVPages(mCurrIndex(OAPRNT_VPAGE)).FirstLineOnly = miNumericParam
                     mPrintRegion.FirstLineOnly = miNumericParam
                  Case OAPRNC_VW
                     'vp nowhite break
                     mVPages(mCurrIndex(OAPRNT_VPAGE)).NoWhiteBreak = miNumericParam
                     mPrintRegion.NoWhiteBreak = miNumericParam
                  Case OAPRNC_VB
                     If mMaxIndex(OAPRNT_VPAGE) >= miNumericParam Then mVPages(miNumericParam).PrintBlank = 1
                  Case OAPRNC_VA 'activates a virtual page
                     If mMaxIndex(OAPRNT_VPAGE) >= miNumericParam Then mVPages(miNumericParam).PrintBlank = 0
                  Case OAPRNC_XD
                     'vp move direction
                     mVPages(mCurrIndex(OAPRNT_VPAGE)).MoveDirection = miNumericParam
                  Case OAPRNC_XM
                     'vp move mode
                     mVPages(mCurrIndex(OAPRNT_VPAGE)).MoveMode = miNumericParam
                  Case OAPRNC_XY
                     'vp move commmand
                     Select Case mVPages(mCurrIndex(OAPRNT_VPAGE)).MoveMode
                        ' Mode 1 measures from the virtual page's top margin, 2 from its bottom, 3
                        ' as a fraction of its height, and any other mode from the current Top.
                        ' The region height shrinks by exactly the distance moved.
                        Case 1
                           'new position = top inch + region offset + param
                           lngNewY = CType(miNumericParam * dInchesPerCharacter, Integer) + mVPages(mCurrIndex(OAPRNT_VPAGE)).TMarg - mPrintRegion.VertOffset
                        Case 2
                           'bottom absolute
                           lngNewY = CType(miNumericParam * dInchesPerCharacter, Integer) + mVPages(mCurrIndex(OAPRNT_VPAGE)).TMarg - mPrintRegion.VertOffset + mVPages(mCurrIndex(OAPRNT_VPAGE)).lngHeight
                        ' The parameter is in thousandths of the virtual page height: 250 on a
                        ' height of 800 lands 200 below the top margin.
                        Case 3
                           'percent move to
                           lngNewY = CType((miNumericParam * mVPages(mCurrIndex(OAPRNT_VPAGE)).lngHeight / 1000), Integer) + mVPages(mCurrIndex(OAPRNT_VPAGE)).TMarg - mPrintRegion.VertOffset
                        Case Else
                           'relative move to
                           lngNewY = mPrintRegion.Top + CType(miNumericParam * dInchesPerCharacter, Integer)
                     End Select
                     ' With a nonzero MoveDirection, a target above the current Top is ignored.
                     ' Otherwise moving up is allowed and gives the height back.
                     If mVPages(mCurrIndex(OAPRNT_VPAGE)).MoveDirection <> 0 Then
                        'move is downward only
                        If mPrintRegion.Top < lngNewY Then
                           'move down
                           mPrintRegion.lngHeight -= (lngNewY - mPrintRegion.Top)
                           mPrintRegion.Top = lngNewY
                           mPrintRegionStatus.NextTop = mPrintRegion.Top
                        End If
                     Else
                        mPrintRegion.lngHeight -= (lngNewY - mPrintRegion.Top)
                        mPrintRegion.Top = lngNewY
                        mPrintRegionStatus.NextTop = mPrintRegion.Top
                     End If
                  Case OAPRNC_ZT
                     'Sets the tab location.
                     mPrintRegion.TabPos = CType(miNumericParam * dInchesPerCharacter, Integer)
                  ' Branches in order: first the keep-together rewind; then the next column of the
                  ' current virtual page; then a new physical page once the last usable virtual
                  ' page is used (page 0 without breaking, the last declared page with breaking);
                  ' then the next virtual page. With breaking on, virtual pages are filled
                  ' strictly in index order.
                  Case OAPRNC_ZC
                     'move to the next column or page
                     If miKeepLocation >= 0 Then
                        Seek(mhFile, miKeepLocation)
                        msFileBuffer = ""
                        mPrintRegionSave.Copy(mPrintRegion)
                        mPrintRegionStatusSave.Copy(mPrintRegionStatus)
                        mPrintLineSave.Copy(mPrintLine)
                        For lIndex As Integer = 0 To INJECT_MAX - 1
                           miInjectCommand(lIndex) = miInjectCommandSave(lIndex)
                        Next
                        For lIndex As Integer = 0 To OAINDEX_MAX - 1
                           mCurrIndex(lIndex) = mCurrIndexSave(lIndex)
                        Next
                        mPrintRegionStatus.PType = OAPRNT_TEXT
                        miKeepLocation = -1
                        SetInject(miInjectCommand, OAPRNC_ZC)
                     ElseIf mVPages(mCurrIndex(OAPRNT_VPAGE)).ColMax > mPrintRegion.ColNum Then
                        'move to next column
                        mPrintRegion.ColNum += 1
                        mPrintRegion.ColLeft = mPrintRegion.ColLeft + mPrintRegion.ColWidth + mPrintRegion.ColSpace
                        'set new region parameters
                        mPrintRegion.Top = mVPages(mCurrIndex(OAPRNT_VPAGE)).TMarg - mPrintRegion.VertOffset
                        mPrintRegion.lngHeight = mVPages(mCurrIndex(OAPRNT_VPAGE)).lngHeight
                        mPrintRegion.Left1 = mPrintRegion.ColLeft - mPrintRegion.HorzOffset + mPrintRegion.FIndent
                        mPrintRegion.Left2 = mPrintRegion.ColLeft - mPrintRegion.HorzOffset + mPrintRegion.LIndent
                        mPrintRegion.lngWidth1 = mPrintRegion.ColWidth - mPrintRegion.RIndent - mPrintRegion.FIndent
                        mPrintRegion.lngWidth2 = mPrintRegion.ColWidth - mPrintRegion.RIndent - mPrintRegion.LIndent
                        'handle no more columns for multi-page form printing.
                     ElseIf (mCurrIndex(OAPRNT_VPAGE) = 0 And Not mbVPageBreaking) Or (mCurrIndex(OAPRNT_VPAGE) = mMaxIndex(OAPRNT_VPAGE) And mbVPageBreaking) Then
                        mCurrIndex(OAPRNT_VPAGE) = 0
                        mPrintRegion.ColNum = 1
                        'inject a new page command.
                        SetInject(miInjectCommand, OAPRNC_ZN)
                        mPrintRegion.ColLeft = mVPages(mCurrIndex(OAPRNT_VPAGE)).LMarg
                        mPrintRegion.Top = mVPages(mCurrIndex(OAPRNT_VPAGE)).TMarg - mPrintRegion.VertOffset
                        mPrintRegion.lngHeight = mVPages(mCurrIndex(OAPRNT_VPAGE)).lngHeight
                        mPrintRegion.Left1 = mPrintRegion.ColLeft - mPrintRegion.HorzOffset + mPrintRegion.FIndent
                        mPrintRegion.Left2 = mPrintRegion.ColLeft - mPrintRegion.HorzOffset + mPrintRegion.LIndent
                        mPrintRegion.lngWidth1 = mPrintRegion.ColWidth - mPrintRegion.RIndent - mPrintRegion.FIndent
                        mPrintRegion.lngWidth2 = mPrintRegion.ColWidth - mPrintRegion.RIndent - mPrintRegion.LIndent
                        mPrintRegion.PrintBlank = mVPages(mCurrIndex(OAPRNT_VPAGE)).PrintBlank
                        'To allow multi-page form printing, the VPages created by Declare or a page parameter Grid must be completely used in sequential order.
                     ElseIf mCurrIndex(OAPRNT_VPAGE) < mMaxIndex(OAPRNT_VPAGE) And mbVPageBreaking Then
                        mCurrIndex(OAPRNT_VPAGE) += 1
                        mPrintRegion.ColNum = 1
                        'set new region parameters
                        mPrintRegion.ColLeft = mVPages(mCurrIndex(OAPRNT_VPAGE)).LMarg
                        mPrintRegion.Top = mVPages(mCurrIndex(OAPRNT_VPAGE)).TMarg - mPrintRegion.VertOffset
                        mPrintRegion.lngHeight = mVPages(mCurrIndex(OAPRNT_VPAGE)).lngHeight
                        mPrintRegion.Left1 = mPrintRegion.ColLeft - mPrintRegion.HorzOffset + mPrintRegion.FIndent
                        mPrintRegion.Left2 = mPrintRegion.ColLeft - mPrintRegion.HorzOffset + mPrintRegion.LIndent
                        mPrintRegion.lngWidth1 = mPrintRegion.ColWidth - mPrintRegion.RIndent - mPrintRegion.FIndent
                        mPrintRegion.lngWidth2 = mPrintRegion.ColWidth - mPrintRegion.RIndent - mPrintRegion.LIndent
                        mPrintRegion.PrintBlank = mVPages(mCurrIndex(OAPRNT_VPAGE)).PrintBlank
                     Else
                        ' Any other state drops all pending injected commands and leaves the
                        ' region with no height, so the next PrintToRegion reports too little
                        ' space.
                        ResetInject(miInjectCommand)
                        mPrintRegion.lngHeight = 0
                     End If
                  Case OAPRNC_ZN
                     'add a new page to the document and start a new island
                     If miKeepLocation >= 0 Then
                        Seek(mhFile, miKeepLocation)
                        msFileBuffer = ""
                        mPrintRegionSave.Copy(mPrintRegion)
                        mPrintRegionStatusSave.Copy(mPrintRegionStatus)
                        mPrintLineSave.Copy(mPrintLine)
                        For lIndex As Integer = 0 To INJECT_MAX - 1
                           miInjectCommand(lIndex) = miInjectCommandSave(lIndex)
                        Next
                        For lIndex As Integer = 0 To OAINDEX_MAX - 1
                           mCurrIndex(lIndex) = mCurrIndexSave(lIndex)
                        Next
                        mPrintRegionStatus.PType = OAPRNT_TEXT
                        miKeepLocation = -1
                        SetInject(miInjectCommand, OAPRNC_ZN)
                     Else
                        bDone = True
                        mbNewPage = True
                     End If
                  ' ZL acts as ZB with parameter 1. Setting ColNum to ColMax makes an injected ZC
                  ' skip any remaining columns. Run order of the pushes below: in form printing
                  ' ZC, then the optional ZL, then VC; otherwise VP, ZN, VC. Because injected
                  ' commands carry parameter 0, that VP selects virtual page 0 before ZN ends the
                  ' page.
                  Case OAPRNC_ZB, OAPRNC_ZL
                     'end page and begin new page
                     If miPrintCommand = OAPRNC_ZL Then miNumericParam = 1
                     If miKeepLocation >= 0 Then
                        'handle keep together correctly
                        SetInject(miInjectCommand, OAPRNC_ZN)
                     Else
                        mPrintRegion.ColNum = mVPages(mCurrIndex(OAPRNT_VPAGE)).ColMax
                        SetInject(miInjectCommand, OAPRNC_VC)
                        If miNumericParam <> 0 And mbVPageBreaking Then
                           'multi page form printing
                           If Not ((mCurrIndex(OAPRNT_VPAGE) And 1) = 0) And miNumericParam = 3 Or ((mCurrIndex(OAPRNT_VPAGE) And 1) = 0 And miNumericParam = 2) Then
                              SetInject(miInjectCommand, OAPRNC_ZL)
                           End If
                           mPrintRegion.ColNum = mVPages(mCurrIndex(OAPRNT_VPAGE)).ColMax
                           SetInject(miInjectCommand, OAPRNC_ZC)
                        Else
                           SetInject(miInjectCommand, OAPRNC_ZN)
                           SetInject(miInjectCommand, OAPRNC_VP)
                        End If
                     End If
                  Case OAPRNC_ZV
                     'Set VPage breaking on or off
                     If miNumericParam = 0 Then
                        mbVPageBreaking = True
                     Else
                        mbVPageBreaking = False
                     End If
                  ' In the body, MaxLen is the length of the buffered window. A sentence that runs
                  ' past the window returns 4, and ZS is re-injected to finish it after the buffer
                  ' is topped up. Header, footer and template text sits whole in the buffer, so no
                  ' limit applies there.
                  Case OAPRNC_ZS
                     'print a sentence
                     If miNewPageSetup = 0 Then
                        mPrintRegionStatus.MaxLen = msFileBuffer.Length
                     Else
                        mPrintRegionStatus.MaxLen = -1  'If printing page number in fixed citation, MaxLen may not be available.
                     End If
                     iRegionRet = PrintToRegion(uGraphics, mTexts(mCurrIndex(OAPRNT_TEXT)), msFileBuffer, mPrintRegion, mPrintRegionStatus, mbDoPrint)
                     If iRegionRet >= 0 Then
                        'OAPRINT-442 "extra characters" displays at the start of subsequent lines
                        If mPrintRegionStatus.NumChars <= 0 Then
                           ' At least one character is removed even when none were reported, so
                           ' repeated ZS commands always advance through the buffer.
                           msFileBuffer = Mid(msFileBuffer, 2)
                        Else
                           msFileBuffer = Mid(msFileBuffer, mPrintRegionStatus.NumChars + 1)
                        End If
                        mPrintRegion.lngHeight -= (mPrintRegionStatus.NextTop - mPrintRegion.Top)
                        mPrintRegion.Top = mPrintRegionStatus.NextTop
                        ' The next ZS uses the first-line indent only if this one ended on a
                        ' paragraph return.
                        mPrintRegionStatus.bFirstIsFirst = mPrintRegionStatus.bLastWasEOP
                        If iRegionRet = 4 Then
                           'Max length reached; continue the sentence
                           SetInject(miInjectCommand, OAPRNC_ZS)
                        End If
                     End If
                     ' -1 and 1 both mean the text did not fit. ZC is pushed last so it runs first
                     ' and moves to the next column or page; ZS then resumes the same text there.
                     If iRegionRet = -1 Or iRegionRet = 1 Then
                        'Print the rest of the paragraph on the next column or page.
                        SetInject(miInjectCommand, OAPRNC_ZS)
                        SetInject(miInjectCommand, OAPRNC_ZC)
                     End If
                  ' Repeats the print section by rewinding to miPrintSectionStart, the first
                  ' position after BP. miPrintCopyCount starts at 1, so the first ZR met rewinds
                  ' and raises it to 2. On the second pass the count only reaches 1, and execution
                  ' carries on past ZR. With a single ZR the section therefore prints twice, with
                  ' page numbers restarting at 1. The unread buffer is dropped because it belongs
                  ' to the old file position.
                  Case OAPRNC_ZR
                     'start repeated section (do document printing)
                     'Monitor the invocation of the repeat command, execute citation section of print file again for each "copy"
                     miReprintCommandCount += 1
                     If miReprintCommandCount >= miPrintCopyCount Then
                        miPrintCopyCount += 1
                        miReprintCommandCount = 0   'no print copy currently being generated
                        miCurrentPageNumber = 0    'no page number currently known
                        msFileBuffer = ""   'read a new buffer at the new file location
                        'reset the file position to the start of the print section
                        Seek(mhFile, miPrintSectionStart)
                        'start a new page
                        SetInject(miInjectCommand, OAPRNC_ZB)
                     End If
                  Case OAPRNC_ZE
                     'end of file
                     mbPrintIsDone = True
               End Select
         End Select


         'Application.DoEvents keeps the program responsive while printing.
         System.Windows.Forms.Application.DoEvents()
         System.Windows.Forms.Application.DoEvents()
         ' A cancel ends the document; callers use PrintCanceled to tell it from a normal end.
         If mbCancelPrint Then mbPrintIsDone = True
      Loop
PrintNextPage_EXIT:
      On Error Resume Next
      ' Counts every call, including the one that ends the document; the count is read back
      ' through PrintedPageCount.
      mlPrintedPageCount += 1
      PrintNextPage = iRet
      Exit Function
PrintNextPage_ERROR:
      msErrorDescription = "Unable to print page: " & Err.Description
      iRet = -999
      Resume PrintNextPage_EXIT
   End Function

   ''' <summary>
   ''' Lays out one sentence, filling lines from the start of sTextToPrint until a paragraph return,
   ''' a directive, the end of the data or the bottom of the region. Nothing is removed from the
   ''' text: pStatus.NumChars tells the caller how many characters were used, and NextTop where the
   ''' next line would start.
   ''' </summary>
   Private Function PrintToRegion(ByVal g As Graphics, ByRef TextDef As oaPrintText2, ByRef sTextToPrint As String, ByRef pRegion As oaPrintRegion, ByRef pStatus As oaPrintRegionStatus, ByVal bDoPrint As Boolean) As Integer
      'Returns one of the following:
      ' -2     Print area is too narrow
      ' -1     No space for sentence and ignorable
      '  1     No space for sentence; try next page
      '  2     Out of data
      '  3     Next command in area
      '  4     MaxLen reached

      'Define a virtual print area on the page for printing sentences.
      ' This function will print a sentence at a time, and stop processing
      ' when no more of the sentence fits; it then returns status information.
      On Error Resume Next
      Dim iStatus As Integer
      Dim lIndex As Integer, lWidth As Integer
      Dim sTemp As String = ""
      Dim fLineSpacing As Single
      Dim fDescent As Single
      Dim fY1 As Single
      Dim iCharNum As Integer, iCharEndingWhiteSpace As Integer
      Dim iYIncr As Integer, iMaxLines As Integer
      Dim bBreak As Boolean = False, bLongWord As Boolean, bChkFirst As Boolean
      Dim bFirstWord As Boolean, bNothingToPrint As Boolean
      Dim bReduced As Boolean, bCurrentReduced As Boolean
      Dim bAtFirst As Boolean = True
      Dim ST As Single

      Dim sESC As String = Convert.ToChar(27)

      ' A region with no usable width can never hold text, so it is rejected before any measuring.
      If pRegion.lngWidth1 <= 0 OrElse pRegion.lngWidth2 <= 0 Then
         iStatus = OAPRNREG_ERR_INVALID 'Print area is too narrow
         Return iStatus
      End If

      TextDef.GetTextSizeInInches(g)
      'Calculate other vertical variables
      ST = TextDef.FontCellAscent
      fDescent = TextDef.FontCellDescent
      fLineSpacing = TextDef.FontLineSpacing

      ' Not even one line fits in the remaining height.
      If fLineSpacing > pRegion.lngHeight Then
         iStatus = OAPRNREG_ERR_TOOSHORT  'No space for sentence and ignorable; not enough free space
      Else
         pStatus.NextTop = pRegion.Top
         pStatus.NumChars = 0
         pStatus.FirstNumChars = 0
         pStatus.FirstWidth = 0
         pStatus.SecondTop = CType(pRegion.Top + fLineSpacing, Integer)
         pStatus.bLastWasEOP = pStatus.bFirstIsFirst
         ' When continuing a paragraph, leading blanks are skipped and the wrapped-line indent is
         ' used. With FirstLineOnly set, nothing more of the paragraph is drawn.
         If Not pStatus.bFirstIsFirst Then
            bBreak = True  ' If the previous character was not a return, this means that we must do a space and wrap lines
            If pRegion.FirstLineOnly Then
               bReduced = True
            End If
         End If

         ' iMaxLines is the 1-based position where the current line starts; iCharNum is the scan
         ' position.
         fY1 = pRegion.Top
         iMaxLines = 1
         If pStatus.bFirstIsFirst Then
            pRegion.LeftX = pRegion.Left1
            pRegion.lngWidth = pRegion.lngWidth1
         Else
            pRegion.LeftX = pRegion.Left2
            pRegion.lngWidth = pRegion.lngWidth2
         End If

         'char look-through
         Do While iStatus = 0
            'Begin by assuming we will loop through this once printing the entire text block.
            iCharNum = iMaxLines
            iCharEndingWhiteSpace = iCharNum
            bChkFirst = False
            bFirstWord = False
            iYIncr = 0
            bNothingToPrint = False

            'Loop through the characters in the file to locate the next sentence break and its width.
            Dim sChar As String
            Do While Not bChkFirst
               ' Past the end, Mid returns "", which lands in the end-of-data branch below.
               sChar = Mid(sTextToPrint, iCharNum, 1)
               'Break at space or tab if and only if NoWhiteBreak is off; words will not break across lines.
               If sChar = " " OrElse sChar = vbTab Then
                  If pRegion.NoWhiteBreak = 0 Then
                     If bBreak AndAlso iCharNum = iMaxLines Then
                        'A leading space which is the start of the area, probably compensation for a keep together or coming off the end of the previous page.
                        iMaxLines += 1
                        iCharNum += 1
                        Continue Do   'Removes the leading white space and tests again.
                     End If
                     ' The width is measured up to this blank, not including it, so a line breaks
                     ' at the last blank before the text that no longer fits. With NoWhiteBreak
                     ' set, blanks count as ordinary characters, and lines break only at returns,
                     ' at directives or by splitting a word.
                     sTemp = Mid(sTextToPrint, iMaxLines, iCharNum - iMaxLines)
                     lWidth = CType(StringWidthWithTabs(sTemp, g, TextDef.DrawingFont, pRegion.TabPos), Integer)
                     If lWidth >= pRegion.lngWidth Then
                        bChkFirst = True
                        bFirstWord = True
                        Exit Do
                     End If
                     iCharEndingWhiteSpace = iCharNum
                     iCharNum += 1
                     Continue Do
                  End If
               End If
               If sChar = vbCr Then
                  'End of paragraph break; naturally occurring. TextToPrint always ends in a return.
                  If bBreak AndAlso iCharNum = iMaxLines Then
                     'A leading return at the start of the area, caused by position compensation; remove it as above.
                     iMaxLines += 1
                     iCharNum += 1
                     If Mid(sTextToPrint, iCharNum, 1) = vbLf Then
                        iMaxLines += 1
                        iCharNum += 1
                     End If
                     bBreak = False
                  Else
                     bChkFirst = True
                     sTemp = Mid(sTextToPrint, iMaxLines, iCharNum - iMaxLines)
                     lWidth = CType(StringWidthWithTabs(sTemp, g, TextDef.DrawingFont, pRegion.TabPos), Integer)
                     If lWidth >= pRegion.lngWidth Then
                        bFirstWord = True
                     Else
                        bBreak = False
                        ' CR LF counts as two characters consumed; a lone CR counts as one.
                        If Mid(sTextToPrint, iCharNum + 1, 1) = vbLf Then  'Skip the Line Feed too
                           iYIncr = 2
                        Else
                           iYIncr = 1
                        End If
                     End If
                  End If
               ElseIf iCharNum > sTextToPrint.Length Then
                  'The end of this physical line has at least reached the end of data.
                  bChkFirst = True
                  'End of the file physical line or end of data
                  If iMaxLines > sTextToPrint.Length Then
                     bNothingToPrint = True  'No data in file
                     If (pStatus.MaxLen >= 0) AndAlso iCharNum >= pStatus.MaxLen Then  'length of text to print
                        iStatus = OAPRNREG_GOOD_MAXLEN  'Max number of characters have been printed
                     Else
                        iStatus = OAPRNREG_GOOD_ZERO 'No more data
                     End If
                  Else
                     sTemp = Mid(sTextToPrint, iMaxLines, iCharNum - iMaxLines)
                     lWidth = CType(StringWidthWithTabs(sTemp, g, TextDef.DrawingFont, pRegion.TabPos), Integer)
                     If lWidth >= pRegion.lngWidth Then
                        bFirstWord = True  'Word is too big
                     ElseIf (pStatus.MaxLen >= 0) AndAlso iCharNum >= pStatus.MaxLen Then  'length of text to print
                        iStatus = OAPRNREG_GOOD_MAXLEN  'Max number of characters have been printed
                     Else
                        iStatus = OAPRNREG_GOOD_ZERO  'End of current file data
                     End If
                  End If
               ElseIf sChar = sESC Then
                  'Marks a command
                  bChkFirst = True
                  If iCharNum = iMaxLines Then
                     'The first character of file data is a command; this function will not handle it.
                     bNothingToPrint = True
                     iStatus = OAPRNREG_GOOD_ESC
                  Else
                     sTemp = Mid(sTextToPrint, iMaxLines, iCharNum - iMaxLines)
                     lWidth = CType(StringWidthWithTabs(sTemp, g, TextDef.DrawingFont, pRegion.TabPos), Integer)
                     If lWidth >= pRegion.lngWidth Then
                        bFirstWord = True  'Word is too big
                     Else
                        iStatus = OAPRNREG_GOOD_ESC ' Marks a command
                     End If
                  End If
               Else
                  iCharNum += 1
                  ' The buffered window ends here. Returning 4 makes the caller continue the
                  ' sentence once more text is read.
                  If (pStatus.MaxLen >= 0) AndAlso iCharNum >= pStatus.MaxLen Then
                     'Close parameter is on, and can't fit it!
                     bChkFirst = True
                     If iCharNum > iMaxLines Then
                        sTemp = Mid(sTextToPrint, iMaxLines, iCharNum - iMaxLines)
                        lWidth = CType(StringWidthWithTabs(sTemp, g, TextDef.DrawingFont, pRegion.TabPos), Integer)
                        If lWidth >= pRegion.lngWidth Then
                           bFirstWord = True  'Word is too big
                        Else
                           iStatus = OAPRNREG_GOOD_MAXLEN
                        End If
                     Else
                        iStatus = OAPRNREG_GOOD_MAXLEN
                     End If
                  End If
               End If
            Loop

            ' If a word was too long, we want iCharNum to be the position of the
            ' character before the word rather than the position when the word is
            ' determined to be too long i.e. before the last space rather than after.
            If bFirstWord Then
               bBreak = True  ' We know that this is not the first word
               ' and therefore we must show a break before the word
               iCharNum = iCharEndingWhiteSpace
               If iCharNum = iMaxLines Then
                  'Word is larger than one line; break it where it no longer fits.
                  bLongWord = True
                  ' A single word wider than the line is split at the first character that no
                  ' longer fits. Example: if "ABCDE" is too wide but "ABCD" fits, the line prints
                  ' "ABCD" and the next one starts at "E".
                  Do While bLongWord
                     sTemp = Mid(sTextToPrint, iMaxLines, iCharNum - iMaxLines + 1)
                     lWidth = CType(StringWidthWithTabs(sTemp, g, TextDef.DrawingFont, pRegion.TabPos), Integer)
                     If lWidth >= pRegion.lngWidth Then
                        bLongWord = False
                     Else
                        iCharNum += 1
                     End If
                  Loop
               Else
                  iYIncr = 1
               End If
            End If

            If Not bNothingToPrint AndAlso iStatus <> OAPRNREG_GOOD_MAXLEN Then
               ' Lines are drawn only outside a keep-together dry run (PType VPAGE) and when not
               ' suppressed by FirstLineOnly. Layout and character counts update either way.
               If pStatus.PType <> OAPRNT_VPAGE AndAlso Not bReduced Then
                  'Justify individual lines
                  'don't print if first line only is on and 2nd line of text
                  lIndex = pRegion.LeftX
                  If pRegion.Align = TA_RIGHT OrElse pRegion.Align = TA_CENTER Then
                     sTemp = Mid(sTextToPrint, iMaxLines, iCharNum - iMaxLines)
                     lWidth = CType(StringWidthWithTabs(sTemp, g, TextDef.DrawingFont, pRegion.TabPos), Integer)
                     If pRegion.Align = TA_RIGHT Then
                        lIndex += (pRegion.lngWidth - lWidth)
                     Else
                        lIndex += (pRegion.lngWidth - lWidth) \ 2
                     End If
                  End If
                  If pRegion.PrintBlank = 0 Then 'Allows overrides by keepTogether code.
                     If bDoPrint Then
                        sTemp = Mid(sTextToPrint, iMaxLines, iCharNum - iMaxLines)
                        StringPrintWithTabs(sTemp, lIndex, fY1, g, TextDef.DrawingFont, pRegion.TabPos)
                     End If
                  End If
               End If

               If bAtFirst Then
                  bAtFirst = False
                  pStatus.FirstNumChars = iCharNum - iMaxLines + iYIncr
                  sTemp = Mid(sTextToPrint, iMaxLines, iCharNum - iMaxLines)
                  lWidth = CType(StringWidthWithTabs(sTemp, g, TextDef.DrawingFont, pRegion.TabPos), Integer)
                  pStatus.FirstWidth = lWidth
                  pStatus.SecondTop = CType(pRegion.Top + fLineSpacing, Integer)
               End If
               pStatus.NumChars += iCharNum - iMaxLines + iYIncr   'Total number of characters processed to date
               bCurrentReduced = bReduced
               bReduced = False
               If Mid(sTextToPrint, iCharNum, 1) = vbCr Then
                  pStatus.bLastWasEOP = True 'Paragraph return
               Else
                  pStatus.bLastWasEOP = False
                  ' With FirstLineOnly, the following lines of the paragraph are consumed without
                  ' being drawn or taking vertical space.
                  If pRegion.FirstLineOnly Then bReduced = True
               End If

               If Not bCurrentReduced Then

                  pStatus.NextTop = CType(pStatus.NextTop + fLineSpacing, Integer)
               End If

               If iStatus = 0 Then
                  'Save new starting lines for the next line
                  iMaxLines = iCharNum + iYIncr
                  If pStatus.bLastWasEOP Then
                     pRegion.LeftX = pRegion.Left1
                     pRegion.lngWidth = pRegion.lngWidth1
                  Else
                     pRegion.LeftX = pRegion.Left2
                     pRegion.lngWidth = pRegion.lngWidth2
                  End If
                  'Add the line spacing for the next line of text
                  If Not bCurrentReduced Then
                     fY1 += fLineSpacing
                  End If
                  'Test for space at the bottom of the print region to print another line
                  'The region's Top is added back, because page break comparisons need to account for it. OAPRINT-429
                  If fY1 >= pRegion.lngHeight + pRegion.Top - fDescent Then
                     ' No room to print this line on this page.
                     If Mid(sTextToPrint, iMaxLines, 1) = sESC Then
                        iStatus = OAPRNREG_GOOD_ESC ' Marks a command
                     ElseIf Mid(sTextToPrint, iMaxLines, 1) = vbNullChar OrElse iMaxLines > sTextToPrint.Length Then
                        iStatus = OAPRNREG_GOOD_ZERO  'End of current file data
                     Else
                        ' Only this status makes the caller move to the next column or page. A
                        ' directive or the end of the data simply stops the sentence here.
                        iStatus = OAPRNREG_GOOD_TOOHIGH   'No more space on the page
                     End If
                  End If

               End If
            End If
            System.Windows.Forms.Application.DoEvents()
            If mbCancelPrint Then
               ' A cancel reports too little space, so the caller stops laying out text here.
               iStatus = OAPRNREG_ERR_TOOSHORT
            End If
         Loop
      End If
      Return iStatus

   End Function

#End Region

   '*** Standard String Print Routines ***
   Private Function StringWidth(ByVal s As String, ByRef g As Graphics, ByRef f As Font) As Single
      On Error Resume Next
      Dim sngRet As Single = 0.0F
      If Not String.IsNullOrEmpty(s) Then
         ' GenericTypographic adds no padding and leaves trailing spaces out of the width, so
         ' measured widths match what DrawString puts on the page with the same format.
         Using uFormat As StringFormat = New StringFormat(StringFormat.GenericTypographic)
            sngRet = g.MeasureString(s, f, 0, uFormat).Width
         End Using
      End If
      Return sngRet
   End Function

   Private Function StringWidthWithTabs(ByVal s As String, ByRef g As Graphics, ByRef f As Font, ByVal iTabPos As Integer) As Single
      On Error Resume Next
      Dim sngRet As Single = 0.0F
      If Not String.IsNullOrEmpty(s) Then
         Dim sngArray() As Single = Nothing
         Dim iPos As Integer = 0
         Dim iArraySize As Integer = 0
         ' Tab stops are set every iTabPos units out to 1100. SetTabStops takes the distances
         ' between stops, so every entry is iTabPos. Example: iTabPos 100 gives 11 stops, at 100,
         ' 200 and so on up to 1100.
         If iTabPos > 0 AndAlso s.Contains(vbTab) Then
            'Set up the tab array only when needed, IE when tabs are configured in a template and found in a situation to use them.
            iPos = 0
            Do Until iPos >= 1100  'More than enough tabs even with greatly reduced font.
               iPos += iTabPos
               ReDim Preserve sngArray(iArraySize)
               sngArray(iArraySize) = iTabPos
               iArraySize += 1
            Loop
         End If
         If iArraySize > 0 Then
            Using uFormat As StringFormat = New StringFormat(StringFormat.GenericTypographic)
               uFormat.SetTabStops(0, sngArray)
               sngRet = g.MeasureString(s, f, 0, uFormat).Width
            End Using
         Else
            'No tabs exist in the string.
            sngRet = StringWidth(s, g, f)
         End If
      End If
      Return sngRet
   End Function

   Private Sub StringPrint(ByVal s As String, ByVal x As Single, ByVal y As Single, ByRef g As Graphics, ByRef f As Font)
      On Error Resume Next
      If Not String.IsNullOrEmpty(s) Then
         Using uFormat As StringFormat = New StringFormat(StringFormat.GenericTypographic)
            Using uPen As New SolidBrush(Color.Black)
               g.DrawString(s, f, uPen, x, y, uFormat)
            End Using
         End Using
      End If
   End Sub

   Private Sub StringPrintWithTabs(ByVal s As String, ByVal x As Single, ByVal y As Single, ByRef g As Graphics, ByRef f As Font, ByVal iTabPos As Integer)
      On Error Resume Next
      If Not String.IsNullOrEmpty(s) Then
         Dim sngArray() As Single = Nothing
         Dim iPos As Integer
         Dim iArraySize As Integer = 0
         ' Builds the same stops as StringWidthWithTabs, so a line's drawn width matches its
         ' measured width.
         If iTabPos > 0 Then
            If s.Contains(vbTab) Then
               'Set up the tab array only when needed, IE when tabs are configured in a template and found in a situation to use them.
               iPos = 0
               Do Until iPos >= 1100  'More than enough tabs even with greatly reduced font.
                  iPos += iTabPos
                  ReDim Preserve sngArray(iArraySize)
                  sngArray(iArraySize) = iTabPos
                  iArraySize += 1
               Loop
            End If
         End If
         If iArraySize > 0 Then
            Using uFormat As StringFormat = New StringFormat(StringFormat.GenericTypographic)
               uFormat.SetTabStops(0, sngArray)
               Using uPen As New SolidBrush(Color.Black)
                  g.DrawString(s, f, uPen, x, y, uFormat)
               End Using
            End Using
         Else
            'No tabs exist in the string.
            StringPrint(s, x, y, g, f)
         End If
      End If
   End Sub

   Private Sub DrawOALine(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal sglWidth As Single, ByRef g As Graphics)
      On Error Resume Next
      If x1 = x2 Then
         If y2 > y1 Then
            'Adjust MS rounding behavior, where each point is in the center of a pixel.
            y2 -= 1
         ElseIf y2 < y1 Then
            y2 += 1
         End If
      ElseIf y1 = y2 Then
         If x2 > x1 Then
            x2 -= 1
         ElseIf x2 < x1 Then
            x2 += 1
         End If
      End If
      ' Widths of 1 or less use the default pen, one unit wide.
      If sglWidth <= 1 Then
         Using uPen As Pen = New Pen(Color.Black)
            g.DrawLine(uPen, x1, y1, x2, y2)
         End Using
      Else
         Using uPen As Pen = New Pen(Color.Black, sglWidth)
            g.DrawLine(uPen, x1, y1, x2, y2)
         End Using
      End If
   End Sub
   Private Sub DrawOARectNoFill(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal sglWidth As Single, ByRef g As Graphics)
      On Error Resume Next
      If sglWidth <= 1 Then
         Using uPen As Pen = New Pen(Color.Black)
            ' DrawRectangle takes a width and height, so the end point is turned into a size.
            g.DrawRectangle(uPen, x1, y1, x2 - x1, y2 - y1)
         End Using
      Else
         Using uPen As Pen = New Pen(Color.Black, sglWidth)
            g.DrawRectangle(uPen, x1, y1, x2 - x1, y2 - y1)
         End Using
      End If
   End Sub

   ''' <summary>
   ''' An index below 0 or above the declared maximum selects item 0 instead of failing.
   ''' </summary>
   Private Sub SetCurrIndex(ByVal OAType As Integer, ByVal lIndex As Integer)
      'Set the current index
      On Error Resume Next
      If lIndex < 0 OrElse lIndex > mMaxIndex(OAType) Then
         mCurrIndex(OAType) = 0
      Else
         mCurrIndex(OAType) = lIndex
      End If
   End Sub
   ''' <summary>
   ''' A negative maximum is stored as 0.
   ''' </summary>
   Private Sub SetMaxIndex(ByVal OAType As Integer, ByVal lIndex As Integer)
      'Set the maximum index
      On Error Resume Next
      If lIndex < 0 Then
         mMaxIndex(OAType) = 0
      Else
         mMaxIndex(OAType) = lIndex
      End If
   End Sub

   ''' <summary>
   ''' Pushes onto the front of the four-slot queue, so the command pushed last runs first. Example:
   ''' SetInject(ZS) then SetInject(ZC) runs ZC, then ZS. A push while all four slots are full
   ''' discards slot 3, the command that would have run last.
   ''' </summary>
   Private Sub SetInject(ByRef lngInjectCommand() As Integer, ByVal lngCommand As Integer)
      On Error Resume Next
      For lIndex As Integer = INJECT_MAX - 1 To 1 Step -1
         lngInjectCommand(lIndex) = lngInjectCommand(lIndex - 1)
      Next
      lngInjectCommand(0) = lngCommand
   End Sub
   ''' <summary>
   ''' OAPRNC_INVALID marks an empty slot; only slots 0 to 3 are used.
   ''' </summary>
   Private Sub ResetInject(ByRef lngInjectCommand() As Integer)
      On Error Resume Next
      For lIndex As Integer = 0 To INJECT_MAX - 1
         lngInjectCommand(lIndex) = OAPRNC_INVALID
      Next lIndex
   End Sub

   '*** Print Routine Utilities ***

   Private Sub HeaderToPrnReg(ByRef hd As oaPrintHeader, ByRef PrnReg As oaPrintRegion)
      'hd is a oaPrintHeader object
      On Error Resume Next
      ' A header is laid out as a single column with no tab stops and no right indent, left
      ' aligned, with first-line-only and no-white-break off. It keeps the header's PrintBlank.
      With PrnReg
         .LeftX = hd.LMarg - .HorzOffset
         .Left1 = .LeftX
         .Left2 = .LeftX
         .lngWidth = hd.lngWidth
         .lngWidth1 = .lngWidth
         .lngWidth2 = .lngWidth
         .Top = hd.TMarg - .VertOffset
         .lngHeight = hd.lngHeight
         .RIndent = 0
         .ColNum = 1
         .ColLeft = .LeftX
         .ColWidth = .lngWidth
         .ColSpace = 0
         .TabPos = 0
         .Align = OAPRNALIGN_LEFT
         .FirstLineOnly = 0
         .NoWhiteBreak = 0
         .PrintBlank = hd.PrintBlank
      End With
   End Sub
   Private Sub FooterToPrnReg(ByRef ft As oaPrintFooter, ByRef PrnReg As oaPrintRegion)
      'ft is a oaPrintFooter object
      On Error Resume Next
      ' A footer is laid out as a single column with no tab stops and no right indent, left
      ' aligned, with first-line-only and no-white-break off. It keeps the footer's PrintBlank.
      With PrnReg
         .LeftX = ft.LMarg - .HorzOffset
         .Left1 = .LeftX
         .Left2 = .LeftX
         .lngWidth = ft.lngWidth
         .lngWidth1 = .lngWidth
         .lngWidth2 = .lngWidth
         .Top = ft.TMarg - .VertOffset
         .lngHeight = ft.lngHeight
         .RIndent = 0
         .ColNum = 1
         .ColLeft = .LeftX
         .ColWidth = .lngWidth
         .ColSpace = 0
         .TabPos = 0
         .Align = OAPRNALIGN_LEFT
         .FirstLineOnly = 0
         .NoWhiteBreak = 0
         .PrintBlank = ft.PrintBlank
      End With
   End Sub

   ''' <summary>
   ''' Copies at most MaxLen characters, cut at the first ESC or null; SourceStr itself is not
   ''' changed.
   ''' </summary>
   Private Sub GetPrnText(ByVal SourceStr As String, ByVal MaxLen As Integer, ByRef DestStr As String)
      'Obtains the raw printed text (from the PRN file), up to the next command or null.
      On Error Resume Next
      Dim varposition As Integer

      If SourceStr.Length > MaxLen Then
         DestStr = SourceStr.Substring(0, MaxLen)
      Else
         DestStr = SourceStr
      End If

      varposition = DestStr.IndexOf(Convert.ToChar(27))
      If varposition >= 0 Then
         DestStr = DestStr.Substring(0, varposition)
      End If

      varposition = DestStr.IndexOf(vbNullChar)
      If varposition >= 0 Then
         DestStr = DestStr.Substring(0, varposition)
      End If
   End Sub

   ''' <summary>
   ''' Example: ESC,"V","P","1","2"," " gives lngCommand (21 * 100 + 15) = 2115, which is OAPRNC_VP,
   ''' with lngNParam 12, and returns 6, the position of the space. Callers keep only what follows
   ''' that position, so the space goes too. A parameter must end at a space or at the end of the
   ''' string, since every other character, letters included, is added in as a digit.
   ''' </summary>
   Private Function GetCommand(ByRef PrnStr As String, ByRef lngCommand As Integer, ByRef lngNParam As Integer) As Integer
      'Find end of Printing Directive.
      'Find its numeric parameter.
      'Return: Position in PrnStr just after the coded parameters.
      'PrnStr must start with an ESC.
      'Directives have the form:
      ' "<ESC><C1><C2><NumParam>"   (NumParam is an optional integer string)
      '      Unused characters are spaces
      ' C1 and C2 are uppercase letters with the encoding:
      '    lngCommand = [C1 - "A"] * 100 + [C2 - "A"]
      'PrnStr will normally also contain other symbols or characters
      ' representing actual print data; these are returned unchanged.
      On Error Resume Next
      Dim iIndex As Integer, iDig As Integer
      Dim iLetA As Integer = Asc("A")
      Dim bNeg As Boolean, sStr As String

      iDig = Asc(Mid(PrnStr, 2, 1))
      iIndex = Asc(Mid(PrnStr, 3, 1))
      lngCommand = (iDig - iLetA) * 100 + iIndex - iLetA
      lngNParam = 0
      iIndex = 4
      sStr = Mid(PrnStr, iIndex, 1)
      If sStr <> " " Then
         bNeg = False
         If sStr = "-" Then
            'Numeric parameter is negative.
            iIndex = 5
            bNeg = True
            sStr = Mid(PrnStr, iIndex, 1)
         End If
         Do Until sStr = " " OrElse sStr.Length = 0 OrElse lngNParam >= Integer.MaxValue
            lngNParam = lngNParam * 10 + Asc(sStr) - Asc("0")
            iIndex += 1
            sStr = Mid(PrnStr, iIndex, 1)
         Loop
         If bNeg Then lngNParam = -lngNParam
      End If
      GetCommand = iIndex
   End Function
   Private Sub DoPageNumbers(ByRef lngPageNum As Integer, ByRef PrnStr As String)
      On Error Resume Next
      Dim lngCommand As Integer, lngNParam As Integer, iPos As Integer, iLngth As Integer
      Dim sESC As String = Convert.ToChar(27)

      ' Every ZP directive is replaced by the page number, and all other directives are kept. The
      ' search resumes after the ESC just handled, and an inserted number never contains an ESC.
      iPos = PrnStr.IndexOf(sESC)
      Do While iPos >= 0
         'Found ESC
         iLngth = GetCommand(PrnStr.Substring(iPos), lngCommand, lngNParam)
         If lngCommand = OAPRNC_ZP Then
            'Print page number within sentence.
            PrnStr = PrnStr.Substring(0, iPos) & (lngPageNum + lngNParam).ToString & PrnStr.Substring(iPos + iLngth)
         End If
         iPos = PrnStr.IndexOf(sESC, iPos + 1)
      Loop
   End Sub

#Region "Print Command Codes"

   'Constants for PrintType
   Private Const OAPRNT_VPAGE As Integer = 0
   Private Const OAPRNT_TEXT As Integer = 1
   Private Const OAPRNT_HEADER As Integer = 2
   Private Const OAPRNT_FOOTER As Integer = 3

   Const OAPRN_SEC_DECLARE As Integer = 0
   Const OAPRN_SEC_SETUP As Integer = 1
   Const OAPRN_SEC_TEMPLATE As Integer = 2
   Const OAPRN_SEC_PRINT As Integer = 3

   Private Const OAPRNC_BS As Integer = 118 'begin setup
   Private Const OAPRNC_BT As Integer = 119 'begin template
   Private Const OAPRNC_BP As Integer = 115 'begin print data
   Private Const OAPRNC_FN As Integer = 513 'number of footers declare
   Private Const OAPRNC_FI As Integer = 508 'setup footer item
   Private Const OAPRNC_FE As Integer = 504 'end setup footer
   Private Const OAPRNC_FL As Integer = 511 'footer left string
   Private Const OAPRNC_FC As Integer = 502 'footer center string
   Private Const OAPRNC_FR As Integer = 517 'footer right string
   Private Const OAPRNC_FB As Integer = 501
   Private Const OAPRNC_FA As Integer = 500
   Private Const OAPRNC_GF As Integer = 605
   Private Const OAPRNC_GH As Integer = 607
   Private Const OAPRNC_GW As Integer = 622
   Private Const OAPRNC_GR As Integer = 617
   Private Const OAPRNC_GA As Integer = 600
   Private Const OAPRNC_GX As Integer = 623
   Private Const OAPRNC_GY As Integer = 624
   Private Const OAPRNC_GC As Integer = 602
   Private Const OAPRNC_GP As Integer = 615
   Private Const OAPRNC_GQ As Integer = 616
   Private Const OAPRNC_HN As Integer = 713
   Private Const OAPRNC_HI As Integer = 708
   Private Const OAPRNC_HE As Integer = 704
   Private Const OAPRNC_HL As Integer = 711
   Private Const OAPRNC_HC As Integer = 702
   Private Const OAPRNC_HR As Integer = 717
   Private Const OAPRNC_HB As Integer = 701
   Private Const OAPRNC_HA As Integer = 700
   Private Const OAPRNC_IL As Integer = 811 'left indent
   Private Const OAPRNC_IR As Integer = 817 'right indent
   Private Const OAPRNC_IF As Integer = 805 'first line indent
   Private Const OAPRNC_ID As Integer = 803
   Private Const OAPRNC_JL As Integer = 911 'align left
   Private Const OAPRNC_JR As Integer = 917 'align right
   Private Const OAPRNC_JC As Integer = 902 'align center
   Private Const OAPRNC_KS As Integer = 1018
   Private Const OAPRNC_KE As Integer = 1004
   Private Const OAPRNC_LS As Integer = 1118
   Private Const OAPRNC_LE As Integer = 1104
   Private Const OAPRNC_LO As Integer = 1114
   Private Const OAPRNC_LX As Integer = 1123
   Private Const OAPRNC_LY As Integer = 1124
   Private Const OAPRNC_LW As Integer = 1122
   Private Const OAPRNC_LA As Integer = 1100
   Private Const OAPRNC_LB As Integer = 1101
   Private Const OAPRNC_LI As Integer = 1108
   Private Const OAPRNC_LD As Integer = 1103
   Private Const OAPRNC_LL As Integer = 1111
   Private Const OAPRNC_LM As Integer = 1112
   Private Const OAPRNC_LR As Integer = 1117
   Private Const OAPRNC_LC As Integer = 1102
   Private Const OAPRNC_ML As Integer = 1211 'left margin
   Private Const OAPRNC_MR As Integer = 1217 'right margin
   Private Const OAPRNC_MW As Integer = 1222 'width
   Private Const OAPRNC_MT As Integer = 1219 'top margin
   Private Const OAPRNC_MB As Integer = 1201 'bottom margin
   Private Const OAPRNC_MH As Integer = 1207 'height
   Private Const OAPRNC_MX As Integer = 1223 'grid columns
   Private Const OAPRNC_MY As Integer = 1224 'grid rows
   Private Const OAPRNC_MZ As Integer = 1225 'grid indents
   Private Const OAPRNC_MG As Integer = 1206 'grid end and start calc
   Private Const OAPRNC_TN As Integer = 1913
   Private Const OAPRNC_TI As Integer = 1908
   Private Const OAPRNC_TP As Integer = 1915
   Private Const OAPRNC_TE As Integer = 1904
   Private Const OAPRNC_TB As Integer = 1901
   Private Const OAPRNC_TC As Integer = 1902
   Private Const OAPRNC_TS As Integer = 1918
   Private Const OAPRNC_TO As Integer = 1914
   Private Const OAPRNC_TU As Integer = 1920
   Private Const OAPRNC_TF As Integer = 1905
   Private Const OAPRNC_VN As Integer = 2113
   Private Const OAPRNC_VI As Integer = 2108
   Private Const OAPRNC_VP As Integer = 2115
   Private Const OAPRNC_VE As Integer = 2104
   Private Const OAPRNC_VC As Integer = 2102
   Private Const OAPRNC_VS As Integer = 2118
   Private Const OAPRNC_VF As Integer = 2105
   Private Const OAPRNC_VW As Integer = 2122
   Private Const OAPRNC_VB As Integer = 2101
   Private Const OAPRNC_VA As Integer = 2100
   Private Const OAPRNC_XD As Integer = 2303
   Private Const OAPRNC_XM As Integer = 2312
   Private Const OAPRNC_XY As Integer = 2324
   Private Const OAPRNC_ZP As Integer = 2515
   Private Const OAPRNC_ZT As Integer = 2519 'tab position
   Private Const OAPRNC_ZC As Integer = 2502
   Private Const OAPRNC_ZN As Integer = 2513
   Private Const OAPRNC_ZS As Integer = 2518
   Private Const OAPRNC_ZE As Integer = 2504
   Private Const OAPRNC_ZB As Integer = 2501
   Private Const OAPRNC_ZL As Integer = 2511
   Private Const OAPRNC_ZV As Integer = 2521
   Private Const OAPRNC_ZR As Integer = 2517
   Private Const OAPRNC_INVALID As Integer = 5000 'no command pending

#End Region

   Private Const TA_LEFT As Integer = 0
   Private Const TA_RIGHT As Integer = 2
   Private Const TA_CENTER As Integer = 6

   Private Const OAPRNALIGN_LEFT As Integer = TA_LEFT
   Private Const OAPRNALIGN_RIGHT As Integer = TA_RIGHT
   Private Const OAPRNALIGN_CENTER As Integer = TA_CENTER

   'Constants for NewPage
   Private Const OAPRN_NPSETUP_HL As Integer = 1
   Private Const OAPRN_NPSETUP_HC As Integer = 2
   Private Const OAPRN_NPSETUP_HR As Integer = 3
   Private Const OAPRN_NPSETUP_FL As Integer = 4
   Private Const OAPRN_NPSETUP_FC As Integer = 5
   Private Const OAPRN_NPSETUP_FR As Integer = 6
   Private Const OAPRN_NPSETUP_TEMPLATE As Integer = 7

   'Constants for NewPageStatus
   Private Const OAPRN_NPSTATUS_START As Integer = 1
   Private Const OAPRN_NPSTATUS_PRINT As Integer = 2

   'Constants for PrintToRegion function call return value
   Private Const OAPRNREG_ERR_TOOSHORT As Integer = -1  'No space for sentence and ignorable
   Private Const OAPRNREG_ERR_INVALID As Integer = -2   'Print area is too narrow
   Private Const OAPRNREG_GOOD_TOOHIGH As Integer = 1   'Text does not fit in print area.
   Private Const OAPRNREG_GOOD_ZERO As Integer = 2      'Ran out of printable data
   Private Const OAPRNREG_GOOD_ESC As Integer = 3       'Marks a print command
   Private Const OAPRNREG_GOOD_MAXLEN As Integer = 4    'Max number of characters have been printed

#Region "Print File Variables"

   ' other globals
   Dim mbDoPrint As Boolean
   Dim msFileName As String
   Dim mhFile As Integer
   Dim mbFileIsOpen As Boolean
   Dim mbPrintIsDone As Boolean

   ' Print Document Data
   Dim msHeaderBuf As String
   Dim msFooterBuf As String

   Private mbNewPage As Boolean
   Private miSection As Integer
   Private miInitType As Integer
   Private mHeaders() As oaPrintHeader
   Private mFooters() As oaPrintFooter
   Private mTexts() As oaPrintText2
   Private mVPages() As oaPrintVPage
   Private msTemplateCommands As String
   Private miTemplateStart As Integer, miTemplateEnd As Integer
   Private miPrintCommand As Integer, miNumericParam As Integer
   Private miInjectCommand() As Integer, miInjectCommandSave() As Integer

#End Region

End Class  'QUAVABEXPrintDocument
End Namespace
