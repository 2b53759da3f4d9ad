' Drives printing of phone book data: one contact, a search result, the on-screen listing,
' categories, custom merge fields, folder trees, or caller-supplied review text. Each public Print
' method resets the shared fields, stores its inputs and mode, then runs MyWizard (or MyPrintText
' for review text), and afterwards logs the run if it succeeded. MyWizard loads saved settings and
' print formats, shows the wizard form, saves the choices, finds the chosen format and passes it
' to MyPrintPB, which maps the mode to a PSTOP code for MyPrintWithStopForm. That routine shows a
' stop form, has a mode-specific routine write an escape-coded print file, and hands the file to a
' print document. Failures come back as nonzero codes, with the text in ErrorDescription.
Namespace QUAVABEX
''' <summary>
''' Per-call state lives in fields, so one instance runs one print at a time; every public entry
''' point overwrites the fields the shared private routines read before it calls them.
''' </summary>
Public Class AccPrintPBWizard20
        'enums applicable to PB Wizard printing
    Private Const PSTOP_PRNListingOnScreen As Integer = 4
    ''' <summary>
    ''' These PSTOP codes select the file-writing routine in MyPrintWithStopForm; MyPrintPB maps
    ''' each wizard mode to one of them, and PSTOP_PrintText is used only by MyPrintText.
    ''' </summary>
    Private Const PSTOP_PrintText As Integer = 5
    Private Const PSTOP_PRNENTRIES As Integer = 6
    Private Const PSTOP_PRNCAT As Integer = 8
    Private Const PSTOP_PRNMERGE As Integer = 9
    Private Const PSTOP_PRNENTRY As Integer = 11
    Private Const PSTOP_PRNALLFOLDERS As Integer = 19

    ''' <summary>
    ''' Selects both the saved settings mode and the file-writing routine; each public Print method
    ''' stores it in mPrintPBWizardMode, and MyWizard, MyPrintPB and MyPrintText branch on it.
    ''' ReviewContact is printed through MyPrintText rather than the wizard form.
    ''' </summary>
    Public Enum AccPrintPBWizardModeEnum
        Contact = 0
        SearchResult = 1
        ListingOnScreen = 3
        Categories = 4
        MergeFields = 5
        AllFolders = 7
        ReviewContact = 8
    End Enum
    ''' <summary>
    ''' Contact currently being formatted: MyPrintPBGetEntryWizNet loads it for each entry and
    ''' MyPrintContactDataNet reads it, so the two must be called in that order for every entry.
    ''' </summary>
    Private mContact As DorvaZa.Contact.EditGetResult
    ''' <summary>
    ''' Folders that hold mContact, filled by LoadContactFolders only when folder printing is on; it
    ''' is cleared before each load so a failed load prints no folders from the previous contact.
    ''' </summary>
    Private mContactFolderCache As DorvaZa.FolderCache.Cache
    ''' <summary>
    ''' Cleared by each public entry method and filled by whichever step fails first; later steps
    ''' only run while the return code is 0, so the first failure's text is what the caller sees.
    ''' </summary>
    Private msErrorDescription As String
    Private Const mcFolderIndent As String = "        "    'used in all device folder printing



    ''' <summary>
    ''' Must be set before MyWizard or MyPrintText runs; both pick the settings mode from it, and
    ''' MyPrintPB picks the print routine from it.
    ''' </summary>
    Private mPrintPBWizardMode As AccPrintPBWizardModeEnum
    Private mParentForm As DbmainFrm   'the parent Form just to parent message boxes if necessary
    'mContact is the contact printed with mode Contact while mSearchResult was used for other modes
    Private mSearchResult As AccPBSearchResult   ' the search result class
    ''' <summary>
    ''' Supplies the column count for the listing and the current sort order used for alpha
    ''' grouping; when it is Nothing, MyPBEOptInit treats the data as unsorted.
    ''' </summary>
    Private mSRDisplay As AccPBSRDisplay

    ''' <summary>
    ''' The single contact printed in Contact mode; MyPrintContactsWizNet uses it when called with
    ''' bUseEntryID True.
    ''' </summary>
    Private msEntryID As String
    Private msUserID As String
    ''' <summary>
    ''' Folder roots for AllFolders mode; the wizard form receives it so the user can pick roots,
    ''' and MyPrintAllFoldersWizNet walks it.
    ''' </summary>
    Private mFolderCacheNet As DorvaZa.FolderCache.Cache
    ''' <summary>
    ''' Category list printed in Categories mode, and also used to turn merge selections into field
    ''' names in MergeFields mode.
    ''' </summary>
    Private mCategoryCache As DorvaZa.CatCache.CacheListResult
    ''' <summary>
    ''' Field list handed to AccPBFieldName.GetFieldName when merge field selections are turned into
    ''' names.
    ''' </summary>
    Private mFields As DorvaZa.FieldList.ContactEditListResult

    Private msUniqueFolderID As String    'used for other record out folder printing
    ''' <summary>
    ''' Review text printed by MyPrintText; PrintReviewContact sets it.
    ''' </summary>
    Private msPrintText As String
    ''' <summary>
    ''' Reset to False by each public entry method and set only after a print finished without error
    ''' or cancel, so LogPrintPBActivity logs only this call's successful run.
    ''' </summary>
    Private mbPrintSuccess As Boolean
    ''' <summary>
    ''' Format and printer summary written with the success flag and added to the log entry.
    ''' </summary>
    Private msPrintSuccessInfo As String


    ''' <summary>
    ''' Returns 0 on success and also when the user closes the wizard without printing; a nonzero
    ''' code means failure and ErrorDescription holds the text. Fields not used in Contact mode are
    ''' set to Nothing so data from a previous call on this instance cannot reach the print
    ''' routines.
    ''' </summary>
    Public Function PrintContact(ByVal uParentForm As DbmainFrm, ByVal uFields As DorvaZa.FieldList.ContactEditListResult, ByVal sEntryID As String, ByVal sUserID As String) As Integer
        'Print the contact with the specified EntryID
        On Error GoTo L1
        msErrorDescription = ""
        mbPrintSuccess = False
        mParentForm = uParentForm
        mSearchResult = Nothing
        mSRDisplay = Nothing
        mFolderCacheNet = Nothing
        mCategoryCache = Nothing
        mFields = uFields
        msEntryID = sEntryID
        msUserID = sUserID
        mPrintPBWizardMode = AccPrintPBWizardModeEnum.Contact
        ' MyWizard relies on the mode and the fields assigned above, so these assignments must
        ' come first.
        Dim iRC As Integer = MyWizard()
        ' Logging comes after MyWizard so mbPrintSuccess reflects this run; nothing is logged on
        ' cancel or failure.
        LogPrintPBActivity(NameOf(AccPrintPBWizardModeEnum.Contact), $"EntryID={sEntryID}")
' Normal flow falls through here; the error path resumes here after setting the description and
' code, and On Error Resume Next keeps the return itself from raising again.
L0:
        On Error Resume Next
        Return iRC
L1:
        msErrorDescription = $"Unable to print the contact: {Err.Description}"
        iRC = -2341
        Resume L0
    End Function
    ''' <summary>
    ''' The search result and its display are kept by reference in fields; the result's contact
    ''' count is shown on the wizard form, and its entry IDs drive the per-contact loop in
    ''' MyPrintContactsWizNet.
    ''' </summary>
    Public Function PrintSearchResult(ByVal uParentForm As DbmainFrm, ByRef uSearchResult As AccPBSearchResult, ByRef uSRDisplay As AccPBSRDisplay, ByVal uFields As DorvaZa.FieldList.ContactEditListResult, ByVal sUserID As String) As Integer
        'Print the SearchResult records with the specified uSearchResult and uSRDisplay
        On Error GoTo L1
        msErrorDescription = ""
        mbPrintSuccess = False
        mParentForm = uParentForm
        mSearchResult = uSearchResult
        mSRDisplay = uSRDisplay
        mFolderCacheNet = Nothing
        mCategoryCache = Nothing
        mFields = uFields
        msEntryID = ""
        msUserID = sUserID
        mPrintPBWizardMode = AccPrintPBWizardModeEnum.SearchResult
        Dim iRC As Integer = MyWizard()
        ' ContactCount is read after printing; the entry is written only when the print succeeded.
        LogPrintPBActivity(NameOf(AccPrintPBWizardModeEnum.SearchResult), $"ContactCount={mSearchResult.ContactCount}")
L0:
        On Error Resume Next
        Return iRC
L1:
        msErrorDescription = $"Unable to print the search result: {Err.Description}"
        iRC = -2342
        Resume L0
    End Function
    ''' <summary>
    ''' Prints the rows and columns as they appear in the search result display, so uSRDisplay must
    ''' be set: MyPrintListingOnScreen reads its ColumnCount.
    ''' </summary>
    Public Function PrintListingOnScreen(ByVal uParentForm As DbmainFrm, ByRef uSearchResult As AccPBSearchResult, ByRef uSRDisplay As AccPBSRDisplay, ByVal sUserID As String) As Integer
        'Print the Listing On Screen with the specified uSearchResult and uSRDisplay
        On Error GoTo L1
        msErrorDescription = ""
        mbPrintSuccess = False
        mParentForm = uParentForm
        mSearchResult = uSearchResult
        mSRDisplay = uSRDisplay
        mFolderCacheNet = Nothing
        mCategoryCache = Nothing
        mFields = Nothing
        msEntryID = ""
        msUserID = sUserID
        mPrintPBWizardMode = AccPrintPBWizardModeEnum.ListingOnScreen
        Dim iRC As Integer = MyWizard()
        LogPrintPBActivity(NameOf(AccPrintPBWizardModeEnum.ListingOnScreen), $"ContactCount={mSearchResult.ContactCount}")
L0:
        On Error Resume Next
        Return iRC
L1:
        msErrorDescription = $"Unable to print the Listing On Screen: {Err.Description}"
        iRC = -2344
        Resume L0
    End Function

    ''' <summary>
    ''' Categories come from the cache passed in, not from a new request, so the printed list
    ''' matches what the caller already holds.
    ''' </summary>
    Public Function PrintCategories(ByVal uParentForm As DbmainFrm, ByVal uCategoryCache As DorvaZa.CatCache.CacheListResult, ByVal sUserID As String) As Integer
        'Print all of the categories
        On Error GoTo L1
        msErrorDescription = ""
        mbPrintSuccess = False
        mParentForm = uParentForm
        mSearchResult = Nothing
        mSRDisplay = Nothing
        mFolderCacheNet = Nothing
        mCategoryCache = uCategoryCache
        mFields = Nothing
        msEntryID = ""
        msUserID = sUserID
        mPrintPBWizardMode = AccPrintPBWizardModeEnum.Categories
        Dim iRC As Integer = MyWizard()
        Dim iCount As Integer
        ' The null-conditional chain yields Nothing when the cache or its list is missing, and the
        ' If treats that as False, so iCount stays 0 and the log shows CategoryCount=0.
        If uCategoryCache?.CatList?.Count > 0 Then
            iCount = uCategoryCache.CatList.Count
        End If
        LogPrintPBActivity(NameOf(AccPrintPBWizardModeEnum.Categories), $"CategoryCount={iCount}")
L0:
        On Error Resume Next
        Return iRC
L1:
        msErrorDescription = $"Unable to print the Categories: {Err.Description}"
        iRC = -2345
        Resume L0
    End Function
    ''' <summary>
    ''' Takes the field list and category cache because MyPrintCustMergeWiz resolves each merge
    ''' selection to a field name through mFields and mCategoryCache; mSRDisplay is cleared, so the
    ''' sort flags set in MyPBEOptInit are all False.
    ''' </summary>
    Public Function PrintMergeFields(ByVal uParentForm As DbmainFrm, ByVal uSearchResult As AccPBSearchResult, ByVal uFields As DorvaZa.FieldList.ContactEditListResult, ByRef uCategoryCache As DorvaZa.CatCache.CacheListResult, ByVal sUserID As String) As Integer
        'Print all of the custom merge fields
        'the custom merge fields are PB records in the CustomMerge format
        'in field 1 of those records is the field# of the merge field
        On Error GoTo L1
        msErrorDescription = ""
        mbPrintSuccess = False
        mParentForm = uParentForm
        mSearchResult = uSearchResult
        mSRDisplay = Nothing
        mFolderCacheNet = Nothing
        mCategoryCache = uCategoryCache
        mFields = uFields
        msEntryID = ""
        msUserID = sUserID
        mPrintPBWizardMode = AccPrintPBWizardModeEnum.MergeFields
        Dim iRC As Integer = MyWizard()
        LogPrintPBActivity(NameOf(AccPrintPBWizardModeEnum.MergeFields), "")
L0:
        On Error Resume Next
        Return iRC
L1:
        msErrorDescription = $"Unable to print the Merge Fields: {Err.Description}"
        iRC = -2346
        Resume L0
    End Function
    ''' <summary>
    ''' The wizard form receives mFolderCacheNet so the user can choose root folders; their IDs come
    ''' back through the settings object and only those roots are printed.
    ''' </summary>
    Public Function PrintAllFolders(ByVal uParentForm As DbmainFrm, ByVal uFolderCacheNet As DorvaZa.FolderCache.Cache, ByVal sUserID As String) As Integer
        'print all of the folders in the folder cache
        On Error GoTo L1
        msErrorDescription = ""
        mbPrintSuccess = False
        mParentForm = uParentForm
        mSearchResult = Nothing
        mSRDisplay = Nothing
        mFolderCacheNet = uFolderCacheNet
        mCategoryCache = Nothing
        mFields = Nothing
        msEntryID = ""
        msUserID = sUserID
        mPrintPBWizardMode = AccPrintPBWizardModeEnum.AllFolders
        Dim iRC As Integer = MyWizard()
        LogPrintPBActivity(NameOf(AccPrintPBWizardModeEnum.AllFolders), "")
L0:
        On Error Resume Next
        Return iRC
L1:
        msErrorDescription = $"Unable to print All Folders: {Err.Description}"
        iRC = -2348
        Resume L0
    End Function

    ''' <summary>
    ''' Prints caller-supplied text rather than phone book records: it calls MyPrintText instead of
    ''' MyWizard, so no print format is chosen and the text goes into the print file as given.
    ''' </summary>
    Public Function PrintReviewContact(ByVal uParentForm As DbmainFrm, ByVal sPrintText As String, ByVal sUserID As String) As Integer
        'print the Printed Review Contact
        On Error GoTo L1
        msErrorDescription = ""
        mParentForm = uParentForm
        mSearchResult = Nothing
        mSRDisplay = Nothing
        mFolderCacheNet = Nothing
        mCategoryCache = Nothing
        mFields = Nothing
        mbPrintSuccess = False
        msPrintText = sPrintText
        msUserID = sUserID
        mPrintPBWizardMode = AccPrintPBWizardModeEnum.ReviewContact
        ' MyPrintText sets mbPrintSuccess and msPrintSuccessInfo itself, so the log below works as
        ' for the other modes.
        Dim iRC As Integer = MyPrintText()
        LogPrintPBActivity(NameOf(AccPrintPBWizardModeEnum.ReviewContact), "")
L0:
        On Error Resume Next
        Return iRC
L1:
        msErrorDescription = $"Unable to print the contact: {Err.Description}"
        iRC = -2341
        Resume L0
    End Function


    ''' <summary>
    ''' Runs five steps, each only while iRC is still 0: load saved settings for the mode, load the
    ''' format list, set up and show the wizard form, save the chosen settings, then find the chosen
    ''' format and print. When the user closes the form without OK, bOK stays False and the method
    ''' returns 0 without saving or printing.
    ''' </summary>
    Private Function MyWizard() As Integer
        'Create a Print Wizard Form and get the format, printer and printing option settings
        'This depends on mPrintPBWizardMode being set before this method is called
        On Error GoTo L1
        Dim iRC As Integer
        Dim bOK As Boolean
        Dim uPrintSettingsPB As New AccPrintSettingsPB    'Table Namespace Class for the PrintSettings UserIF
        With uPrintSettingsPB
            ' Chooses which saved settings are loaded; GetSettings then reads them for msUserID.
            Select Case mPrintPBWizardMode
                Case AccPrintPBWizardModeEnum.AllFolders
                    .SetModeAllFolders()
                Case AccPrintPBWizardModeEnum.Categories
                    .SetModeCategories()
                Case AccPrintPBWizardModeEnum.Contact
                    .SetModeContact()
                Case AccPrintPBWizardModeEnum.ListingOnScreen
                    .SetModeListingOnScreen()
                Case AccPrintPBWizardModeEnum.MergeFields
                    .SetModeMergeFields()
                Case AccPrintPBWizardModeEnum.ReviewContact
                    .SetModeReviewContact()
                Case AccPrintPBWizardModeEnum.SearchResult
                    .SetModeSearchResult()
            End Select
            .UserID = msUserID
            iRC = .GetSettings()
            If iRC <> 0 Then
                msErrorDescription = .ErrorDescription
            End If
        End With
        ' Formats are loaded only after the settings succeed; the same list is handed to the form
        ' and later searched for the chosen PrintID.
        Dim uPrintDefs As PrintDefPBFormats = Nothing
        If iRC = 0 Then
            uPrintDefs = New PrintDefPBFormats()
            With uPrintDefs
                iRC = .GetFormats(False)
                If iRC <> 0 Then
                    msErrorDescription = .ErrorDescription
                End If
            End With
        End If
        Dim uPrinterSettings As System.Drawing.Printing.PrinterSettings = Nothing  'Printer Printing Settings, Nothing for frm.DocPrinterSettings
        If iRC = 0 Then
            Using frm As New frmPrintWizard20
                With frm
                    ' Each mode gets its own setup; the two search result modes pass ContactCount
                    ' so the form can show how many entries will print. ReviewContact has no case
                    ' here because that mode is printed through MyPrintText.
                    Select Case mPrintPBWizardMode
                        Case AccPrintPBWizardModeEnum.Contact
                            iRC = .SetupFormForContact(uPrintDefs, uPrintSettingsPB)
                        Case AccPrintPBWizardModeEnum.SearchResult
                            iRC = .SetupFormForSearchResult(uPrintDefs, uPrintSettingsPB, mSearchResult.ContactCount)
                        Case AccPrintPBWizardModeEnum.ListingOnScreen
                            iRC = .SetupFormForListingOnScreen(uPrintDefs, uPrintSettingsPB, mSearchResult.ContactCount)
                        Case AccPrintPBWizardModeEnum.Categories
                            iRC = .SetupFormForCategories(uPrintDefs, uPrintSettingsPB)
                        Case AccPrintPBWizardModeEnum.MergeFields
                            iRC = .SetupFormForMergeFields(uPrintDefs, uPrintSettingsPB)
                        Case AccPrintPBWizardModeEnum.AllFolders
                            iRC = .SetupFormForAllFolders(uPrintDefs, uPrintSettingsPB, mFolderCacheNet)
                        Case Else
                            iRC = -2566
                            msErrorDescription = $"Invalid Print Wizard Mode: {mPrintPBWizardMode.ToString}"
                    End Select
                    ' A description already set in Case Else is kept; otherwise the form's own
                    ' error text is taken.
                    If iRC <> 0 AndAlso msErrorDescription.Length = 0 Then
                        msErrorDescription = .ErrorDescription
                    End If
                    If iRC = 0 Then
                        ' Restores the default cursor before the modal dialog so the user is not
                        ' left with a wait cursor over it.
                        Cursor.Current = Cursors.Default
                        .ShowDialog()
                        bOK = .IsOK
                        If bOK = True Then
                            ' The printer settings are taken from the form before the Using block
                            ' disposes it.
                            uPrinterSettings = .DocPrinterSettings
                        End If
                    End If
                End With
            End Using 'frm
        End If
        If iRC = 0 Then
            'Save the Print Settings
            If bOK = True Then
                ' Settings are saved only after OK, so a canceled wizard leaves the stored choices
                ' unchanged.
                With uPrintSettingsPB
                    iRC = .SaveSettings()
                    If iRC <> 0 Then
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End If
        End If
        If iRC = 0 Then
            'Do the printing if bOK = True
            If bOK = True Then
                'find the PrintDefPBFormat item in uPrintDefs that corresponds to uPrintSettingsPB.PrintID
                Dim uPrintDef As PrintDefPBFormat = Nothing
                ' The format list is matched by PrintID against the choice stored in the settings,
                ' and the first match wins; no match gives -632 instead of printing with some
                ' other format.
                For Each item As PrintDefPBFormat In uPrintDefs.Formats
                    If item.PrintID = uPrintSettingsPB.PrintID Then
                        uPrintDef = item
                        Exit For
                    End If
                Next
                If uPrintDef Is Nothing Then
                    iRC = -632
                    msErrorDescription = "The selected print format could not be found."
                Else
                    ' MyPrintPB records success in mbPrintSuccess; MyWizard itself only passes the
                    ' return code up.
                    iRC = MyPrintPB(uPrintDef, uPrintSettingsPB, uPrinterSettings, False)
                End If
            End If
        End If
L0:
        On Error Resume Next
        Return iRC
L1:
        msErrorDescription = $"Unable to complete the print wizard: {Err.Description}"
        iRC = -2351
        Resume L0
    End Function


    ''' <summary>
    ''' Maps the wizard mode to a PSTOP code, runs the printing, and records the outcome.
    ''' mbPrintSuccess is True only when iRC is 0 and the user did not cancel, and only then is
    ''' msPrintSuccessInfo rebuilt; for example category Labels, format Small and printer P1 give
    ''' "Format=Labels:Small, Printer=P1".
    ''' </summary>
    Private Function MyPrintPB(ByVal uPrintDef As PrintDefPBFormat, ByVal uPrintPBSettings As AccPrintSettingsPB, ByVal uPrinterSettings As System.Drawing.Printing.PrinterSettings, ByRef bUserCanceled As Boolean) As Integer
        'Print a PB format
        'uPrintSettings - additional printing options
        'uPrinterSettings - Printer Settings, or Nothing for uPrintSettings.Frm.DocPrinterSettings
        'bUserCanceled = True if user canceled or no pages selected to print
        On Error GoTo L1
        bUserCanceled = False
        Dim iRC As Integer
        Dim iPrintMode As Integer
        Select Case mPrintPBWizardMode
            Case AccPrintPBWizardModeEnum.Contact
                iPrintMode = PSTOP_PRNENTRY
            Case AccPrintPBWizardModeEnum.ListingOnScreen
                iPrintMode = PSTOP_PRNListingOnScreen
            Case AccPrintPBWizardModeEnum.SearchResult
                iPrintMode = PSTOP_PRNENTRIES
            Case AccPrintPBWizardModeEnum.Categories
                iPrintMode = PSTOP_PRNCAT
            Case AccPrintPBWizardModeEnum.MergeFields
                iPrintMode = PSTOP_PRNMERGE
            Case AccPrintPBWizardModeEnum.AllFolders
                iPrintMode = PSTOP_PRNALLFOLDERS
            ' ReviewContact lands here, since that mode is printed by MyPrintText and never
            ' reaches this method through MyWizard.
            Case Else
                msErrorDescription = $"Invalide Mode in Print PB: {mPrintPBWizardMode.ToString}"
                iRC = -933
        End Select
        If iRC = 0 Then
            If bUserCanceled = False Then
                iRC = MyPrintWithStopForm(iPrintMode, uPrintDef, uPrintPBSettings, uPrinterSettings, bUserCanceled)
            End If
        End If
        mbPrintSuccess = (iRC = 0 AndAlso bUserCanceled = False)
        If mbPrintSuccess = True Then
            Dim sFormatCat As String = ""
            Dim sFormatName As String = ""
            Dim sPrinterName As String = ""

            ' Blank category, format or printer names stay empty strings, so the info text keeps
            ' its fixed shape, e.g. "Format=:Small, Printer=".
            If uPrintDef IsNot Nothing Then
                If String.IsNullOrWhiteSpace(uPrintDef.CategoryName) = False Then
                    sFormatCat = uPrintDef.CategoryName
                End If
                If String.IsNullOrWhiteSpace(uPrintDef.FormatName) = False Then
                    sFormatName = uPrintDef.FormatName
                End If
            End If

            If uPrinterSettings IsNot Nothing Then
                If String.IsNullOrWhiteSpace(uPrinterSettings.PrinterName) = False Then
                    sPrinterName = uPrinterSettings.PrinterName
                End If
            End If

            msPrintSuccessInfo = $"Format={sFormatCat}:{sFormatName}, Printer={sPrinterName}"
        End If
L0:
        On Error Resume Next
        Return iRC

L1:
        msErrorDescription = $"Error in MyPrintPB: {Err.Description}"
        iRC = -944
        Resume L0
    End Function

    ''' <summary>
    ''' Used both to clear a stale print file before writing and to remove a failed or canceled one;
    ''' errors are swallowed so cleanup never changes the caller's return code.
    ''' </summary>
    Private Sub myKillFile(ByVal sFile As String)
        'Delete the file - doesn't throw exceptions if there are any errors
        Try
            If String.IsNullOrEmpty(sFile) = False Then
                If System.IO.File.Exists(sFile) Then
                    System.IO.File.Delete(sFile)
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Shows the stop form, gets a print file name, lets the mode routine write that file, waits
    ''' until at least a second has passed since the form appeared, and then sends the file to a
    ''' QUAVABEXPrintDocument. bUserCanceled comes back True when the user pressed Stop, when there
    ''' is no text to print, or when a step failed; in those cases the print file is deleted.
    ''' </summary>
    Private Function MyPrintWithStopForm(ByVal iPrintMode As Integer, ByVal uPrintDef As PrintDefPBFormat, ByVal uPrintPBSettings As AccPrintSettingsPB, Optional ByRef uPrinterSettings As System.Drawing.Printing.PrinterSettings = Nothing, Optional ByRef bUserCanceled As Boolean = False, Optional ByVal sPrintText As String = "") As Integer
        'Show a Cancel Form before we start printing to the printer
        'if bUserCanceled = True then the user pressed Cancel
        On Error GoTo L2
        Dim iRC As Integer = 0
        Dim frm As frmStopPrint = Nothing
        bUserCanceled = False
        Dim iCopies As Integer
        Dim iNumOf As Integer
        Dim iNumDone As Integer
        iCopies = uPrintPBSettings.NumberOfCopies
        ' Zero or negative copy counts are treated as one copy for text printing.
        If iCopies < 1 Then iCopies = 1
        ' Empty review text is reported as a cancel rather than an error, so no form appears and
        ' iRC stays 0.
        If iPrintMode = PSTOP_PrintText Then
            'the length of the text to print is sPrintText
            If sPrintText.Length = 0 Then
                'nothing to print 
                bUserCanceled = True
            End If
        End If
        Dim dNextSec As Date
        If iRC = 0 AndAlso bUserCanceled = False Then
            frm = New frmStopPrint
            frm.Text = "Printing"
            frm.SetMessage("Preparing to Print")
            frm.PercentOff()
            ' dNextSec marks one second after the form is shown; the wait loop further down keeps
            ' the form up at least that long so even a fast job shows it and the user can still
            ' press Stop.
            dNextSec = Now.AddSeconds(1.0)
            Cursor.Current = Cursors.Default
            ' StartModalSim is given the parent form; StopModalSim in the cleanup block ends it,
            ' and every path that creates frm reaches that block, including the error path.
            frm.StartModalSim(mParentForm)
        End If
        Dim sPrintFile As String = ""
        Dim bDeleteFile As Boolean = False
        If iRC = 0 AndAlso bUserCanceled = False Then
            ' bDeleteFile records that a print file was created here, which selects background
            ' printing below.
            sPrintFile = AccPrintPBFile.oaPrnFile()
            bDeleteFile = True
        End If
        If iRC = 0 AndAlso bUserCanceled = False Then
            ' Each routine writes the whole print file, from the initialization preamble to the
            ' end codes, to sPrintFile and updates frm's progress as it goes.
            Select Case iPrintMode
                Case PSTOP_PrintText
                    ' Only text printing switches the percent bar on here; the record routines
                    ' switch it on themselves.
                    frm.PercentOn()

                    iRC = AccPrintText.PrintText(sPrintText, iNumDone, sPrintFile, iCopies, uPrintPBSettings.UseDate, uPrintPBSettings.UsePage, uPrintPBSettings.Header, uPrintPBSettings.FontName, uPrintPBSettings.FontSize, uPrintPBSettings.FontBold, uPrintPBSettings.FontItalic)

                Case PSTOP_PRNENTRY
                    iRC = MyPrintContactsWizNet(uPrintDef, uPrintPBSettings, sPrintFile, True, frm)
                Case PSTOP_PRNListingOnScreen
                    iRC = MyPrintListingOnScreen(uPrintDef, uPrintPBSettings, sPrintFile, frm)
                Case PSTOP_PRNENTRIES
                    iRC = MyPrintContactsWizNet(uPrintDef, uPrintPBSettings, sPrintFile, False, frm)
                Case PSTOP_PRNCAT
                    iRC = MyPrintCatWiz(uPrintDef, uPrintPBSettings, sPrintFile, frm)
                Case PSTOP_PRNMERGE
                    iRC = MyPrintCustMergeWiz(uPrintDef, uPrintPBSettings, sPrintFile, frm)
                Case PSTOP_PRNALLFOLDERS
                    iRC = MyPrintAllFoldersWizNet(uPrintDef, uPrintPBSettings, sPrintFile, frm)
                Case Else
                    iRC = -993
                    msErrorDescription = $"Invalid Printing Mode: {iPrintMode.ToString}"
            End Select
        End If
L0:
        ' When a percent bar is showing it is forced to full before the wait.
        If iRC = 0 AndAlso bUserCanceled = False Then
            If frm.IsPercentOn = True Then
                frm.SetPercent(1, 1, True)
            End If
            ' Three DoEvents calls per pass let the form repaint and register a Stop click while
            ' waiting for dNextSec.
            Do While dNextSec > Now
                Application.DoEvents()
                Application.DoEvents()
                Application.DoEvents()
                If frm.Stopped() Then
                    'user has pressed stop
                    Exit Do
                End If
            Loop
            If frm.Stopped() = True Then
                bUserCanceled = True
            End If
        End If
        If iRC = 0 AndAlso bUserCanceled = False Then
            'Print the file
            Dim uPrint As New QUAVABEXPrintDocument()
            With uPrint
                .FileToPrint = sPrintFile
                ' Preview and printer output are mutually exclusive, both taken from the saved
                ' settings.
                .IsPrintToPrinter = Not uPrintPBSettings.IsPrintPreview
                .IsPrintPreview = uPrintPBSettings.IsPrintPreview
                ' Format orientation is applied only when printer settings came back from the form
                ' and a format is present; text printing passes Nothing as the format, so its
                ' orientation stays as the printer settings have it.
                If uPrinterSettings Is Nothing = False Then
                    .DocPrinterSettings = uPrinterSettings
                    If (uPrintDef Is Nothing) = False Then
                        If uPrintDef.IsOrient_Portrait Then
                            .DocPrinterSettings.DefaultPageSettings.Landscape = False
                        ElseIf uPrintDef.IsOrient_Landscape Then
                            .DocPrinterSettings.DefaultPageSettings.Landscape = True
                        End If
                    End If
                End If
            End With 'uPrint
            ' The finished file is handed to the parent form to print in the background; the file
            ' is not deleted on this path, since uPrint still refers to it through FileToPrint.
            If bDeleteFile = True Then
                'print in the background
                mParentForm.PrintInBackground(uPrint)
            Else
                ' Prints synchronously and stores the printed page count in the settings; a print
                ' error or a Stop press is reported back as a cancel.
                frm.PercentOff()
                frm.SetMessage("Printing")
                With uPrint
                    'print in the foreground
                    iRC = .PrintDocument(mParentForm)
                    If iRC = 0 Then
                        uPrintPBSettings.TotalPageCount = .PrintedPageCount
                    End If
                End With
                If iRC <> 0 Then
                    bUserCanceled = True
                ElseIf frm.Stopped() = True Then
                    bUserCanceled = True
                End If
            End If 'background or foreground printing 

        End If
' Reached by normal flow and, through L2, after an error. Any failure or cancel deletes the print
' file, and the stop form, if one was created, is closed here.
L1:
        'turn off error handler so we don't have problems here
        On Error Resume Next
        If iRC <> 0 OrElse bUserCanceled = True Then
            bUserCanceled = True
            myKillFile(sPrintFile)
        End If
        If frm IsNot Nothing Then
            frm.StopModalSim()
            frm.Close()
        End If
        Return iRC
L2:
        msErrorDescription = $"Unable to create cancel form for printing: {Err.Description}"
        iRC = -6823
        Resume L1
    End Function


#Region "Print File Init and Token Routines"
    'all the Files initialization and Tokens functions for all file print routines 

    Private Function PrintFileInitFullNew(ByRef sReturn As String, ByVal uPrintDef As PrintDefPBFormat, Optional ByVal bUseDate As Boolean = False, Optional ByVal bUsePage As Boolean = False, Optional ByVal sHeader As String = "", Optional bPhoneRight As Boolean = False) As Integer
        'This function creates initialization commands for full printing
        'This includes commands for header file and most other text definitions
        'sReturn - the PRN format string to be returned to the user
        'uPrintDef - the print definition information that determines how the printing is done
        'bUseDate - is the date printed
        'bUsePage - is the page number printed
        'sHeader - extra static text put in the header 
        'bPhoneRight - used in Vertical format when printing the phones to the right of the data and address lines
        On Error GoTo L1
        ' Builds the escape-coded preamble that every record routine writes first. For each of the
        ' NumDown times NumAcross items on a page it writes position and size in twips (inches
        ' times 1440), optional column and tab settings, and optional header and footer blocks;
        ' then it defines five text styles and begins the text. Example: a format 2 across and 3
        ' down gives items 1 to 6, numbered row by row, and VN5.
        sReturn = ""
        Dim iRC As Integer
        Dim sMyTmp As String = ""         'temporary string
        Dim iMyLeft As Integer            'left margin in twips (20 twips per point)
        Dim iMyTop As Integer             'top margin in twips
        Dim iMyWidth As Integer           'width of each column
        Dim iMyHeight As Integer          'height of each column
        Dim iMyLeft0 As Integer           'left margin in twips for first column
        Dim iMyTop0 As Integer            'top margin in twips for first row
        Dim iColSpace As Integer          'column spacing in twips
        Dim iItem As Integer              'item number (1 - 12)
        Dim iY As Integer                 'vertical loop index
        Dim iX As Integer                 'horizontal loop index
        Dim iTopHead As Integer            'top margin of the header file
        Dim iTopFoot As Integer            'top margin of the footer file
        Dim iNumDN As Integer             'number of each col
        ' Every command is the escape character, a two-letter code, an optional number and a
        ' trailing space.
        Dim sESC As String = Convert.ToChar(Keys.Escape)
        Dim asHeadFile() As String = {"", ""}
        Dim asFootFile() As String = {"", ""}
        ' The same date text is used for the first item and for all later ones; only the
        ' page-number footer differs between them.
        If bUseDate = True Then
            'dateddd
            asHeadFile(0) = Date.Now.ToString("MMM. d, yyyy (ddd) h:mmtt")
        End If
        asHeadFile(1) = asHeadFile(0)
        asFootFile = {"", ""}
        ' The first item on the page gets ZP and every other item ZP1, so the first position
        ' carries a different page-number command.
        If bUsePage = True Then
            asFootFile(0) = sESC & "ZP "
            asFootFile(1) = sESC & "ZP1 "
        End If
        With uPrintDef
            'define all of the items on the first page
            'Set Initial Values
            sReturn = ""

            'set the number of down and across
            iNumDN = .NumDown * .NumAcross
            ' The item count command is written only for more than one item per page, and then as
            ' the count minus one.
            If iNumDN > 1 Then
                sReturn = sESC + "VN" + (iNumDN - 1).ToString + " "    'number of up and down cards
            End If
            sReturn = sReturn & sESC & "TN5 "     'number of fonts to use (only for Merge different font merge fields) (max. number of fonts)
            ' The header count uses iNumDN, so each item on the page gets its own header block in
            ' the loop below.
            If sHeader.Length > 0 Then
                sReturn = sReturn & sESC & "HN" & iNumDN.ToString & " "     'number of header file
            End If
            If asHeadFile(0).Length > 0 OrElse asFootFile(0).Length > 0 Then
                sReturn = sReturn & sESC & "FN" & iNumDN.ToString & " "     'number of footer file
            End If
            'set page mode to use column break specifications
            sReturn = sReturn & sESC & "BS "     'set page mode to use column break specifications
            ' Conversions round to whole twips, e.g. a PrintWidth of 3.5 gives 5040 and a ColSpace
            ' of 0.125 gives 180.
            iMyWidth = CInt(.PrintWidth * 1440)        'convert to twips
            iMyHeight = CInt(.PrintHeight * 1440)
            iMyTop0 = CInt(.PrintTopMargin * 1440)    'convert to twips
            iColSpace = CInt(.ColSpace * 1440)        'convert to twips
            ' Example: PrintWidth 7.5, ColSpace 0.5, ColNum 2 gives (7.5 - 0.5) * 1440 = 10080,
            ' split into 5040 per column; 60% of that is 3024 and 90% of that is 2721, so the tab
            ' stop sits at 2721 twips, about 54% of the column.
            If bPhoneRight Then
                'need to set the tabstop to 6/10 of column width
                If .ColNum <= 1 Then
                    iY = CInt(.PrintWidth * 1440)        'convert to twips
                Else
                    iY = (CInt((.PrintWidth - (.ColSpace * (.ColNum - 1))) * 1440)) \ .ColNum        'convert to twips
                End If
                iY = (iY * 6) \ 10                  'use % of column width for tabstop
                iY = (iY * 9) \ 10
                iMyLeft0 = iY
            ' Otherwise the format's own tab stop is used, or 720 twips (half an inch) when it is
            ' zero or negative.
            ElseIf .TabStop > 0 Then
                iMyLeft0 = CInt(.TabStop * 1440) 'set the tab in twips
            Else
                iMyLeft0 = 720
            End If
            ' Header and footer offsets are converted once here and applied to every item below.
            iTopHead = CInt(.HeaderTopMargin * 1440)
            iTopFoot = CInt(.FooterTopMargin * 1440)
            iItem = 0
            For iY = 1 To .NumDown
                For iX = 1 To .NumAcross
                    iItem = iItem + 1
                    ' Example: SideMargin 0.25, HorizPitch 2.75 and PrintLeftMargin 0.1 put the
                    ' second item across at (0.25 + 2.75 + 0.1) * 1440 = 4464 twips from the left.
                    iMyLeft = CInt((.SideMargin + (iX - 1) * .HorizPitch + .PrintLeftMargin) * 1440)       'convert to twips
                    iMyTop = CInt((.TopMargin + (iY - 1) * .VertPitch + .PrintTopMargin) * 1440)       'convert to twips
                    ' VI takes the zero-based item index, while HI and FI below take the one-based
                    ' iItem.
                    sReturn = sReturn & sESC & "VI" & (iItem - 1).ToString & " "    'item # (0 - 11)
                    sReturn = sReturn & sESC & "ML" & iMyLeft.ToString & " "        'marginleft (in twips)
                    sReturn = sReturn & sESC & "MW" & iMyWidth.ToString & " "       'marginwidth (in twips)
                    sReturn = sReturn & sESC & "MT" & iMyTop.ToString & " "         'margintop (in twips)
                    sReturn = sReturn & sESC & "MH" & iMyHeight.ToString & " "      'marginheight (in twips
                    ' Column settings are written only for multi-column formats.
                    If .ColNum > 1 Then
                        sReturn = sReturn & sESC & "VC" & .ColNum.ToString & " "    'how many columns in each record field
                        sReturn = sReturn & sESC & "VS" & iColSpace.ToString & " "      'set columnspace (in twips)
                    End If
                    If iMyLeft0 > 0 Then
                        sReturn = sReturn & sESC & "ZT" & iMyLeft0.ToString & " "     'set tabstop x position pt16
                    End If
                    sReturn = sReturn & sESC & "VE "     'set virtual page end
                    'set header and footer file
                    If sHeader.Length > 0 Then
                        sReturn = sReturn & sESC & "HI" & iItem.ToString & " "     'item number
                        ' The header text is preceded by a switch to text style 1, and its length
                        ' in characters is written in front of it; for a header of 5 letters, the
                        ' 5-character TP1 command, the 4-character ZS command and the letters give
                        ' HC14.
                        sMyTmp = sESC & "TP1 " & sESC & "ZS " & sHeader
                        sReturn = sReturn & sESC & "HC" & sMyTmp.Length.ToString & " " & sMyTmp     'number of lines of data
                        sReturn = sReturn & sESC & "ML" & iMyLeft.ToString & " "        'marginleft (in twips)
                        sReturn = sReturn & sESC & "MW" & iMyWidth.ToString & " "       'marginwidth (in twips)
                        ' The header sits at the item's top, less the print top margin, plus the
                        ' header top margin, so it is placed relative to the item rather than to
                        ' its printed text.
                        sReturn = sReturn & sESC & "MT" & (iMyTop - iMyTop0 + iTopHead).ToString & " "         'margintop (in twips)
                        sReturn = sReturn & sESC & "MB0 "     'turn on layout
                        sReturn = sReturn & sESC & "HE "     'set header end
                    End If
                    ' Date and page number share one footer block: the date goes in the left part
                    ' (FL) and the page command in the right part (FR).
                    If asHeadFile(0).Length > 0 OrElse asFootFile(0).Length > 0 Then
                        sReturn = sReturn & sESC & "FI" & iItem.ToString & " "     'item number
                        If asHeadFile(0).Length > 0 Then
                            sMyTmp = sESC & "TP1 " & sESC & "ZS "
                            ' Only the first item, row 1 and column 1, takes element 0 of each
                            ' array.
                            If iY = 1 AndAlso iX = 1 Then
                                sMyTmp = sMyTmp + asHeadFile(0)
                            Else
                                sMyTmp = sMyTmp + asHeadFile(1)
                            End If
                            sReturn = sReturn & sESC & "FL" & sMyTmp.Length.ToString & " " & sMyTmp     'left part, number of lines of data
                        End If
                        If asFootFile(0).Length > 0 Then
                            sMyTmp = sESC & "TP1 " & sESC & "ZS "
                            If iY = 1 AndAlso iX = 1 Then
                                sMyTmp = sMyTmp + asFootFile(0)
                            Else
                                sMyTmp = sMyTmp + asFootFile(1)
                            End If
                            sReturn = sReturn & sESC & "FR" & sMyTmp.Length.ToString & " " & sMyTmp     'right part, number of lines of data
                        End If
                        sReturn = sReturn & sESC & "ML" & iMyLeft.ToString & " "        'marginleft (in twips)
                        sReturn = sReturn & sESC & "MW" & iMyWidth.ToString & " "       'marginwidth (in twips)
                        ' The footer starts below the item's printed area, at its top plus its
                        ' height plus the footer top margin.
                        sReturn = sReturn & sESC & "MT" & (iMyTop + iMyHeight + iTopFoot).ToString & " "         'margintop (in twips)
                        sReturn = sReturn & sESC & "MB0 "     'turn on layout
                        sReturn = sReturn & sESC & "FE "     'set footer end
                    End If
                Next iX
            Next iY
        End With
        'specify the TDef for each font 
        sReturn = sReturn & MyTextDefWiz(uPrintDef, 1, 0, 0) & sESC & "TE "     'for the name figure out the first font that makes the name fit
        sReturn = sReturn & MyTextDefWiz(uPrintDef, 2, 1, 0) & sESC & "TE "     'for the nickname use the contact font without bold underline
        sReturn = sReturn & MyTextDefWiz(uPrintDef, 3, 1, 0) & sESC & "TB " & sESC & "TE "    'for the title use the contact font b underline
        sReturn = sReturn & MyTextDefWiz(uPrintDef, 4, 1, 10) & sESC & "TE "   'for the note text use a larger contact font
        sReturn = sReturn & MyTextDefWiz(uPrintDef, 5, 2, 0) & sESC & "TE "     'for the other phones table use the phone label font
        sReturn = sReturn & sESC & "BT "     'Begin Text
        sReturn = sReturn & sESC & "BP "     'begin page1
        ' With several items per page, virtual page printing is switched off once the text
        ' definitions are set; each record routine writes its own VE at the end of the file.
        If iNumDN > 1 Then
            sReturn = sReturn & sESC & "ZV0 "     'turn off virtual page printing for badmrg now that the text definitions are set
        End If
        sReturn = sReturn & sESC & "VP0 "     'Turn off layout
L0:
        On Error Resume Next
        Return iRC
' sReturn is cleared so a half-built preamble can never be written by a caller.
L1:
        msErrorDescription = $"Unable to Initialize the Print Format: {Err.Description}"
        iRC = -932
        sReturn = ""
        Resume L0
    End Function
    ''' <summary>
    ''' Builds text definition iTextDefNum from one of the format's fonts; an out-of-range
    ''' iFontIndex falls back to font 0. FontSize grows by 20 per requested point, so
    ''' iAddToPointSize 10 adds 200. Underline and strikeout are cleared regardless of the stored
    ''' font.
    ''' </summary>
    Private Function MyTextDefWiz(ByVal uPrintDef As PrintDefPBFormat, ByVal iTextDefNum As Integer, ByVal iFontIndex As Integer, ByVal iAddToPointSize As Integer) As String
        'Initialize a text definition for the wizard print def
        'This just converts the print def
        Dim oaFont As New oaPrintFont
        With uPrintDef
            If iFontIndex >= .FontCount OrElse iFontIndex < 0 Then iFontIndex = 0
            oaFont.FaceName = .Fonts(iFontIndex).FontName
            oaFont.FontSize = .Fonts(iFontIndex).FontSize
            oaFont.IsBold = .Fonts(iFontIndex).FontBold
            oaFont.IsItalic = .Fonts(iFontIndex).FontItalic
            oaFont.IsUnderline = False
            oaFont.IsStrikeOut = False
        End With 'uPrintDef
        With oaFont
            .FontSize += 20 * iAddToPointSize
        End With
        Return MyPrintTextDef(oaFont, iTextDefNum)
    End Function
    ''' <summary>
    ''' The face name is trimmed and written with its character count in front, so a name with
    ''' spaces stays intact; a 9-character face name gives TF9 followed by the name. Bold adds TB
    ''' and italic adds TC after the size.
    ''' </summary>
    Private Function MyPrintTextDef(ByVal oaFont As oaPrintFont, ByVal iTextDefNum As Integer) As String
        'build a Text Definition from the font and the text definition name
        Dim sESC As String = Convert.ToChar(Keys.Escape)
        Dim sReturn As String
        Dim sTmp As String = oaFont.FaceName.Trim
        sReturn = sESC + "TI" + iTextDefNum.ToString + " " + sESC + "TF" + sTmp.Length.ToString + " " + sTmp
        sReturn = sReturn + sESC + "TS" + oaFont.FontSize.ToString + " "
        If oaFont.IsBold Then sReturn = sReturn + sESC + "TB "
        If oaFont.IsItalic Then sReturn = sReturn + sESC + "TC "
        Return sReturn
    End Function
#End Region

#Region "Priting PB Routines"
    ''' <summary>
    ''' Copies the saved wizard choices into the option object that MyPrintContactDataNet reads,
    ''' creating it when Nothing is passed. Sort flags come from the current search result display
    ''' so alpha headings and page breaks follow the on-screen order; the first and last entry flags
    ''' and AlphaChar start cleared and change per entry.
    ''' </summary>
    Private Sub MyPBEOptInit(ByRef PBEOpt As AccPrintPBOptions, ByRef uPrintPBSettings As AccPrintSettingsPB)
        'initialize the Print Options
        If PBEOpt Is Nothing Then
            PBEOpt = New AccPrintPBOptions
        End If
        With uPrintPBSettings
            PBEOpt.bBold = .BoldName
            PBEOpt.bPerPage = .PerPage
            PBEOpt.bPhoneRight = .PhoneRight
            PBEOpt.bLines = .Lines
            PBEOpt.bKeep = .Keep
            PBEOpt.bAlphaH = .AlphaHeading
            PBEOpt.bAlphaP = .AlphaPage
            If mSRDisplay Is Nothing Then
                PBEOpt.SortedByName = False
                PBEOpt.SortedByCompany = False
                PBEOpt.SortedByLastName = False
                PBEOpt.SortedByFirstName = False
            Else
                PBEOpt.SortedByName = mSRDisplay.IsSortedByName(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                PBEOpt.SortedByCompany = mSRDisplay.IsSortedByCompany(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                PBEOpt.SortedByLastName = mSRDisplay.IsSortedByLastName(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                PBEOpt.SortedByFirstName = mSRDisplay.IsSortedByFirstName(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            End If

            PBEOpt.AddressMode = .AddressOpt
            PBEOpt.bAType = .UseAType
            PBEOpt.bACounty = .UseACounty
            PBEOpt.bBlankPhones = .UseBlankPhones
            PBEOpt.bOwner = .UseOwner
            PBEOpt.PhoneMode = .PhoneOpt
            PBEOpt.bEmail2 = .UseEmail2
            PBEOpt.bWeb = .UseWeb
            PBEOpt.bCustom = .UseCustom
            PBEOpt.bCat = .UseCat
            PBEOpt.bNotesPublic = .UseNotesPublic
            PBEOpt.bNotesPersonal = .UseNotesPersonal
            PBEOpt.bEntered = .UseEntered
            PBEOpt.bEdited = .UseEdited
            PBEOpt.bFirstEntry = False      'first entry in folder in this call
            PBEOpt.bLastEntry = False      'last entry
            PBEOpt.bFolders = .UseFolders
            PBEOpt.AlphaChar = ""          'current alphanumeric character
        End With
    End Sub
    ''' <summary>
    ''' Writes one entry per successful print: category PrintPB, an id made of the mode name and a
    ''' 14-digit UTC stamp, and a value of the success info followed by the caller's detail, e.g.
    ''' "Format=L:S, Printer=P1, ContactCount=12". Errors are swallowed so logging never changes the
    ''' print result.
    ''' </summary>
    Private Sub LogPrintPBActivity(ByVal sPrintType As String, ByVal sValue As String)
        'add a log entry when PrintPB is executed by user
        Try
            If mbPrintSuccess Then
                Dim sDateStamp As String = DateTime.UtcNow.ToString("yyyyMMddHHmmss")
                Dim sCat = "PrintPB"
                Dim sId = $"{sPrintType} {sDateStamp}"
                Dim sVal As String = msPrintSuccessInfo & ", " & sValue
                ApiLog.Add(sCat, sId, sVal, Nothing, Nothing)
            End If
        Catch

        End Try

    End Sub
#End Region

#Region "Print PB Routines deprecated"

    ''' <summary>
    ''' Writes the print file for the chosen root folders: the preamble, a switch to text style 2,
    ''' one text block per selected root listing it and its subfolders, then the end codes. Roots
    ''' are visited in cache order, not selection order, and the scan stops once every selected root
    ''' has been found.
    ''' </summary>
    Private Function MyPrintAllFoldersWizNet(ByVal uPrintDef As PrintDefPBFormat, ByVal uPrintPBSettings As AccPrintSettingsPB,
                                             ByVal sPrintFile As String, ByVal frm As frmStopPrint) As Integer
        'print the selected root folders with all of their subfolders
        On Error GoTo L1
        If String.IsNullOrWhiteSpace(sPrintFile) Then
            msErrorDescription = "The print file is not specified."
            Return -1001
        Else
            myKillFile(sPrintFile)
        End If
        Dim iRC As Integer
        Dim iPRN As Integer
        Dim bOpen As Boolean
        Dim bFrm As Boolean = (Not (frm Is Nothing))
        Dim sESC As String = Convert.ToChar(Keys.Escape)
        Dim bNum As Boolean = uPrintPBSettings.UseNums
        Dim iCopies As Integer = uPrintPBSettings.NumberOfCopies
        Dim iFolderCount As Integer = uPrintPBSettings.FolderCount
        Dim bFolderLists As Boolean = uPrintPBSettings.FolderLists
        Dim iPctNumOf As Integer
        Dim iPctDone As Integer
        Dim sSelected As String = ""      'the selected root folder IDs, each enclosed in escape characters
        Dim sPrnInit As String
        ' Each ID is wrapped in escape characters so Contains matches whole IDs only; ID 12 cannot
        ' match inside ID 123.
        For iFolder As Integer = 0 To iFolderCount - 1
            sSelected = sSelected & sESC & uPrintPBSettings(iFolder) & sESC
        Next iFolder
        ' bOpen is set right after opening so the cleanup at L0 closes the file on every exit,
        ' including after an error.
        iPRN = FreeFile()
        FileOpen(iPRN, sPrintFile, OpenMode.Binary, OpenAccess.Write)
        bOpen = True
        sPrnInit = ""
        iRC = PrintFileInitFullNew(sPrnInit, uPrintDef, uPrintPBSettings.UseDate, uPrintPBSettings.UsePage, uPrintPBSettings.Header, uPrintPBSettings.PhoneRight)
        If iRC = 0 Then
            'print the initialization point
            FilePut(iPRN, sPrnInit)
            sPrnInit = sESC & "TP2 " & sESC & "ZS "     'second font specification
            FilePut(iPRN, sPrnInit)
            If bFrm Then
                frm.PercentOn()
                iPctNumOf = iFolderCount
                iPctDone = 0
            End If
            ' Line numbers run on across roots, so the whole printout is numbered once from 1.
            Dim iLineNum As Integer = 1
            Dim iFound As Integer = 0
            For Each uRoot As DorvaZa.FolderCache.RootItem In mFolderCacheNet.Roots
                If iFound >= iFolderCount Then Exit For
                If bFrm Then
                    If frm.Stopped() Then Exit For
                End If
                If sSelected.Contains(sESC & uRoot.UniqueID & sESC) Then
                    iFound = iFound + 1
                    ' Tabs in the formatted folder text are widened to four spaces each.
                    Dim asFolders As List(Of String) = QUAVABEX.Api.ModelsEx.FolderCacheNameEx.FormatRootAll(uRoot, False, bFolderLists)
                    If asFolders?.Count > 0 Then
                        Dim sFoldText As String = ""
                        For Each sFolder As String In asFolders
                            If bNum Then
                                sFoldText = sFoldText & iLineNum.ToString & ". " & sFolder.Replace(vbTab, "    ") & vbCrLf
                            Else
                                sFoldText = sFoldText & sFolder.Replace(vbTab, "    ") & vbCrLf
                            End If
                            iLineNum = iLineNum + 1
                        Next sFolder
                        FilePut(iPRN, sFoldText)
                    End If
                End If
                ' Progress moves one step per root visited, measured against the number of
                ' selected roots.
                If bFrm Then
                    If frm.Stopped() Then Exit For
                    iPctDone = iPctDone + 1
                    frm.SetPercent(iPctDone, iPctNumOf, False)
                End If
            Next uRoot
            'Print the end of file with line feed and form feed
            sPrnInit = sESC & "VE "     'set virtual page end
            For iCopy As Integer = 2 To iCopies
                sPrnInit = sPrnInit & sESC & "ZR "
            Next iCopy
            sPrnInit = sPrnInit & sESC & "ZE "
            FilePut(iPRN, sPrnInit)
        End If
L0:
        On Error Resume Next
        If bOpen Then
            FileClose(iPRN)
            bOpen = False
        End If
        Return iRC
L1:
        msErrorDescription = $"Unable to print the Folders: {Err.Description}"
        iRC = -199
        Resume L0
    End Function

    'Printing EntryID = contact detail (name, address, phone)
    'Print all contacts between the header code"" and the footer
    '"" in the printfile
    Private Function MyPrintContactsWizNet(ByVal uPrintDef As PrintDefPBFormat, ByVal uPrintPBSettings As AccPrintSettingsPB,
                                           ByVal sPrintFile As String, ByVal bUseEntryID As Boolean, ByVal frm As frmStopPrint) As Integer
        '.NET version 
        On Error GoTo L2
        ' Writes the print file for either the search result (bUseEntryID False) or the single
        ' contact in msEntryID. Each contact is loaded into mContact, formatted by
        ' MyPrintContactDataNet and appended. One option object is kept across entries so alpha
        ' grouping can compare each entry's letter with the previous one; any load or format
        ' failure stops the loop.
        If String.IsNullOrWhiteSpace(sPrintFile) Then
            msErrorDescription = "The print file is not specified."
            Return -1001
        Else
            myKillFile(sPrintFile)
        End If
        Dim iRC As Integer
        Dim bOpen As Boolean
        Dim iPRN As Integer
        Dim bFrm As Boolean = (Not (frm Is Nothing))
        Dim iCopies As Integer = uPrintPBSettings.NumberOfCopies
        Dim sESC As String = Convert.ToChar(Keys.Escape)
        ' Written after every entry but the last when lines between entries are turned on.
        Dim sLineNewPage As String = sESC & "LW28 " & sESC & "LM1 "
        'initialize the pbeopt class
        Dim pbeOPt As New AccPrintPBOptions()
        MyPBEOptInit(pbeOPt, uPrintPBSettings)
        ' The tab stop on the format object is set to a quarter inch (360 twips) before the
        ' preamble is built; with PhoneRight on, PrintFileInitFullNew computes its own tab stop
        ' from the column width instead.
        uPrintDef.TabStop = CType(0.25, Single)      'set the tab stop
        iPRN = FreeFile()
        FileOpen(iPRN, sPrintFile, OpenMode.Binary, OpenAccess.Write)
        bOpen = True
        If iRC = 0 Then
            Dim sPrnInit As String = ""
            iRC = PrintFileInitFullNew(sPrnInit, uPrintDef, uPrintPBSettings.UseDate, uPrintPBSettings.UsePage, uPrintPBSettings.Header, uPrintPBSettings.PhoneRight)
            If iRC = 0 Then
                'print the initialization point
                FilePut(iPRN, sPrnInit)
            End If
        End If
        If iRC = 0 Then
            If bUseEntryID = False Then
                'Print the search result
                If bFrm Then
                    frm.PercentOn()
                End If
                With mSearchResult
                    Dim iNumOf As Integer = .ContactCount
                    Dim iLast As Integer = iNumOf - 1
                    Dim iDone As Integer
                    Dim sEntryID As String
                    Dim asEntryID() As String = Nothing
                    ' All entry IDs from 0 to ContactCount minus 1 are fetched in one call before
                    ' the loop starts.
                    iRC = .GetEntryIDs(0, iLast, asEntryID)
                    If iRC <> 0 Then
                        msErrorDescription = $"Unable to Print the Search Result: {.ErrorDescription}"
                    End If
                    If iRC = 0 Then
                        For iDone = 0 To iLast
                            If bFrm Then
                                '1st function to allow the frm to process a key to the preview Print Area
                                If frm.Stopped Then Exit For
                            End If
                            sEntryID = asEntryID(iDone)
                            Dim sPrnRec As String = ""
                            ' bDoMsg True shows a message box for an entry that cannot be loaded,
                            ' before the loop stops on its error code.
                            iRC = MyPrintPBGetEntryWizNet(sEntryID, pbeOPt, True)
                            If iRC = 0 Then
                                ' The first and last flags drive page breaks in
                                ' MyPrintContactDataNet: no ZB1 after the last entry, and no alpha
                                ' page break before the first.
                                If iDone = 0 Then
                                    pbeOPt.bFirstEntry = True
                                Else
                                    pbeOPt.bFirstEntry = False
                                End If
                                If iDone = iLast Then
                                    pbeOPt.bLastEntry = True
                                End If
                                iRC = MyPrintContactDataNet(pbeOPt, sPrnRec)
                            End If
                            If iRC = 0 Then
                                ' No separator follows the last entry.
                                If pbeOPt.bLines AndAlso iDone < iLast Then
                                    sPrnRec = sPrnRec & sLineNewPage
                                End If
                                FilePut(iPRN, sPrnRec)
                            End If
                            If bFrm Then
                                '2nd function to allow the frm to process a key to the preview Print Area
                                If frm.Stopped Then Exit For
                                frm.SetPercent(iDone + 1, iNumOf, False)
                            End If
                            ' A failure ends the loop; the end codes below are then skipped and
                            ' the error is reported.
                            If iRC <> 0 Then Exit For
                        Next iDone
                    End If
                End With
            Else
                'Print by EntryID
                If bFrm Then
                    frm.PercentOn()
                End If
                Dim sPrnRec As String = ""
                iRC = MyPrintPBGetEntryWizNet(msEntryID, pbeOPt, True)
                If iRC = 0 Then
                    ' A single contact is its own last entry, so no page break code is written
                    ' after it.
                    pbeOPt.bLastEntry = True
                    iRC = MyPrintContactDataNet(pbeOPt, sPrnRec)
                End If
                If iRC = 0 Then
                    FilePut(iPRN, sPrnRec)
                End If
            End If
        End If
        If iRC = 0 Then
            'Print the end of file with line feed and form feed
            Dim sPrnTrm As String
            sPrnTrm = sESC & "VE "     'set virtual page end
            For iDone As Integer = 2 To iCopies
                sPrnTrm = sPrnTrm & sESC & "ZR "
            Next
            sPrnTrm = sPrnTrm & sESC & "ZE "
            FilePut(iPRN, sPrnTrm)
        End If
L1:
        On Error Resume Next
        If bOpen Then
            FileClose(iPRN)
            bOpen = False
        End If
        ' A failure without text, such as a formatting error, is described by its code, e.g. -453
        ' gives "Unable to Print Contacts: -453".
        If iRC <> 0 AndAlso msErrorDescription.Length = 0 Then
            msErrorDescription = $"Unable to Print Contacts: {iRC.ToString}"
        End If
        Return iRC
L2:
        msErrorDescription = $"Unable to Print the Contacts: {Err.Description}"
        iRC = -99
        Resume L1

    End Function

    ''' <summary>
    ''' Formats mContact into one escape-coded record in sPrint: name and company, addresses, phones
    ''' (optionally beside the address lines), emails, web sites, owner and dates, custom fields,
    ''' folders, categories and notes, followed by style, alpha heading, keep-together and page
    ''' break codes. With keep-together off, each multi-line block ends with an MK marker that later
    ''' becomes a KE/KS boundary; with it on, no markers are written and the whole record becomes
    ''' one block.
    ''' </summary>
    Private Function MyPrintContactDataNet(ByVal PBEOpt As AccPrintPBOptions, ByRef sPrint As String) As Integer
        'Print the contact data to the print file buffer
        On Error GoTo L1
        Dim iRC As Integer
        Dim iPosCRLF1 As Integer
        Dim iPosCRLF2 As Integer
        Dim mySESC As String = Convert.ToChar(Keys.Escape)
        Dim mySKeep As String = ""
        ' mySKeep stays empty when bKeep is on, so the block markers appended below add nothing in
        ' that case.
        If PBEOpt.bKeep = False Then mySKeep = mySESC & "MK"         'include all the keeptogether formatting
        sPrint = ""
        Dim sCompany As String = mContact.Name.Company
        Dim sName As String = "" 'current name
        Dim sNameLF As String = ApiContactNameItem.FormatLastFirst(mContact.Name)
        Dim sLast As String = mContact.Name.Last
        Dim sFirst As String = mContact.Name.First
        ' The full name, with any nickname in parentheses, is built only when a last-first form
        ' exists; otherwise sName stays empty and the company line stands in.
        If sNameLF.Length > 0 Then
            sName = ApiContactNameItem.FormatFullLastFirst(mContact.Name, True)
            If mContact.Name.Nickname.Trim.Length > 0 Then
                sName = sName & " (" & mContact.Name.Nickname.Trim & ")"
            End If
        End If
        'setup the beginning of the print data file sPrint
        If PBEOpt.SortedByCompany Then
            If sCompany.Length > 0 Then
                sPrint = sPrint & sCompany & vbCrLf
            End If
            If sName.Length > 0 Then
                sPrint = sPrint & sName & vbCrLf
            End If
        Else
            If sName.Length > 0 Then
                sPrint = sPrint & sName & vbCrLf
            ElseIf sCompany.Length > 0 Then
                sPrint = sPrint & sCompany & vbCrLf
            End If
        End If
        Dim bAType As Boolean = PBEOpt.bAType
        Dim bACounty As Boolean = PBEOpt.bACounty
        Dim iTmpLen As Integer
        Dim iLoopPos As Integer
        Dim bItem As Boolean
        Dim sItem As String
        Dim sAddr As String
        Dim iNumPhones As Integer
        Dim iNumEmails As Integer
        Dim iNumWebs As Integer
        Dim uAddress As DorvaZa.Contact.AddressItem
        Dim sPhone As String
        Dim uPhone As DorvaZa.Contact.PhoneItem
        Dim sEmail As String
        Dim uEmail As DorvaZa.Contact.EmailItem
        Dim sWeb As String
        Dim uWeb As DorvaZa.Contact.WebItem
        If mContact.Addresses?.Count > 0 Then
            ' AddressMode 2 prints every address, 1 only the first, and any other value none; each
            ' printed address is followed by a blank line and the block marker.
            If PBEOpt.AddressMode = 2 Then
                'addresstwo
                For Each uAddress In mContact.Addresses
                    sAddr = ApiContactAddressItem.FormatMailingAddress(uAddress, "<CSZ>", bAType, True, True, True, bACounty, False, False, False, Nothing, False).Trim
                    sAddr = sAddr.Replace(vbTab, "")
                    If sAddr.Length > 0 Then
                        sPrint = sPrint & sAddr & vbCrLf & mySKeep & vbCrLf
                    End If
                Next
            ElseIf PBEOpt.AddressMode = 1 Then
                sAddr = ApiContactAddressItem.FormatMailingAddress(mContact.Addresses(0),
                                                    "<CSZ>", bAType, True, True, True, bACounty, False, False, False, Nothing, False).Trim
                sAddr = sAddr.Replace(vbTab, "")
                If sAddr.Length > 0 Then
                    sPrint = sPrint & sAddr & vbCrLf & mySKeep & vbCrLf
                End If
            End If
        End If
        ' When the first two lines match, e.g. a name line equal to the company line, only one of
        ' them is kept.
        iPosCRLF1 = sPrint.IndexOf(vbCrLf)
        iPosCRLF2 = sPrint.IndexOf(vbCrLf, iPosCRLF1 + 1)
        If iPosCRLF1 >= 0 AndAlso iPosCRLF2 >= 0 Then
            'see if the first two lines are the same
            If sPrint.Substring(0, iPosCRLF1) = sPrint.Substring(iPosCRLF1 + vbCrLf.Length, iPosCRLF2 - iPosCRLF1 - vbCrLf.Length) Then
                'first two lines are the same so get rid of the second line
                sPrint = sPrint.Substring(iPosCRLF1 + vbCrLf.Length)
            End If
        End If
        ' iTmpLen records where the phone text starts so the PhoneRight step can take it back out
        ' again.
        iTmpLen = sPrint.Length
        If mContact.Phones?.Count > 0 Then
            ' PhoneMode 2 prints every phone, including empty ones when bBlankPhones is on, and 1
            ' prints the first phone if it is not empty; more than one phone ends with the block
            ' marker, a single phone with a blank line.
            If PBEOpt.PhoneMode = 2 Then
                'phonemulti
                For Each uPhone In mContact.Phones
                    If PBEOpt.bBlankPhones OrElse ApiContactPhoneItem.IsEmpty(uPhone, True) = False Then
                        sPhone = ApiContactPhoneItem.FormatPhone(uPhone, -1, False)
                        If sPhone.Length > 0 Then
                            sPrint = sPrint & sPhone & vbCrLf
                            iNumPhones = iNumPhones + 1
                        End If
                    End If
                Next
                If iNumPhones > 1 Then
                    sPrint = sPrint & mySKeep & vbCrLf
                ElseIf iNumPhones > 0 Then
                    sPrint = sPrint & vbCrLf
                End If
            ElseIf PBEOpt.PhoneMode = 1 Then
                uPhone = mContact.Phones(0)
                If ApiContactPhoneItem.IsEmpty(uPhone, True) = False Then
                    sPhone = ApiContactPhoneItem.FormatPhone(uPhone, -1, False)
                    sPhone = sPhone.Replace(vbTab, "")
                    If sPhone.Length > 0 Then
                        sPrint = sPrint & sPhone & vbCrLf & vbCrLf
                    End If
                End If
            End If
            ' Moves each phone line beside an earlier line, after a tab. Example: "Name", "Addr"
            ' with phones P1 and P2 gives "Name" tab "P1" and "Addr" tab "P2"; a third phone finds
            ' no line break left and is appended at the end. Splitting on both CR and LF yields
            ' empty pieces, which are skipped.
            If PBEOpt.bPhoneRight AndAlso iTmpLen > 0 Then
                'phone right
                Dim sPhoneRight As String = sPrint.Substring(iTmpLen)
                sPrint = sPrint.Substring(0, iTmpLen)         'start over
                Dim asLines() As String = sPhoneRight.Split(vbCrLf.ToCharArray)
                Dim iNumLines As Integer = asLines.GetUpperBound(0) + 1
                Dim iLineNum As Integer = 0
                Dim iLoopPos2 As Integer = 0
                For iLineNum = 0 To iNumLines - 1
                    If asLines(iLineNum).Length > 0 Then
                        'make sure we are not printing to the next virtual field
                        If iLoopPos2 >= 0 AndAlso iLoopPos2 < sPrint.Length Then
                            iLoopPos2 = sPrint.IndexOf(vbCrLf, iLoopPos2)
                            If iLoopPos2 >= 0 Then
                                'if it is there add the phone
                                sPrint = sPrint.Substring(0, iLoopPos2) & vbTab & asLines(iLineNum) & sPrint.Substring(iLoopPos2)
                                'increment the position counter by the posttextlen + newline lengths
                                iLoopPos2 = iLoopPos2 + vbTab.Length() + asLines(iLineNum).Length + vbCrLf.Length
                            Else
                                'if not add the line to the end of the text in that virtual field
                                sPrint = sPrint & asLines(iLineNum)
                            End If
                        Else
                            'the sPrint is shorter than the length of iLoopPos so just add the line at the end
                            sPrint = sPrint & asLines(iLineNum)
                        End If
                    End If
                Next iLineNum

            End If
        End If
        ' Emails follow the same rule as phones: more than one ends with the block marker, one
        ' with a blank line.
        If PBEOpt.bEmail2 Then
            If mContact.Emails?.Count > 0 Then
                'email
                For Each uEmail In mContact.Emails
                    sEmail = ApiContactEmailItem.FormatEmail(uEmail)
                    If sEmail.Length > 0 Then
                        sPrint = sPrint & sEmail & vbCrLf
                        iNumEmails = iNumEmails + 1
                    End If
                Next
                If iNumEmails > 1 Then
                    sPrint = sPrint & mySKeep & vbCrLf
                ElseIf iNumEmails > 0 Then
                    sPrint = sPrint & vbCrLf
                End If
            End If
        End If
        If PBEOpt.bWeb Then
            If mContact.Webs?.Count > 0 Then
                'web
                For Each uWeb In mContact.Webs
                    sWeb = ApiContactWebItem.FormatWeb(uWeb)
                    If sWeb.Length > 0 Then
                        sPrint = sPrint & sWeb & vbCrLf
                        iNumWebs = iNumWebs + 1
                    End If
                Next
                If iNumWebs > 1 Then
                    sPrint = sPrint & mySKeep & vbCrLf
                ElseIf iNumWebs > 0 Then
                    sPrint = sPrint & vbCrLf
                End If
            End If
        End If
        ' bItem adds one blank line after the owner and date group when any of the three is
        ' printed.
        bItem = False
        If PBEOpt.bOwner Then
            bItem = True
            sPrint = sPrint & "Owner: " & mContact.Details.OwnerName & vbCrLf
        End If
        If PBEOpt.bEntered Then
            bItem = True
            sPrint = sPrint & "Date Entered: " & mContact.Details.CreateUTCDate.ToLocalTime.ToString & vbCrLf
        End If
        If PBEOpt.bEdited Then
            bItem = True
            sPrint = sPrint & "Date Edited: " & mContact.Details.EditUTCDate.ToLocalTime.ToString & vbCrLf
        End If
        If bItem Then sPrint = sPrint & vbCrLf  '2 lines if any of owner-edit
        ' Only custom fields with a value are printed, one "FieldName : value" line each, and the
        ' group is followed by a blank line.
        If PBEOpt.bCustom Then
            'custom  - not published on email yet
            If mContact.Customs?.Count > 0 Then
                sItem = ""
                For Each uCustom As DorvaZa.Contact.CustomItem In mContact.Customs
                    Dim sCustomTypedValue As String = uCustom.TypedValue
                    If String.IsNullOrEmpty(sCustomTypedValue) = False Then
                        sItem = sItem & uCustom.FieldName & " : " & sCustomTypedValue & vbCrLf
                    End If
                Next
                If sItem.Length > 0 Then
                    sPrint = sPrint & sItem & vbCrLf
                End If
            End If
        End If
        ' A cache with roots but nothing to list prints the "Not on Any Folders" heading; a
        ' missing or empty cache prints no folder section.
        If PBEOpt.bFolders Then
            If mContactFolderCache?.Roots?.Count > 0 Then
                Dim asFolders = QUAVABEX.Api.ModelsEx.FolderCacheNameEx.FormatAll(mContactFolderCache, False, True)
                If asFolders?.Count > 0 Then
                    Dim sFoldText As String = ""
                    For Each sFolder In asFolders
                        sFoldText = sFoldText & sFolder.Replace(vbTab, "    ") & vbCrLf
                    Next
                    sPrint = sPrint & "*** Folders ***" & vbCrLf & sFoldText & vbCrLf
                Else
                    sPrint = sPrint & "*** Not on Any Folders ***" & vbCrLf & vbCrLf
                End If
            End If
        End If
        ' Consecutive links that have a valid parent are indented one level deeper each: links A,
        ' B, C where B and C have parents print as "A", "_ B" and "___ C", since level n uses 2n -
        ' 1 underscores.
        If PBEOpt.bCat Then
            If mContact.CatLinks?.Count > 0 Then
                Dim sTmpCat = ""
                Dim DoneSub As Integer = 0
                For Each uCatLink As DorvaZa.Contact.CatLinkItem In mContact.CatLinks
                    If AccGuidHelper.IsValidGuidAndNotNullGuid(uCatLink.ParentCatID, "B") Then
                        DoneSub = DoneSub + 1
                    Else
                        DoneSub = 0
                    End If
                    If DoneSub > 0 Then
                        If DoneSub = 1 Then
                            sTmpCat = sTmpCat & "_ " & uCatLink.Name & vbCrLf
                        Else
                            sTmpCat = sTmpCat & StrDup((DoneSub + DoneSub - 1), "_"c) & " " & uCatLink.Name & vbCrLf    'all indents except the last

                        End If
                    Else
                        sTmpCat = sTmpCat & uCatLink.Name & vbCrLf  'Done = 0
                    End If
                Next
                If sTmpCat.Length > 0 Then
                    sPrint = sPrint & "*** Categories ***" & vbCrLf & sTmpCat & vbCrLf & vbCrLf
                End If
            End If
        End If
        ' Each notes block is preceded by a blank line unless the text already ends with one.
        If PBEOpt.bNotesPublic Then
            'notes(public)
            If String.IsNullOrWhiteSpace(mContact.Notes) = False Then
                If sPrint.EndsWith(vbCrLf & vbCrLf) = False Then sPrint = sPrint & vbCrLf
                sPrint = sPrint & "*** Public Notes ***" & vbCrLf & mContact.Notes.Trim & vbCrLf & vbCrLf
            End If
        End If
        If PBEOpt.bNotesPersonal Then
            'notes(personal)
            If String.IsNullOrWhiteSpace(mContact.MyNotes) = False Then
                If sPrint.EndsWith(vbCrLf & vbCrLf) = False Then sPrint = sPrint & vbCrLf
                sPrint = sPrint & "*** Personal Notes ***" & vbCrLf & mContact.MyNotes.Trim & vbCrLf & vbCrLf
            End If
        End If
        'trim the final newline characters 
        sPrint = sPrint.Trim
        Dim bEndIsKeep As Boolean
        ' Trailing block markers are stripped one by one; if there was at least one, a single
        ' marker is put back after a line break, otherwise a non-empty record just gets one line
        ' break.
        If String.IsNullOrEmpty(mySKeep) = False Then
            bEndIsKeep = (sPrint.EndsWith(mySKeep))
            Dim bTrimKeep As Boolean = bEndIsKeep
            Do While bTrimKeep = True
                sPrint = sPrint.Substring(0, sPrint.Length - mySKeep.Length).TrimEnd()
                bTrimKeep = (sPrint.EndsWith(mySKeep))
            Loop
            If bEndIsKeep = True Then
                sPrint = sPrint & vbCrLf & mySKeep
            ElseIf sPrint.Length > 0 Then
                sPrint = sPrint & vbCrLf  'kludge to solve carriage return problem
            End If
        ElseIf sPrint.Length > 0 Then
            sPrint = sPrint & vbCrLf  'kludge to solve carriage return problem
        End If
        'set Keeptogether on and off
        If sPrint.Length > 0 Then
            Dim mySKS As String = mySESC & "KS "
            Dim mySKE As String = mySESC & "KE "
            Dim mySZS As String = mySESC & "ZS "
            Dim mySTP2 As String = mySESC & "TP2 "
            Dim mySTP3 As String = mySESC & "TP3 "
            Dim mySTP4 As String = mySESC & "TP4 "
            Dim sPRestF As String = ""
            sPRestF = ""
            Dim sNB As String
            ' With bold names, the first line is printed in style 3 and the rest in style 2;
            ' without it the whole record uses style 2. ZS is put before the remaining text only
            ' when it does not already start with a command.
            If PBEOpt.bBold Then
                'add restore to the beginning of second and subsequent lines
                iLoopPos = sPrint.IndexOf(vbCrLf)
                Dim sLine1 As String = sPrint.Substring(0, iLoopPos + vbCrLf.Length)
                Dim sLine2 As String = sPrint.Substring(iLoopPos + vbCrLf.Length)
                If sLine2.Length > 0 AndAlso sLine2.StartsWith(mySESC) = False Then
                    sLine2 = mySZS & sLine2
                End If
                sPrint = mySTP3 & mySZS & sLine1 & mySTP2 & sPRestF & sLine2               'first line in the bold font, then the second font
            ElseIf sPRestF.Length > 0 Then
                'add restore to the beginning of second and subsequent lines
                iLoopPos = sPrint.IndexOf(vbCrLf)
                Dim sLine1 As String = sPrint.Substring(0, iLoopPos + vbCrLf.Length)
                Dim sLine2 As String = sPrint.Substring(iLoopPos + vbCrLf.Length)
                If sLine2.Length > 0 AndAlso sLine2.StartsWith(mySESC) = False Then
                    sLine2 = mySZS & sLine2
                End If
                sPrint = mySTP2 & mySZS & sLine1 & sPRestF & sLine2
            Else
                sPrint = mySTP2 & mySZS & sPrint
            End If
            'Alpha handling
            sNB = ""
            ' The group letter is the first character of the field the list is sorted by, falling
            ' back from name to company or from company to name; last and first name sorts have no
            ' fallback. The letter is uppercased before comparing.
            If PBEOpt.SortedByName Then
                If sNameLF.Length > 0 Then
                    sNB = sNameLF.Substring(0, 1)
                ElseIf sCompany.Length > 0 Then
                    sNB = sCompany.Substring(0, 1)
                End If
            ElseIf PBEOpt.SortedByCompany Then
                If sCompany.Length > 0 Then
                    sNB = sCompany.Substring(0, 1)
                ElseIf sNameLF.Length > 0 Then
                    sNB = sNameLF.Substring(0, 1)
                End If
            ElseIf PBEOpt.SortedByLastName Then
                If sLast.Length > 0 Then
                    sNB = sLast.Substring(0, 1)
                End If
            ElseIf PBEOpt.SortedByFirstName Then
                If sFirst.Length > 0 Then
                    sNB = sFirst.Substring(0, 1)

                End If
            End If
            sNB = sNB.ToUpper  'make sure the first letter is uppercase
            Dim bNewGroup As Boolean
            ' A new group starts when the letter sorts after the previous one. AlphaChar starts
            ' empty, so the first entry with any letter starts a group, and an entry with no
            ' letter never does; previous B and current C start a group, previous C and current C
            ' do not.
            If PBEOpt.AlphaChar Is Nothing OrElse PBEOpt.AlphaChar < sNB Then
                bNewGroup = True
                PBEOpt.AlphaChar = sNB
            End If
            If PBEOpt.bAlphaH Then
                'bold heading
                If bNewGroup AndAlso sNB.Length > 0 Then
                    ' The heading uses style 4, e.g. "- C -" on its own line before the record.
                    sPrint = mySTP4 & mySZS & "- " & sNB & " -" & vbCrLf & sPrint
                End If
            End If
            'may not need to look for the tabstop phones as those are already set to keeptogether
            If PBEOpt.bKeep Then
                'add keeptogether
                If String.IsNullOrEmpty(mySKeep) = False Then
                    sPrint = sPrint.Replace(mySKeep, "")
                End If
                ' With keep-together on, the whole record is wrapped as one block.
                sPrint = mySKS & sPrint & mySKE
            Else
                'delete the keeptogether at the end, leaving the space after the {K}
                If String.IsNullOrEmpty(mySKeep) = False AndAlso sPrint.Contains(mySKeep) Then
                    ' Markers become block boundaries from the last one backwards: A, marker, B,
                    ' marker, C ends as KS A KE, KS B KE, then C outside any block. ZS is added
                    ' after a boundary when the text there does not start with a command.
                    iLoopPos = sPrint.LastIndexOf(mySKeep, StringComparison.OrdinalIgnoreCase)
                    Dim sTmp1 As String = sPrint.Substring(0, iLoopPos)
                    Dim sTmp2 As String = sPrint.Substring(iLoopPos + mySKeep.Length)
                    If sTmp1.StartsWith(mySESC) OrElse sTmp1.Length = 0 Then
                        sTmp1 = mySKS & sTmp1
                    Else
                        sTmp1 = mySKS & mySZS & sTmp1
                    End If
                    If sTmp2.StartsWith(mySESC) OrElse sTmp2.Length = 0 Then
                        sTmp2 = mySKE & sTmp2
                    Else
                        sTmp2 = mySKE & mySZS & sTmp2
                    End If
                    sPrint = sTmp1 & sTmp2
                    iLoopPos = sPrint.LastIndexOf(mySKeep, StringComparison.OrdinalIgnoreCase)
                    Do While iLoopPos >= 0
                        sTmp1 = sPrint.Substring(0, iLoopPos)
                        sTmp2 = sPrint.Substring(iLoopPos + mySKeep.Length)
                        If sTmp2.StartsWith(mySESC) Then
                            sPrint = sTmp1 & mySKE & mySKS & sTmp2     'prior to escape character
                        Else
                            sPrint = sTmp1 & mySKE & mySKS & mySZS & sTmp2     'prior to escape character
                        End If
                        iLoopPos = sPrint.LastIndexOf(mySKeep, StringComparison.OrdinalIgnoreCase)
                    Loop
                End If
            End If
            ' Trailing ZS codes left by the steps above are removed before the page break codes
            ' are added.
            Do While sPrint.EndsWith(mySZS)
                sPrint = sPrint.Substring(0, sPrint.Length - mySZS.Length)
            Loop
            ' One entry per page: every entry except the last ends with ZB1.
            If PBEOpt.bPerPage Then
                'perpage: both 1 and 2 column widths
                If PBEOpt.bLastEntry = False Then sPrint = sPrint & mySESC & "ZB1 "        'print each on a separate page
                'ZB1 starts a new vpage (next field), so starts new page if last entry on page
            Else
                ' With alpha pages, a new letter group starts on a new page, except for the first
                ' entry.
                If bNewGroup AndAlso PBEOpt.bAlphaP AndAlso PBEOpt.bFirstEntry = False Then
                    sPrint = mySESC & "ZB1 " & sPrint        'ignore blank lines after because starting new page 

                End If
                ' Each record then ends with ZS and a line break, so the next record starts on a
                ' new line.
                sPrint = sPrint & mySZS & vbCrLf       'don't restore the font just add a CR here

            End If
        End If
L0:
        On Error Resume Next
        Return iRC
L1:
        ' Errors return -453 without setting a description; MyPrintContactsWizNet supplies text
        ' from the code when none is set.
        iRC = -453
        Resume L0
    End Function

    ''' <summary>
    ''' Loads one contact into mContact, asking GetContact2 only for the sections the options will
    ''' print, and loads its folders when folder printing is on. Returns 0 on success, 1 for an
    ''' entry ID that fails the GUID check, -101 when no contact comes back, -102 when access is
    ''' denied, the folder load's code, or -111 for an exception.
    ''' </summary>
    Private Function MyPrintPBGetEntryWizNet(ByVal sEntryID As String,
                                            ByVal PBEOpt As AccPrintPBOptions, ByVal bDoMsg As Boolean) As Integer
        'Reads the record identifed by EntryID and extracts the data needed for printing the entry
        'This version is used with the new PrintPB Wizard
        'PBEOpt is the print options
        'Return the data in the uPBDEntry structure
        Dim iRC As Integer
        Dim sMsg As String = ""
        Try
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                mContactFolderCache = Nothing
                Dim bAddr As Boolean = False
                Dim bPhone As Boolean = False
                If PBEOpt.AddressMode = 2 _
                        OrElse PBEOpt.AddressMode = 1 Then
                    bAddr = True
                End If
                If PBEOpt.PhoneMode = 2 _
                        OrElse PBEOpt.PhoneMode = 1 Then
                    bPhone = True
                End If
                ' Addresses and phones are requested only when their print mode is 1 or 2,
                ' matching the modes MyPrintContactDataNet prints.
                mContact = ApiContactItem.GetContact2(sEntryID, bAddr, bPhone,
                            PBEOpt.bEmail2, PBEOpt.bWeb, PBEOpt.bNotesPublic, PBEOpt.bNotesPersonal,
                            PBEOpt.bCustom, PBEOpt.bCat, True, sMsg)
                If mContact Is Nothing Then
                    iRC = -101
                ElseIf mContact.PermissionDenied Then
                    sMsg = "Permission denied"
                    iRC = -102
                End If
                If iRC = 0 Then
                    'get the folders on which the contact is
                    If PBEOpt.bFolders Then
                        iRC = LoadContactFolders(sEntryID, sMsg)
                    End If
                End If
            Else
                sMsg = "Invalid EntryID"
                mContact = Nothing
                mContactFolderCache = Nothing
                iRC = 1
            End If
        Catch ex As Exception
            iRC = -111
            sMsg = ex.ToString
        End Try
        ' The message includes the detail text from the failed step; the caller still receives the
        ' code.
        If bDoMsg AndAlso iRC <> 0 Then
            'message the user
            oaMsgBox(mParentForm, "Unable to get contact." & vbCrLf & vbCrLf & sMsg, "")
        End If
        Return iRC
    End Function

    ''' <summary>
    ''' Asks the folder cache service for every kind of folder and list the contact is on. On any
    ''' failure, including an HTTP error turned into an exception, it returns -101 with the details
    ''' in sError and leaves mContactFolderCache as Nothing.
    ''' </summary>
    Private Function LoadContactFolders(ByVal sEntryID As String,
                                            Optional ByRef sError As String = Nothing) As Integer
        'Read the list of folders on which this OA Contact resides
        'to be used to get the folder path data for Outlook folder items
        'Set mContactFolderCache to the folder data if the entry is found
        Try
            mContactFolderCache = Nothing 'Set to Nothing just in case the action fails
            Dim uReq As New DorvaZa.FolderCache.CacheContactRequest
            With uReq
                .aid = ApiCredentials.gApiAid
                .sid = ApiCredentials.gApiSid
                .tzid = TimeZoneInfo.Local.Id
                .EntryID = sEntryID
                .GetMyFolders = True
                .GetMyPB = True
                .GetProxyFolders = True
                .GetProxyPB = True
                .GetPublicFolders = True
                .GetSharedFolders = True
                .IncludeInactiveProxies = True
                .IncludeLists = True
                .IncludeInactiveFolderStatus = True
            End With 'uReq
            Dim uCmd As New OaApiClient.FolderCache.CacheContact(ApiHttpClient.gApiHttpClient)
            With uCmd
                If .DoAction(uReq) <> 0 Then
                    Throw New Exception(.HttpError.Message)
                End If
                Dim uResult As DorvaZa.FolderCache.CacheContactResult = .ResultObject
                mContactFolderCache = uResult.Cache
            End With 'uCmd
            Return 0
        Catch ex As Exception
            sError = ex.ToString
        End Try
        Return -101
    End Function

    Public Property ErrorDescription As String
        Get
            ' Callers read this after a nonzero return; each public Print method clears it first.
            Return msErrorDescription
        End Get
        Set
            msErrorDescription = Value
        End Set
    End Property


#Region "PrintCategories"
    Private Function MyPrintCatWiz(ByVal uPrintDef As PrintDefPBFormat,
            ByVal uPrintPBSettings As AccPrintSettingsPB,
            ByVal sPrintFile As String, ByVal frm As frmStopPrint) As Integer
        '.NET Version
        'Note the CatCache Class is used from here forward to avoid multiple GETCATLIST calls
        On Error GoTo L1
        ' Writes the category list sorted by full path and indented by depth, with three progress
        ' steps: gathering, sorting and formatting. A Stop press skips the remaining steps; the
        ' end codes are still written.
        If String.IsNullOrWhiteSpace(sPrintFile) Then
            msErrorDescription = "The print file is not specified."
            Return -1001
        Else
            myKillFile(sPrintFile)
        End If
        Dim iRC As Integer
        Dim iPRN As Integer
        Dim bFrm As Boolean = (Not (frm Is Nothing))
        Dim bNum As Boolean = uPrintPBSettings.UseNums
        Dim iCopies As Integer = uPrintPBSettings.NumberOfCopies
        Dim sESC As String = Convert.ToChar(Keys.Escape)
        Dim bOpen As Boolean
        iPRN = FreeFile()
        FileOpen(iPRN, sPrintFile, OpenMode.Binary, OpenAccess.Write)
        bOpen = True
        If iRC = 0 Then
            Dim iPctNumOf As Integer
            Dim iPctDone As Integer
            Dim sPrnInit As String = ""
            iRC = PrintFileInitFullNew(sPrnInit, uPrintDef, uPrintPBSettings.UseDate, uPrintPBSettings.UsePage, uPrintPBSettings.Header, uPrintPBSettings.PhoneRight)
            If iRC = 0 Then
                'print the initialization point
                FilePut(iPRN, sPrnInit)
                sPrnInit = sESC & "TP2 " & sESC & "ZS "     'second font specification
                FilePut(iPRN, sPrnInit)
                If bFrm Then
                    frm.PercentOn()
                    iPctNumOf = 3
                    iPctDone = 0
                End If
            End If
            Dim bLoop As Boolean = True
            'Get the catList and create the sSortString
            Dim sSortString As String = ""
            ' cSep separates the levels inside one category's full name and cDelimiter separates
            ' categories in sSortString; the split and the level count below rely on neither
            ' character appearing in category names.
            Dim cSep As Char = Convert.ToChar(1)
            Dim cDelimiter As Char = Convert.ToChar(2)
            Dim iCount As Integer
            Dim acCat() As String = Nothing
            If iRC = 0 Then
                If bLoop Then
                    If mCategoryCache?.CatList?.Count > 0 Then
                        'loop thru the entries in the catlist from the .NET routine
                        Dim sCatString As String
                        For Each uCat As DorvaZa.CatCache.CacheItem In mCategoryCache.CatList
                            iCount = iCount + 1
                            ' Building the full path for each category means sorting the paths
                            ' places every subcategory directly after its parent.
                            sCatString = QUAVABEX.Api.ModelsEx.CatCacheListEx.FormatFullName(mCategoryCache, uCat.CatID, False, "      ", 0, cSep)
                            If sSortString.Length > 0 Then
                                sSortString = sSortString & cDelimiter & sCatString
                            Else
                                sSortString = sCatString
                            End If
                        Next uCat
                        If bFrm Then
                            bLoop = Not (frm.Stopped())          'if user pressed STOP
                        End If
                    End If
                End If
            End If
            If iRC = 0 Then
                If bLoop Then
                    If bFrm Then
                        iPctDone = iPctDone + 1
                        frm.SetPercent(iPctDone, iPctNumOf, False)
                    End If
                    ' Only two or more categories need sorting; a single one is placed in the
                    ' array as is, and none leaves acCat empty.
                    If iCount > 1 Then
                        acCat = Split(sSortString, cDelimiter)
                        If Not AccSortHelper.SortArray(acCat, iCount, True) Then
                            iRC = -999
                            msErrorDescription = "Unable to sort the categories."
                        End If
                    ElseIf iCount = 1 Then
                        ReDim acCat(0)
                        acCat(0) = sSortString
                    End If
                    If bFrm Then
                        bLoop = Not (frm.Stopped())          'if user pressed STOP
                    End If
                End If
            End If
            If iRC = 0 Then
                If bLoop Then
                    If bFrm Then
                        iPctDone = iPctDone + 1
                        frm.SetPercent(iPctDone, iPctNumOf, False)
                    End If
                    sSortString = ""
                    Dim sCat As String
                    Dim iNum As Integer
                    Dim iSep1 As Integer
                    Dim iTop As Integer = iCount - 1      'index goes from [0] to [iTop]
                    ' Each level separator is counted and changed to cDelimiter, then only the
                    ' last segment is printed behind one "|-- " per level: path A, B, C gives "|--
                    ' |-- C".
                    For iNum = 0 To iTop
                        sCat = acCat(iNum)
                        'count the number of separator chars 
                        Dim iNumInd As Integer = 0
                        iSep1 = sCat.IndexOf(cSep)
                        Do While iSep1 >= 0
                            iNumInd = iNumInd + 1
                            sCat = sCat.Substring(0, iSep1) & cDelimiter & sCat.Substring(iSep1 + 1)
                            iSep1 = sCat.IndexOf(cSep)
                        Loop
                        If iNumInd > 0 Then
                            iSep1 = sCat.LastIndexOf(cDelimiter)
                            If iSep1 >= 0 Then
                                sCat = (New String(cSep, iNumInd)).Replace(cSep, "|-- ") & sCat.Substring(iSep1 + 1)
                            End If
                        End If
                        ' With numbers on, each line starts with its one-based position and two
                        ' spaces, e.g. "3.  ".
                        If bNum Then
                            sSortString = sSortString & (iNum + 1).ToString & ".  " & sCat + vbCrLf
                        Else
                            sSortString = sSortString & sCat + vbCrLf
                        End If
                    Next iNum
                    If bFrm Then
                        bLoop = Not (frm.Stopped())          'if user pressed STOP
                    End If
                End If
            End If
            If iRC = 0 Then
                If bFrm Then
                    iPctDone = iPctDone + 1
                    frm.SetPercent(iPctDone, iPctNumOf, False)
                End If
                FilePut(iPRN, sSortString)
                'Print the end of file with line feed and form feed
                Dim sPrnTrm As String
                sPrnTrm = sESC & "VE "     'set virtual page end
                Dim iNum As Integer
                For iNum = 2 To iCopies
                    sPrnTrm = sPrnTrm & sESC & "ZR "
                Next iNum
                sPrnTrm = sPrnTrm & sESC & "ZE "
                FilePut(iPRN, sPrnTrm)
            End If
        End If
L0:
        On Error Resume Next
        If bOpen Then
            FileClose(iPRN)
            bOpen = False
        End If
        Return iRC
L1:
        msErrorDescription = $"Unable to print the Categories: {Err.Description}"
        iRC = -1993
        Resume L0
    End Function
#End Region

#Region "Print Custom Merge - Specify Merge Fields"
    ''' <summary>
    ''' Fetches the stored custom merge field list from the service, then writes one line per entry:
    ''' "Custom" plus its one-based position, an equals sign and the resolved field name, e.g.
    ''' "Custom3 = " followed by the name; an empty selection leaves the name blank. A failed list
    ''' fetch returns -101 before the file is opened.
    ''' </summary>
    Private Function MyPrintCustMergeWiz(ByVal uPrintDef As PrintDefPBFormat, ByVal uPrintPBWizOpt As AccPrintSettingsPB,
                                       ByVal sPrintFile As String, ByVal frm As frmStopPrint) As Integer
        '.NET version
        On Error GoTo L1
        If String.IsNullOrWhiteSpace(sPrintFile) Then
            msErrorDescription = "The print file is not specified."
            Return -1001
        Else
            myKillFile(sPrintFile)
        End If
        Dim iRC As Integer
        Dim bFrm As Boolean = (Not (frm Is Nothing))
        Dim bNum As Boolean = uPrintPBWizOpt.UseNums
        Dim iCopies As Integer = uPrintPBWizOpt.NumberOfCopies
        Dim sESC As String = Convert.ToChar(Keys.Escape)
        'get the CustomMergeFields from the OACustomMerge "{00000000-0000-0000-0000-000000000000}" PB Record
        'and add them to uCustomMerge.Selection collection
        Dim uCustomMerge As New DorvaZa.ListItems.ListItemsEx
        Dim uReq As New DorvaZa.ListItems.GetListRequest
        With uReq
            .aid = ApiCredentials.gApiAid
            .sid = ApiCredentials.gApiSid
            .tzid = TimeZoneInfo.Local.Id
            .Key = New DorvaZa.ListItems.ListKey With {
                .UserID = "{00000000-0000-0000-0000-000000000000}",
                .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.CustomMergeFields
                }
        End With 'uReq
        Dim uCmd As New OaApiClient.ListItems.GetList(ApiHttpClient.gApiHttpClient)
        With uCmd
            If .DoAction(uReq) <> 0 Then
                iRC = -101
                msErrorDescription = $"Unable to get the CustomMergeFields list.{vbCrLf}{vbCrLf}{.HttpError.Message}"
            Else
                Dim uResult As DorvaZa.ListItems.GetListResult = .ResultObject
                uCustomMerge.Selection = uResult.Selection
            End If
        End With 'uCmd
        Dim iPRN As Integer
        Dim bOpen As Boolean
        If iRC = 0 Then
            iPRN = FreeFile()
            FileOpen(iPRN, sPrintFile, OpenMode.Binary, OpenAccess.Write)
            bOpen = True
            Dim sPrnInit As String = ""
            iRC = PrintFileInitFullNew(sPrnInit, uPrintDef, uPrintPBWizOpt.UseDate, uPrintPBWizOpt.UsePage, uPrintPBWizOpt.Header, uPrintPBWizOpt.PhoneRight)
            If iRC = 0 Then
                'print the initialization point
                FilePut(iPRN, sPrnInit)
                sPrnInit = sESC & "TP2 " & sESC & "ZS "
                FilePut(iPRN, sPrnInit)
                If bFrm Then
                    frm.PercentOn()
                End If
                Dim iDone As Integer
                Dim iNumOf As Integer
                iNumOf = uCustomMerge.Count
                For iDone = 1 To iNumOf
                    Dim sPrnRec As String = "Custom" & iDone.ToString & " = "
                    ' With numbers on, the position appears twice, e.g. "3. Custom3 = ".
                    If bNum Then sPrnRec = iDone.ToString & ". " & sPrnRec
                    Dim sFld As String
                    sFld = uCustomMerge.Selection(iDone - 1)
                    If String.IsNullOrWhiteSpace(sFld) = False Then
                        sPrnRec = sPrnRec & AccPBFieldName.GetFieldName(sFld, mFields, mCategoryCache, AccPBFieldName.FieldNameType_Enum.Merge)
                    End If
                    sPrnRec = sPrnRec & vbCrLf
                    FilePut(iPRN, sPrnRec)
                    If bFrm Then
                        If frm.Stopped() Then Exit For
                        frm.SetPercent(iDone, iNumOf, False)
                    End If
                Next iDone
                'Print the end of file with line feed and form feed
                sPrnInit = sESC & "VE "     'set virtual page end
                For iDone = 2 To iCopies
                    sPrnInit = sPrnInit & sESC & "ZR "
                Next iDone
                sPrnInit = sPrnInit & sESC & "ZE "
                FilePut(iPRN, sPrnInit)
                'Close the file
                FileClose(iPRN)
                ' Cleared so the cleanup below does not close the file a second time.
                bOpen = False
            End If
        End If
L0:
        On Error Resume Next
        If bOpen Then
            FileClose(iPRN)
            bOpen = False
        End If
        Return iRC
L1:
        iRC = -1019
        Resume L0
    End Function
#End Region

#Region "Print Listing On Screen"
    Private Function MyPrintListingOnScreen(ByVal uPrintDef As PrintDefPBFormat, ByVal uPrintPBSettings As AccPrintSettingsPB,
                                   ByVal sPrintFile As String, ByVal frm As frmStopPrint) As Integer
        'print the listing form on screen but in different fonts
        'different fonts are specified in the print def
        On Error GoTo L1
        ' Writes the search result one line per contact, columns separated by tabs, in the order
        ' given by EntryIDFirst and EntryIDNext. The tab stop is set to the width of one display
        ' column so each tab lands at the next column.
        If String.IsNullOrWhiteSpace(sPrintFile) Then
            msErrorDescription = "The print file is not specified."
            Return -1001
        Else
            myKillFile(sPrintFile)
        End If
        Dim iRC As Integer
        Dim iPRN As Integer
        Dim bOpen As Boolean
        Dim sPrnRec As String = ""
        Dim iFont As Integer            'the font index number
        Dim sESC As String = ""
        Dim iRecNum As Integer           'the record sequence number
        Dim asData() As String = Nothing               'the data from the column
        Dim iCol As Integer
        Dim iNumCol As Integer
        Dim sEntryID As String = ""       'the current entryID
        Dim bFrm As Boolean = (Not (frm Is Nothing))

        'print the entries as merge to word so we can control the 
        'fonts in different situations
        iNumCol = mSRDisplay.ColumnCount
        'need to calculate the tabstop
        If uPrintDef.ColNum <= 1 Then
            ' Example: PrintWidth 7.5 with one print column and 3 display columns gives a 2.5 inch
            ' tab stop; with 2 print columns and ColSpace 0.5 it is ((7.5 + 0.5) / 2 - 0.5) / 3,
            ' about 1.17 inch.
            uPrintDef.TabStop = uPrintDef.PrintWidth / iNumCol
        Else
            uPrintDef.TabStop = (((uPrintDef.PrintWidth + uPrintDef.ColSpace) / uPrintDef.ColNum - uPrintDef.ColSpace) / iNumCol)
        End If

        Dim bUseSRBold As Boolean = uPrintPBSettings.UseSRBold
        Dim bUseNums As Boolean = uPrintPBSettings.UseNums
        Dim bUseBlank As Boolean = uPrintPBSettings.UseBlank
        Dim iCopies As Integer = uPrintPBSettings.NumberOfCopies
        iPRN = FreeFile()
        FileOpen(iPRN, sPrintFile, OpenMode.Binary, OpenAccess.Write)
        bOpen = True
        sESC = Convert.ToChar(Keys.Escape)
        sPrnRec = ""
        iRC = PrintFileInitFullNew(sPrnRec, uPrintDef, uPrintPBSettings.UseDate, uPrintPBSettings.UsePage, uPrintPBSettings.Header, uPrintPBSettings.PhoneRight)
        If iRC = 0 Then
            'Send the Init String
            FilePut(iPRN, sPrnRec)
            If bFrm Then frm.PercentOn()
            With mSearchResult
                Dim iNumOf As Integer = .ContactCount - 1
                ' Style 2 is the normal row font; with UseSRBold, rows alternate between styles 2
                ' and 3.
                iFont = 2              'the font index number
                iRecNum = 0
                For iRecord As Integer = 0 To iNumOf
                    If bFrm Then
                        If frm.Stopped Then Exit For
                    End If
                    If iRecord = 0 Then
                        sEntryID = .EntryIDFirst
                    Else
                        sEntryID = .EntryIDNext
                    End If
                    ' Rows whose column data cannot be read are skipped and not counted, so
                    ' numbering and the blank lines follow printed rows only.
                    If .GetColumnDataByEntryIDNet(sEntryID, asData, False) = 0 Then
                        sPrnRec = sESC & "TP" & iFont.ToString & " " & sESC & "ZS "
                        iRecNum = iRecNum + 1
                        If bUseNums Then
                            sPrnRec = sPrnRec & iRecNum.ToString & ".  "
                        End If
                        ' asData is read from index 1 up to the column count.
                        sPrnRec = sPrnRec & asData(1)       'first column might not have a tab
                        For iCol = 2 To iNumCol
                            sPrnRec = sPrnRec & vbTab & asData(iCol)
                        Next iCol
                        sPrnRec = sPrnRec & vbCrLf
                        FilePut(iPRN, sPrnRec)
                        If bUseSRBold Then
                            If iFont = 2 Then iFont = 3 Else iFont = 2
                        End If
                        If bUseBlank Then
                            'blank line every 10 records
                            If (iRecNum Mod 10) = 0 Then
                                sPrnRec = vbCrLf
                                FilePut(iPRN, sPrnRec)
                            End If
                        End If
                    End If
                    ' Progress counts every record visited, including skipped ones, against
                    ' ContactCount.
                    If bFrm Then
                        If frm.Stopped Then Exit For
                        'in foreground printing only, process any screen events
                        frm.SetPercent(iRecord + 1, iNumOf + 1, False)
                    End If
                Next iRecord
                sPrnRec = sESC & "VE "     'set virtual page end
                For iRecord As Integer = 2 To iCopies
                    sPrnRec = sPrnRec & sESC & "ZR "
                Next iRecord
                sPrnRec = sPrnRec & sESC & "ZE "
                FilePut(iPRN, sPrnRec)
            End With
        End If
L0:
        On Error Resume Next
        If bOpen Then
            FileClose(iPRN)
            bOpen = False
        End If
        Return iRC
L1:
        'unknown error
        msErrorDescription = $"Unable to print the Search Result: {Err.Description}"
        iRC = -100
        Resume L0
    End Function
#End Region
#End Region 'Print PB Routines deprecated
#Region "Print Text - specifies the PrintText"
    ''' <summary>
    ''' Same flow as MyWizard for review text: load settings for the mode, show the text print form,
    ''' save settings on OK, then print through MyPrintWithStopForm with the PrintText code and no
    ''' print format. Success is recorded here because MyPrintPB is not used; the info has an empty
    ''' format part, e.g. "Format=:, Printer=P1".
    ''' </summary>
    Private Function MyPrintText() As Integer
        'NET version
        'print the review text to the print file
        On Error GoTo L1
        Dim iRC As Integer
        Dim uPrintPBSettings As New AccPrintSettingsPB    'note a form will be shown and included in this Object
        Dim bOK As Boolean
        Dim uPrinterSettings As System.Drawing.Printing.PrinterSettings = Nothing  'Printer Printing Settings, Nothing for frm.DocPrinterSettings
        With uPrintPBSettings
            .UserID = msUserID
            ' PrintReviewContact sets the mode to ReviewContact before calling this method, so
            ' that branch selects the settings loaded here.
            Select Case mPrintPBWizardMode
                Case AccPrintPBWizardModeEnum.AllFolders
                    .SetModeAllFolders()
                Case AccPrintPBWizardModeEnum.Categories
                    .SetModeCategories()
                Case AccPrintPBWizardModeEnum.Contact
                    .SetModeContact()
                Case AccPrintPBWizardModeEnum.ListingOnScreen
                    .SetModeListingOnScreen()
                Case AccPrintPBWizardModeEnum.MergeFields
                    .SetModeMergeFields()
                Case AccPrintPBWizardModeEnum.ReviewContact
                    .SetModeReviewContact()
                Case AccPrintPBWizardModeEnum.SearchResult
                    .SetModeSearchResult()
            End Select
            iRC = .GetSettings()
            If iRC <> 0 Then
                msErrorDescription = .ErrorDescription
            End If
        End With
        If iRC = 0 Then
            'show the print text form to get the printer and the printing options
            Using frm As New frmPrintText20Net
                With frm
                    iRC = .SetupForm(uPrintPBSettings)
                    If iRC <> 0 Then
                        msErrorDescription = .ErrorDescription
                    Else
                        Cursor.Current = Cursors.Default
                        .ShowDialog()
                        bOK = .IsOK
                        If bOK = True Then
                            uPrinterSettings = .DocPrinterSettings
                        End If
                    End If
                End With
            End Using 'frm
        End If
        If iRC = 0 Then
            'Save the Print Settings
            If bOK = True Then
                With uPrintPBSettings
                    iRC = .SaveSettings()
                    If iRC <> 0 Then
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End If
        End If
        If iRC = 0 Then
            'Do the printing if bOK = True
            If bOK = True Then
                Dim bUserCanceled As Boolean
                ' The text itself travels in msPrintText; empty text comes back as a cancel with
                ' iRC 0, which leaves mbPrintSuccess False and nothing is logged.
                iRC = MyPrintWithStopForm(PSTOP_PrintText, Nothing, uPrintPBSettings, uPrinterSettings, bUserCanceled, msPrintText)
                mbPrintSuccess = (iRC = 0 AndAlso bUserCanceled = False)
                If mbPrintSuccess = True Then
                    msPrintSuccessInfo = $"Format=:, Printer={uPrinterSettings?.PrinterName}"
                End If
            End If
        End If
L0:
        On Error Resume Next
        Return iRC
L1:
        msErrorDescription = $"Unable to complete text printing: {Err.Description}"
        iRC = -6351
        Resume L0
    End Function
#End Region

End Class
End Namespace
