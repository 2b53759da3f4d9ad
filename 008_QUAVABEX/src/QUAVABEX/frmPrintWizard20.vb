' Runs a multi-page wizard that collects phone book print settings: a print format, then contact
' fields or folders, listing or contact options, and the printer. Each public SetupFormFor method
' stores the caller's format collection and settings object, sets the caption and count, then
' calls mySetupForm, which finds a saved printer, picks the first format and opens the format
' page. Next, Back and Finish all go through MyPrintPBWizState. It copies the page being left into
' mPrintSettings, works out the next page for the current print mode, and then loads and shows
' that page. Finish sets IsOK and only hides the form, so the caller can still read IsOK,
' ErrorDescription and DocPrinterSettings afterwards. Lock flags stop the format-selection
' routines from re-entering each other through the combo box change events.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Drawing.Printing

Imports DorvaZa.FolderCache

Namespace QUAVABEX
Partial Public Class frmPrintWizard20

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Caption suffix set by each setup method and appended to the window title by mySetupForm.
    ''' </summary>
    Private msPrintTitle As String

    ''' <summary>
    ''' A BackState or NextState of PWS_NONE means there is no page in that direction;
    ''' MyPrintPBWizState then disables that button and ignores a move that way.
    ''' </summary>
    Private mWizState As WizardType 'Specifies the current state, next and back settings for each page of the wizard
    ''' <summary>
    ''' Format collection passed in by the caller. Formats created here are added to its Formats
    ''' list, and deleted formats stay in the list flagged IsDeleted, so every lookup below skips
    ''' flagged entries.
    ''' </summary>
    Private mPrintDefFormats As PrintDefPBFormats
    ''' <summary>
    ''' Format currently chosen in FormatCom, found again by MySetSelectedFormat from the selected
    ''' item's key; Nothing when nothing is selected or no undeleted format matches.
    ''' </summary>
    Private mSelectedPrintDef As PrintDefPBFormat
    ''' <summary>
    ''' Settings object filled page by page as the wizard leaves each page (MyFormToPrintPBSettings)
    ''' and read back as it enters a page (MyPrintPBSettingsToForm).
    ''' </summary>
    Private mPrintSettings As AccPrintSettingsPB
    Private mFolderCacheNet As Cache

    ''' <summary>
    ''' Set to 1 by the single-item setups and to the caller's count for the search-result and
    ''' listing setups.
    ''' </summary>
    Private miMaxContactCount As Integer
    ''' <summary>
    ''' Parallel to lstFolderData: msFolderIDs(i) holds the unique ID of the folder shown at list
    ''' index i, and miFolderIDCount is the number of entries filled.
    ''' </summary>
    Private miFolderIDCount As Integer
    Private msFolderIDs() As String

    'Print Wizard States
    Const PWS_NONE As Integer = 0
    ''' <summary>
    ''' Page numbers stored in mWizState; the code only compares them with each other, never does
    ''' arithmetic on them.
    ''' </summary>
    Const PWS_FORMAT As Integer = 1
    Const PWS_CONTACTDATA As Integer = 2
    Const PWS_PRINTER As Integer = 3
    Const PWS_FINISH As Integer = 4
    Const PWS_LISTINGOPTIONS As Integer = 7
    Const PWS_CONTACTOPTIONS As Integer = 8
    Const PWS_FOLDERDATA As Integer = 10

    ''' <summary>
    ''' These captions are the items of lstContactData and also the lookup keys for
    ''' GetContactDataValue and SetContactDataValue, so item text must match them exactly.
    ''' </summary>
    Private Const cDateEntered As String = "Date Created"
    Private Const cDateLastEdited As String = "Date Edited"
    Private Const cEmailAddresses As String = "Email Addresses"
    Private Const cWebAddresses As String = "Web Addresses"
    Private Const cCustomFields As String = "Custom Fields"
    Private Const cCategories As String = "Categories"
    Private Const cPublicNotes As String = "Public Notes"
    Private Const cPersonalNotes As String = "Personal Notes"
    Private Const cFolders As String = "Folders"
    Private Const cOwner As String = "Owner"

    ''' <summary>
    ''' The same key is passed to GetPrinterNoDialog and GetPrinterWithDialog, so the setup, the
    ''' printer page and the Select Printer button all refer to one stored printer choice.
    ''' </summary>
    Private Const cPrinterKey As String = "Phone Book"

    ''' <summary>
    ''' Size limits handed to PaintPictureBox when drawing the format preview.
    ''' </summary>
    Private miPictureBoxWidthMax As Integer
    Private miPictureBoxHeightMax As Integer

    ''' <summary>
    ''' Set to the error text when a setup method fails; reset to empty at the start of each setup.
    ''' </summary>
    Private _ErrorDescription As String
    Public ReadOnly Property ErrorDescription() As String
        Get
            Return _ErrorDescription
        End Get
    End Property
    ''' <summary>
    ''' True only after Finish; reset by each setup and by Cancel.
    ''' </summary>
    Private _IsOK As Boolean
    Public ReadOnly Property IsOK() As Boolean
        Get
            Return _IsOK
        End Get
    End Property

    ''' <summary>
    ''' Printer chosen for the job. It stays Nothing after setup if no stored printer is found and
    ''' the user never picks one.
    ''' </summary>
    Private _DocPrinterSettings As PrinterSettings
    Public Property DocPrinterSettings() As PrinterSettings
        Get
            Return _DocPrinterSettings
        End Get
        Set(ByVal Value As PrinterSettings)
            _DocPrinterSettings = Value
        End Set
    End Property

    ''' <summary>
    ''' Prepares the wizard for a single contact and returns mySetupForm's result, 0 on success. On
    ''' an error here, L1 records the message and -5823, then Resume L0 clears the error and exits.
    ''' The other setup methods follow the same pattern and differ only in count, title, error code
    ''' and folder cache.
    ''' </summary>
    Public Function SetupFormForContact(ByRef uPrintDefFormats As PrintDefPBFormats _
                        , ByRef uPrintPBSettings As AccPrintSettingsPB) As Integer
        On Error GoTo L1
        _ErrorDescription = ""
        _DocPrinterSettings = Nothing
        _IsOK = False
        Me.Icon = My.Resources.ico101
        mPrintDefFormats = uPrintDefFormats
        mPrintSettings = uPrintPBSettings
        mFolderCacheNet = Nothing

        miMaxContactCount = 1
        msPrintTitle = "Contact"
        SetupFormForContact = mySetupForm()
L0:
        On Error Resume Next
        Exit Function
L1:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForContact = -5823
        Resume L0
    End Function
    ''' <summary>
    ''' Search-result setup: keeps the caller's contact count and returns -5824 if it fails before
    ''' mySetupForm returns.
    ''' </summary>
    Public Function SetupFormForSearchResult(ByRef uPrintDefFormats As PrintDefPBFormats _
                        , ByRef uPrintPBSettings As AccPrintSettingsPB _
                        , ByVal lContactCount As Integer) As Integer
        On Error GoTo L1
        _ErrorDescription = ""
        _DocPrinterSettings = Nothing
        _IsOK = False
        Me.Icon = My.Resources.ico101
        mPrintDefFormats = uPrintDefFormats
        mPrintSettings = uPrintPBSettings
        mFolderCacheNet = Nothing
        miMaxContactCount = lContactCount
        msPrintTitle = "Current Search Result"
        SetupFormForSearchResult = mySetupForm()
L0:
        On Error Resume Next
        Exit Function
L1:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForSearchResult = -5824
        Resume L0
    End Function

    ''' <summary>
    ''' Listing setup: keeps the caller's contact count and returns -5825 on its own failure.
    ''' </summary>
    Public Function SetupFormForListingOnScreen(ByRef uPrintDefFormats As PrintDefPBFormats _
                        , ByRef uPrintPBSettings As AccPrintSettingsPB _
                        , ByVal lContactCount As Integer) As Integer
        On Error GoTo L1
        _ErrorDescription = ""
        _DocPrinterSettings = Nothing
        _IsOK = False
        Me.Icon = My.Resources.ico101
        mPrintDefFormats = uPrintDefFormats
        mPrintSettings = uPrintPBSettings
        mFolderCacheNet = Nothing
        miMaxContactCount = lContactCount
        msPrintTitle = "Listing on Screen"
        SetupFormForListingOnScreen = mySetupForm()
L0:
        On Error Resume Next
        Exit Function
L1:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForListingOnScreen = -5825
        Resume L0
    End Function

    ''' <summary>
    ''' Categories setup, titled with the cCategories caption; returns -5827 on its own failure.
    ''' </summary>
    Public Function SetupFormForCategories(ByRef uPrintDefFormats As PrintDefPBFormats _
                        , ByRef uPrintPBSettings As AccPrintSettingsPB) As Integer
        On Error GoTo L1
        _ErrorDescription = ""
        _DocPrinterSettings = Nothing
        _IsOK = False
        Me.Icon = My.Resources.ico101
        mPrintDefFormats = uPrintDefFormats
        mPrintSettings = uPrintPBSettings
        mFolderCacheNet = Nothing
        miMaxContactCount = 1
        msPrintTitle = cCategories
        SetupFormForCategories = mySetupForm()
L0:
        On Error Resume Next
        Exit Function
L1:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForCategories = -5827
        Resume L0
    End Function
    ''' <summary>
    ''' Merge-field setup; returns -5828 on its own failure.
    ''' </summary>
    Public Function SetupFormForMergeFields(ByRef uPrintDefFormats As PrintDefPBFormats _
                        , ByRef uPrintPBSettings As AccPrintSettingsPB) As Integer
        On Error GoTo L1
        _ErrorDescription = ""
        _DocPrinterSettings = Nothing
        _IsOK = False
        Me.Icon = My.Resources.ico101
        mPrintDefFormats = uPrintDefFormats
        mPrintSettings = uPrintPBSettings
        mFolderCacheNet = Nothing
        miMaxContactCount = 1
        msPrintTitle = "Custom Merge Fields"
        SetupFormForMergeFields = mySetupForm()
L0:
        On Error Resume Next
        Exit Function
L1:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForMergeFields = -5828
        Resume L0
    End Function

    ''' <summary>
    ''' Only this setup passes a folder cache, which myPrintPBLoadFolderData reads when the settings
    ''' are in all-folders mode; returns -5830 on its own failure.
    ''' </summary>
    Public Function SetupFormForAllFolders(ByVal uPrintDefFormats As PrintDefPBFormats _
                        , ByVal uPrintPBSettings As AccPrintSettingsPB _
                        , ByVal uFolderCacheNet As Cache) As Integer
        On Error GoTo L1
        _ErrorDescription = ""
        _DocPrinterSettings = Nothing
        _IsOK = False
        Me.Icon = My.Resources.ico101
        mPrintDefFormats = uPrintDefFormats
        mPrintSettings = uPrintPBSettings
        mFolderCacheNet = uFolderCacheNet
        miMaxContactCount = 1
        msPrintTitle = "Folders and List Names"
        SetupFormForAllFolders = mySetupForm()
L0:
        On Error Resume Next
        Exit Function
L1:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForAllFolders = -5830
        Resume L0
    End Function

    ''' <summary>
    ''' Shared setup. The return value keeps its default of 0 unless the handler sets -5829.
    ''' </summary>
    Private Function mySetupForm() As Integer
        On Error GoTo L1
        Dim QUAVABEXPrint As QUAVABEXPrinterSelect
        Dim lRet As Integer
        Dim sPrintID As String
        Dim sFormatName As String

        ' Looks up the saved printer without a dialog. On a non-zero result the printer label is
        ' left unchanged and _DocPrinterSettings stays Nothing, as the setup method left it.
        QUAVABEXPrint = New QUAVABEXPrinterSelect
        lRet = QUAVABEXPrint.GetPrinterNoDialog(cPrinterKey)
        If lRet = 0 Then
            PrnLab.Text = QUAVABEXPrint.PrinterName
            _DocPrinterSettings = QUAVABEXPrint.PrinterSettings
        End If

        sPrintID = mPrintSettings.PrintID
        sFormatName = "1 Column"

        ' A stored PrintID that is not a valid, non-null GUID in braced "B" form is replaced by
        ' the first format whose name contains "1 Column" and whose category contains "Generic".
        ' If none matches, the invalid ID is passed on and MySelectFormat applies its own
        ' fallback.
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sPrintID, "B") = False Then 'Check current settings first
            For Each oPtdef As PrintDefPBFormat In mPrintDefFormats.Formats
                If oPtdef.FormatName.Contains(sFormatName) Then
                    If oPtdef.CategoryName.Contains("Generic") Then
                        sPrintID = oPtdef.PrintID
                        Exit For
                    End If
                End If
            Next
        End If
        MySelectFormat(sPrintID)

        ' Adding these captions sets the display order; the lookups by caption do not depend on
        ' that order.
        With lstContactData
            .Items.Clear()
            .Items.Add(cDateEntered)
            .Items.Add(cDateLastEdited)
            .Items.Add(cOwner)
            .Items.Add(cEmailAddresses)
            .Items.Add(cWebAddresses)
            .Items.Add(cCustomFields)
            .Items.Add(cFolders)
            .Items.Add(cCategories)
            .Items.Add(cPublicNotes)
            .Items.Add(cPersonalNotes)
        End With

        ' The folder list is only needed, and only filled, in all-folders mode.
        If mPrintSettings.IsModeAllFolders Then
            myPrintPBLoadFolderData()
        End If

        Me.Text = "Print Phone Book Wizard - " & msPrintTitle
        ' Hides the page named by the old state before it is reset. CurrentState must then be
        ' PWS_NONE so MyPrintPBWizState skips its guard and moves forward to the format page.
        MyShowPrintPBWizardCtls(False)
        mWizState.CurrentState = PWS_NONE
        MyPrintPBWizState(1)

L0:
        On Error Resume Next
        Exit Function
L1:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        mySetupForm = -5829
        Resume L0
    End Function

    ''' <summary>
    ''' Back uses move 0; MyPrintPBWizState ignores it when BackState is PWS_NONE.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        On Error Resume Next
        MyPrintPBWizState(0)
        mySetFocus()
    End Sub

    ''' <summary>
    ''' The form is hidden rather than closed so the caller can still read its properties.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        _IsOK = False
        Me.Hide()
    End Sub

	Private Sub cmdFoldersAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFoldersAll.Click
		On Error Resume Next
        MyFoldersSelect(True)
	End Sub

	Private Sub cmdFoldersNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFoldersNone.Click
		On Error Resume Next
        MyFoldersSelect(False)
	End Sub

    ''' <summary>
    ''' Checks or unchecks every folder, then selects and focuses the first one. With an empty list,
    ''' setting index 0 raises an error, which On Error Resume Next skips.
    ''' </summary>
    Private Sub MyFoldersSelect(ByVal b As Boolean)
        On Error Resume Next
        With lstFolderData
            Dim i As Integer
            For i = 0 To .Items.Count - 1
                .SetItemChecked(i, b)
            Next i
            .SelectedIndex = 0
            .Focus()
        End With
    End Sub

	''' <summary>
	''' Reloads the format list for the new category with an empty ID, so the first format in it is
	''' selected. The visibility checks keep changes made during setup, before the form is shown,
	''' from reloading the list here.
	''' </summary>
	Private Sub CatCom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CatCom.SelectedIndexChanged
        On Error Resume Next
        If Me.Visible = True And CatCom.Visible = True And CatCom.Enabled = True Then
			MyLoadFormats("")
		End If
	End Sub

	''' <summary>
	''' Read-only formats are refused. Otherwise, after confirmation, the format is flagged deleted
	''' before DeleteByPrintID and the flag is reverted if that call returns non-zero. Passing an
	''' empty ID then sends MySelectFormat to its fallback order: the same category, then Generic,
	''' then the first entry.
	''' </summary>
	Private Sub cmdDeleteFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteFormat.Click
		On Error Resume Next
        Dim sError As String = ""
		If mSelectedPrintDef IsNot Nothing Then

			If mSelectedPrintDef.IsReadOnly Then
				sError = "You are not allowed to delete this format." & Environment.NewLine & "You can only delete the formats that you created using the Create New button."
			ElseIf oaMsgBoxYesNo(Me, "Are you sure you want to delete this format?", "", False, False) Then
				System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
				With mSelectedPrintDef
                    .IsDeleted = True
					Dim lRet As Integer = .DeleteByPrintID
					If lRet = 0 Then
						MySelectFormat("")
					Else
                        .IsDeleted = False
                        sError = .ErrorDescription
                    End If
				End With
				System.Windows.Forms.Cursor.Current = Cursors.Default
			End If

			mySetFocus()
            If sError.Length > 0 Then
                oaMsgBox(Me, sError, "")
            End If
        End If
	End Sub

	''' <summary>
	''' Opens the format editor on the selected format with the known category list. When the editor
	''' reports a save, SaveAsUpdate stores it and MySelectFormat reselects it by ID, so both combo
	''' boxes reflect a changed name or category.
	''' </summary>
	Private Sub cmdEditFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditFormat.Click
        On Error Resume Next
        Dim sError As String = ""
		If mSelectedPrintDef IsNot Nothing Then

			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim aCats As List(Of String) = mPrintDefFormats.GetLoadedCategories(False)
            Using PrintDefDlg As New frmPrintDefPB20Net
                With PrintDefDlg
                    .SetupForm(mSelectedPrintDef, aCats)
                    ' The wait cursor is reset before the modal editor opens so the editor shows a
                    ' normal cursor.
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    .ShowDialog(Me)
                    If .IsSaved = True Then
                        If mSelectedPrintDef.SaveAsUpdate = 0 Then
                            MySelectFormat(mSelectedPrintDef.PrintID)
                        Else
                            sError = mSelectedPrintDef.ErrorDescription
                        End If
                    End If
                End With
                PrintDefDlg.Close()
            End Using

            MyDrawPrintDef()
            mySetFocus()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            If sError.Length > 0 Then
                oaMsgBox(Me, sError, "")
            End If
        End If

	End Sub

	''' <summary>
	''' Builds a new format, copying the selected one as a template when one exists. The copy's ID
	''' is cleared and its owner set to the current API user, so SaveAsNew stores it as a separate
	''' format.
	''' </summary>
	Private Sub cmdNewFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewFormat.Click
        On Error Resume Next
        Dim sError As String = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

		Dim oNewDef As New PrintDefPBFormat()
        If mSelectedPrintDef IsNot Nothing Then
            mSelectedPrintDef.Copy(oNewDef)
        End If
        oNewDef.PrintID = ""
        oNewDef.OwnerUid = ApiCredentials.gApiUid

        Dim aCats As List(Of String) = mPrintDefFormats.GetLoadedCategories(False)

        Using PrintDefDlg As New frmPrintDefPB20Net
            With PrintDefDlg

                .SetupForm(oNewDef, aCats)
                System.Windows.Forms.Cursor.Current = Cursors.Default
                .ShowDialog(Me)
                If .IsSaved = True Then
                    If oNewDef.SaveAsNew = 0 Then
                        ' The new format joins the shared collection only after SaveAsNew returns
                        ' 0; MySelectFormat then finds it by the PrintID it holds after saving.
                        mPrintDefFormats.Formats.Add(oNewDef)
                        MySelectFormat(oNewDef.PrintID)
                    Else
                        sError = oNewDef.ErrorDescription
                    End If
                End If
            End With
            PrintDefDlg.Close()
        End Using

        MyDrawPrintDef()
        mySetFocus()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        If sError.Length > 0 Then
            oaMsgBox(Me, sError, "")
        End If
	End Sub

	''' <summary>
	''' Finish saves the current page through move 2, which skips the Back/Next guard and sets the
	''' FINISH state, disabling Finish and Cancel. It then sets IsOK and hides the form.
	''' </summary>
	Private Sub cmdFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinish.Click
        On Error Resume Next
        If mWizState.CurrentState = PWS_FORMAT Then
            MySetSelectedFormat()
        End If
        MyPrintPBWizState(2)
        _IsOK = True

        Me.Hide()
	End Sub

	''' <summary>
	''' When the user picks another format, re-resolves mSelectedPrintDef from the item key and
	''' redraws the preview and paper-size label.
	''' </summary>
	Private Sub FormatCom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatCom.SelectedIndexChanged
		On Error Resume Next
        If Me.Visible = True AndAlso FormatCom.Visible = True AndAlso FormatCom.Enabled = True Then
            MySetSelectedFormat()
            MyDrawPrintDef()
        End If
	End Sub

	''' <summary>
	''' Paints the selected format's preview into FormatPic within the size limits, then updates the
	''' paper-size label. Both paint handlers call it, so it runs on every repaint.
	''' </summary>
	Private Sub MyDrawPrintDef()
		On Error Resume Next
        Dim oPainter As New AccGDIDrawPrintDefFormatApi()

        oPainter.PaintPictureBox(mSelectedPrintDef, FormatPic, miPictureBoxWidthMax, miPictureBoxHeightMax)

		MySetFormatTitle()
	End Sub

	Private Sub FormatPic_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles FormatPic.Paint
		On Error Resume Next
        MyDrawPrintDef()
	End Sub

	''' <summary>
	''' Next uses move 1; MyPrintPBWizState ignores it when NextState is PWS_NONE.
	''' </summary>
	Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
		On Error Resume Next
        MyPrintPBWizState(1)
        mySetFocus()
    End Sub

    ''' <summary>
    ''' Opens the printer dialog starting from the current printer settings, if any. An error result
    ''' shows the error text, and a cancelled dialog leaves the earlier printer choice in place.
    ''' </summary>
    Private Sub cmdPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrinter.Click
        On Error Resume Next
        Dim QUAVABEXPrint As New QUAVABEXPrinterSelect
        Dim lRet As Integer
        If _DocPrinterSettings IsNot Nothing Then
            QUAVABEXPrint.PrinterSettings = _DocPrinterSettings
        End If
        lRet = QUAVABEXPrint.GetPrinterWithDialog(Me, cPrinterKey)
        If lRet <> 0 Then
            oaMsgBox(Me, QUAVABEXPrint.ErrorDescription, "")
        ElseIf QUAVABEXPrint.DialogCanceled = False Then
            PrnLab.Text = QUAVABEXPrint.PrinterName
            _DocPrinterSettings = QUAVABEXPrint.PrinterSettings
        End If
    End Sub

    ''' <summary>
    ''' Shows the page width and height converted from inches according to the format's unit flag.
    ''' With no selected format the error is skipped and the label keeps its old text.
    ''' </summary>
    Private Sub MySetFormatTitle()
        On Error Resume Next
        lblFormatTitle2.Text = "Paper Size: " & ConvertFromInches(mSelectedPrintDef.PageWidth, mSelectedPrintDef.IsSizeUnits_Millimeters).ToString & " by " & ConvertFromInches(mSelectedPrintDef.PageHeight, mSelectedPrintDef.IsSizeUnits_Millimeters).ToString
    End Sub

    ''' <summary>
    ''' Lists each active root folder except the one named "All Contacts". Each ReDim Preserve grows
    ''' msFolderIDs by one, keeping IDs aligned with list indices. Example: roots A, All Contacts,
    ''' inactive B and C give list [A, C], IDs [A's ID, C's ID] and a count of 2. A missing cache or
    ''' Roots collection makes the condition Nothing, which If treats as False, so the list stays
    ''' empty with a count of 0.
    ''' </summary>
    Private Sub myPrintPBLoadFolderData()
        On Error Resume Next

        With lstFolderData
            .Items.Clear()
            miFolderIDCount = 0
            If mFolderCacheNet?.Roots?.Count > 0 Then
                For Each oRoot As RootItem In mFolderCacheNet.Roots
                    If oRoot.IsInactive = False Then
                        Dim sData As String = oRoot.Name
                        If sData <> "All Contacts" Then
                            .Items.Add(sData)
                            ReDim Preserve msFolderIDs(miFolderIDCount)
                            msFolderIDs(miFolderIDCount) = oRoot.UniqueID
                            miFolderIDCount += 1
                        End If
                    End If
                Next
            End If

        End With

    End Sub

    ''' <summary>
    ''' WizMove 1 means Next, 0 means Back, and any other value means Finish. Once the wizard has
    ''' started, a move toward a PWS_NONE neighbour is ignored. The current page is saved and hidden
    ''' before the state changes, because both steps act on the page named by CurrentState.
    ''' </summary>
    Private Sub MyPrintPBWizState(ByVal WizMove As Integer)
        On Error Resume Next
        If mWizState.CurrentState <> PWS_NONE Then 'All other API settings
            If (WizMove = 0) And (mWizState.BackState = PWS_NONE) Then
                Exit Sub
            End If
            If (WizMove = 1) And (mWizState.NextState = PWS_NONE) Then
                Exit Sub
            End If
        End If

        MyFormToPrintPBSettings()
        MyShowPrintPBWizardCtls(False)

        With mWizState
            If WizMove = 1 Then ' Show the Next screen
                ' Three page orders. Listing, categories and merge fields go FORMAT,
                ' LISTINGOPTIONS, PRINTER. All folders goes FORMAT, FOLDERDATA, LISTINGOPTIONS,
                ' PRINTER. Every other mode goes FORMAT, CONTACTDATA, CONTACTOPTIONS, PRINTER.
                If mPrintSettings.IsModeListingOnScreen() OrElse mPrintSettings.IsModeCategories OrElse mPrintSettings.IsModeMergeFields Then
                    Select Case (.CurrentState)
                        Case PWS_NONE
                            .BackState = PWS_NONE
                            .CurrentState = PWS_FORMAT
                            .NextState = PWS_LISTINGOPTIONS
                        Case PWS_FORMAT
                            .BackState = PWS_FORMAT
                            .CurrentState = PWS_LISTINGOPTIONS
                            .NextState = PWS_PRINTER
                        Case PWS_LISTINGOPTIONS
                            .BackState = PWS_LISTINGOPTIONS
                            .CurrentState = PWS_PRINTER
                            .NextState = PWS_NONE
                    End Select
                ElseIf mPrintSettings.IsModeAllFolders Then
                    Select Case (.CurrentState)
                        Case PWS_NONE
                            .BackState = PWS_NONE
                            .CurrentState = PWS_FORMAT
                            .NextState = PWS_FOLDERDATA
                        Case PWS_FORMAT
                            .BackState = PWS_FORMAT
                            .CurrentState = PWS_FOLDERDATA
                            .NextState = PWS_LISTINGOPTIONS
                        Case PWS_FOLDERDATA
                            .BackState = PWS_FOLDERDATA
                            .CurrentState = PWS_LISTINGOPTIONS
                            .NextState = PWS_PRINTER
                        Case PWS_LISTINGOPTIONS
                            .BackState = PWS_LISTINGOPTIONS
                            .CurrentState = PWS_PRINTER
                            .NextState = PWS_NONE
                    End Select
                Else
                    Select Case (.CurrentState)
                        Case PWS_NONE
                            .BackState = PWS_NONE
                            .CurrentState = PWS_FORMAT
                            .NextState = PWS_CONTACTDATA
                        Case PWS_FORMAT
                            .BackState = PWS_FORMAT
                            .CurrentState = PWS_CONTACTDATA
                            .NextState = PWS_CONTACTOPTIONS
                        Case PWS_CONTACTDATA
                            .BackState = PWS_CONTACTDATA
                            .CurrentState = PWS_CONTACTOPTIONS
                            .NextState = PWS_PRINTER
                        Case PWS_CONTACTOPTIONS
                            .BackState = PWS_CONTACTOPTIONS
                            .CurrentState = PWS_PRINTER
                            .NextState = PWS_NONE
                    End Select
                End If
            ElseIf WizMove = 0 Then ' Show the Previous screen
                ' Back sets the whole triple for the page one step earlier, so its BackState and
                ' NextState match what Next would have set when first arriving there.
                If mPrintSettings.IsModeListingOnScreen() OrElse mPrintSettings.IsModeCategories OrElse mPrintSettings.IsModeMergeFields Then
                    Select Case (.CurrentState)
                        Case PWS_PRINTER
                            .BackState = PWS_FORMAT
                            .CurrentState = PWS_LISTINGOPTIONS
                            .NextState = PWS_PRINTER
                        Case PWS_LISTINGOPTIONS
                            .BackState = PWS_NONE
                            .CurrentState = PWS_FORMAT
                            .NextState = PWS_LISTINGOPTIONS
                    End Select
                ElseIf mPrintSettings.IsModeAllFolders Then
                    Select Case (.CurrentState)
                        Case PWS_LISTINGOPTIONS
                            .BackState = PWS_FORMAT
                            .CurrentState = PWS_FOLDERDATA
                            .NextState = PWS_LISTINGOPTIONS
                        Case PWS_PRINTER
                            .BackState = PWS_FOLDERDATA
                            .CurrentState = PWS_LISTINGOPTIONS
                            .NextState = PWS_PRINTER
                        Case PWS_FOLDERDATA
                            .BackState = PWS_NONE
                            .CurrentState = PWS_FORMAT
                            .NextState = PWS_FOLDERDATA
                    End Select
                Else
                    Select Case (.CurrentState)
                        Case PWS_CONTACTDATA
                            .BackState = PWS_NONE
                            .CurrentState = PWS_FORMAT
                            .NextState = PWS_CONTACTDATA
                        Case PWS_CONTACTOPTIONS
                            .BackState = PWS_FORMAT
                            .CurrentState = PWS_CONTACTDATA
                            .NextState = PWS_CONTACTOPTIONS
                        Case PWS_PRINTER
                            .BackState = PWS_CONTACTDATA
                            .CurrentState = PWS_CONTACTOPTIONS
                            .NextState = PWS_PRINTER
                    End Select
                End If
            Else
                ' Finish state with no neighbours, so Back and Next are disabled below.
                .BackState = PWS_NONE
                .CurrentState = PWS_FINISH
                .NextState = PWS_NONE
            End If

            If .BackState = PWS_NONE Then
                cmdBack.Enabled = False
            Else
                cmdBack.Enabled = True
            End If

            If .NextState = PWS_NONE Then
                cmdNext.Enabled = False
            Else
                cmdNext.Enabled = True
            End If

            ' After Finish the wizard accepts no further Finish or Cancel.
            If .CurrentState = PWS_FINISH Then
                cmdFinish.Enabled = False
                cmdCancel.Enabled = False
            Else
                cmdFinish.Enabled = True
                cmdCancel.Enabled = True
            End If
        End With

        ' A forward move with BackState FORMAT has just left the format page, so the chosen format
        ' is resolved again. Example: FORMAT to LISTINGOPTIONS sets BackState FORMAT; the first
        ' move from NONE sets BackState NONE and skips this.
        If (WizMove = 1) And (mWizState.BackState = PWS_FORMAT) Then
            MySetSelectedFormat()
        End If

        ' Loads the new page from the settings before showing it, so it appears with the stored
        ' values.
        MyPrintPBSettingsToForm()
        MyShowPrintPBWizardCtls(True)

    End Sub

    ''' <summary>
    ''' Finds the list item whose text equals the caption and returns its checked state; returns
    ''' False when no item matches.
    ''' </summary>
    Private Function GetContactDataValue(ByVal sData As String) As Boolean
        On Error Resume Next

        GetContactDataValue = False

        With lstContactData
            Dim i As Integer
            For i = 0 To .Items.Count - 1
                If lstContactData.Items(i).ToString = sData Then
                    GetContactDataValue = .GetItemChecked(i)
                    Exit For
                End If
            Next i
        End With

    End Function

    ''' <summary>
    ''' Sets the checked state of the item whose text equals the caption; does nothing when no item
    ''' matches.
    ''' </summary>
    Private Sub SetContactDataValue(ByVal sData As String, ByVal bValue As Boolean)
        On Error Resume Next

        With lstContactData
            Dim i As Integer
            For i = 0 To .Items.Count - 1
                If lstContactData.Items(i).ToString = sData Then
                    .SetItemChecked(i, bValue)
                    Exit For
                End If
            Next i
        End With

    End Sub

    ''' <summary>
    ''' Copies only the page named by CurrentState into the settings; PWS_NONE and PWS_FINISH copy
    ''' nothing.
    ''' </summary>
    Private Sub MyFormToPrintPBSettings()
        On Error Resume Next

        With mPrintSettings

            Select Case mWizState.CurrentState
                Case PWS_FORMAT
                    ' Category and FormatName keep the combo text, which MyShowPrintPBWizardCtls
                    ' later shows as the title on the other pages.
                    .PrintID = mSelectedPrintDef.PrintID
                    .Category = CatCom.Text
                    .FormatName = FormatCom.Text

                Case PWS_CONTACTDATA

                    Dim lTemp As Integer

                    ' Options reset to 0 first, and only indexes 0 to 2 are accepted; with no
                    ' selection, SelectedIndex is -1 and the option stays 0.
                    .AddressOpt = 0
                    .PhoneOpt = 0

                    lTemp = cboAddress.SelectedIndex
                    If lTemp >= 0 And lTemp <= 2 Then
                        .AddressOpt = lTemp
                    End If
                    lTemp = cboPhoneNumber.SelectedIndex
                    If lTemp >= 0 And lTemp <= 2 Then
                        .PhoneOpt = lTemp
                    End If

                    .UseAType = ATypeChk.Checked
                    .UseACounty = chkACounty.Checked
                    .UseBlankPhones = chkUseBlankPhones.Checked

                    ' Each flag is read by caption, so the list order does not matter.
                    .UseEmail2 = GetContactDataValue(cEmailAddresses)
                    .UseWeb = GetContactDataValue(cWebAddresses)
                    .UseCustom = GetContactDataValue(cCustomFields)
                    .UseCat = GetContactDataValue(cCategories)
                    .UseNotesPublic = GetContactDataValue(cPublicNotes)
                    .UseNotesPersonal = GetContactDataValue(cPersonalNotes)
                    .UseEntered = GetContactDataValue(cDateEntered)
                    .UseEdited = GetContactDataValue(cDateLastEdited)
                    .UseFolders = GetContactDataValue(cFolders)
                    .UseOwner = GetContactDataValue(cOwner)
                Case PWS_FOLDERDATA
                    Dim lcount As Integer
                    Dim i As Integer

                    .FolderCount = 0
                    ' The loop is limited to the smaller of the list count and the ID count so
                    ' msFolderIDs(i) stays in range. Example: 3 list items and 2 IDs give a last
                    ' index of 1.
                    lcount = lstFolderData.Items.Count - 1
                    If lcount >= miFolderIDCount Then
                        lcount = miFolderIDCount - 1
                    End If
                    For i = 0 To (lcount)
                        If lstFolderData.GetItemChecked(i) = True Then
                            .FolderIDs(.FolderCount) = msFolderIDs(i)
                        End If
                    Next
                    .FolderLists = chkFolderLists.Checked

                ' The numbering flag applies in every mode that shows this page; the blank-line
                ' and bold flags only in listing-on-screen mode, the only mode where those check
                ' boxes are visible.
                Case PWS_LISTINGOPTIONS
                    .UseNums = NumChk.Checked
                    If mPrintSettings.IsModeListingOnScreen() Then
                        'This option not present for Contact printing
                        .UseBlank = BlankChk.Checked
                        .UseSRBold = SRBoldChk.Checked
                    End If
                Case PWS_CONTACTOPTIONS
                    .BoldName = BoldNameChk.Checked
                    .PerPage = PerPageChk.Checked
                    .PhoneRight = PhoneRightChk.Checked
                    .Lines = LinesChk.Checked
                    .Keep = KeepChk.Checked
                    .AlphaPage = AlphaPageChk.Checked
                    .AlphaHeading = AlphaHeadChk.Checked

                Case PWS_PRINTER
                    .UseDate = DateChk.Checked
                    .UsePage = PageChk.Checked
                    .Header = HeaderText.Text
                    .IsPrintPreview = chkIsPrintPreview.Checked
                    .NumberOfCopies = Convert.ToInt32(sptNumCopies.Value)

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Shows or hides the panel for CurrentState, moving it to fraHeader's position so every page
    ''' appears in the same place. When showing, lblFormatTitle1 names the chosen category and
    ''' format on every page but the format page.
    ''' </summary>
    Private Sub MyShowPrintPBWizardCtls(ByVal bMakeVis As Boolean)
        On Error Resume Next

        If bMakeVis Then

            If mWizState.CurrentState = PWS_FORMAT Then
                lblFormatTitle1.Text = ""
            Else
                lblFormatTitle1.Text = mPrintSettings.Category & ", " & mPrintSettings.FormatName
            End If
        End If

        Select Case mWizState.CurrentState
            Case PWS_FORMAT

                LabelCatLab.Visible = bMakeVis
                CatCom.Visible = bMakeVis

                picPaperFormat.Left = fraHeader.Left
                picPaperFormat.Top = fraHeader.Top
                picPaperFormat.Visible = bMakeVis

            Case PWS_CONTACTDATA

                picContactData.Left = fraHeader.Left
                picContactData.Top = fraHeader.Top
                picContactData.Visible = bMakeVis

            Case PWS_FOLDERDATA

                picFolderData.Left = fraHeader.Left
                picFolderData.Top = fraHeader.Top
                picFolderData.Visible = bMakeVis

            Case PWS_LISTINGOPTIONS
                ' The blank-line and bold check boxes appear only in listing-on-screen mode.
                Dim bVisible As Boolean = mPrintSettings.IsModeListingOnScreen
                'Blank line and bold options only present for printing items on screen
                BlankChk.Visible = bVisible
                SRBoldChk.Visible = bVisible

                fraListingOptions.Left = fraHeader.Left
                fraListingOptions.Top = fraHeader.Top
                fraListingOptions.Visible = bMakeVis

            Case PWS_CONTACTOPTIONS
                ' These five check boxes are hidden for a single contact and shown in the other
                ' modes that use this page.
                Dim bVisible As Boolean = Not mPrintSettings.IsModeContact
                LinesChk.Visible = bVisible
                PerPageChk.Visible = bVisible
                KeepChk.Visible = bVisible
                AlphaPageChk.Visible = bVisible
                AlphaHeadChk.Visible = bVisible

                fraContactOptions.Left = fraHeader.Left
                fraContactOptions.Top = fraHeader.Top
                fraContactOptions.Visible = bMakeVis

            Case PWS_PRINTER

                sptNumCopies.Visible = True
                lblNumCopies.Visible = True
                ' Runs on both hide and show; on hide it rewrites the value
                ' MyFormToPrintPBSettings has just saved.
                chkIsPrintPreview.Checked = mPrintSettings.IsPrintPreview
                If bMakeVis Then
                    ' When the printer page is shown, the label is refreshed from the stored
                    ' printer without a dialog.
                    Dim QUAVABEXPrint As New QUAVABEXPrinterSelect
                    Dim lRet As Integer = QUAVABEXPrint.GetPrinterNoDialog(cPrinterKey)
                    If lRet = 0 Then
                        PrnLab.Text = QUAVABEXPrint.PrinterName
                    End If
                End If

                fraHeader.Visible = bMakeVis
                fraPrinter.Visible = bMakeVis

        End Select


    End Sub

    ''' <summary>
    ''' Loads the page named by CurrentState from the settings; the format page only re-resolves the
    ''' selected format.
    ''' </summary>
    Private Sub MyPrintPBSettingsToForm()
        On Error Resume Next

        With mPrintSettings

            Select Case mWizState.CurrentState
                Case PWS_FORMAT
                    MySetSelectedFormat()
                Case PWS_CONTACTDATA

                    Dim i As Integer

                    ' The address and phone combos are filled only while empty, which is the first
                    ' time the contact data page is shown.
                    With cboAddress
                        If .Items.Count = 0 Then
                            .Items.Add("No Addresses")
                            .Items.Add("First Address Only")
                            .Items.Add("All Addresses")
                            .SelectedIndex = 0
                        End If
                    End With

                    With cboPhoneNumber
                        If .Items.Count = 0 Then
                            .Items.Add("No Phone Numbers")
                            .Items.Add("First Phone Number")
                            .Items.Add("All Phone Numbers")
                            .SelectedIndex = 0
                        End If
                    End With

                    ' Selects the index equal to each stored option. Example: AddressOpt 1 selects
                    ' "First Address Only"; a value outside 0 to 2 leaves the current selection.
                    For i = 0 To 2
                        If i = .AddressOpt Then
                            cboAddress.SelectedIndex = i
                        End If
                        If i = .PhoneOpt Then
                            cboPhoneNumber.SelectedIndex = i
                        End If
                    Next

                    ATypeChk.Checked = .UseAType
                    chkACounty.Checked = .UseACounty
                    chkUseBlankPhones.Checked = .UseBlankPhones
                    SetContactDataValue(cDateEntered, .UseEntered)
                    SetContactDataValue(cDateLastEdited, .UseEdited)
                    SetContactDataValue(cEmailAddresses, .UseEmail2)
                    SetContactDataValue(cWebAddresses, .UseWeb)
                    SetContactDataValue(cCustomFields, .UseCustom)
                    SetContactDataValue(cCategories, .UseCat)
                    SetContactDataValue(cPublicNotes, .UseNotesPublic)
                    SetContactDataValue(cPersonalNotes, .UseNotesPersonal)
                    SetContactDataValue(cFolders, .UseFolders)
                    SetContactDataValue(cOwner, .UseOwner)

                    lstContactData.SelectedIndex = 0
                Case PWS_FOLDERDATA
                    Dim iCount As Integer
                    Dim slist As String
                    Dim sChar As String
                    Dim i As Integer

                    ' Joins the stored IDs, each wrapped in character 27, so Contains matches
                    ' whole IDs only. Example: IDs a and b give ESC a ESC ESC b ESC, and a search
                    ' for ESC a ESC cannot match inside a longer ID. Items are only checked, never
                    ' unchecked, and entries with empty IDs are skipped.
                    iCount = CInt(.FolderCount) - 1
                    slist = ""
                    sChar = Convert.ToChar(27)
                    For i = 0 To iCount
                        slist = slist & sChar & .FolderIDs(i) & sChar
                    Next i
                    If slist.Length > 0 Then
                        ' Marks are applied only when the list and ID array have the same length,
                        ' so index i means the same folder in both.
                        If lstFolderData.Items.Count = miFolderIDCount Then
                            iCount = lstFolderData.Items.Count - 1
                            For i = 0 To iCount
                                If slist.Contains(sChar & msFolderIDs(i) & sChar) And msFolderIDs(i).Length > 0 Then
                                    lstFolderData.SetItemChecked(i, True)
                                End If
                            Next i
                        End If

                    End If
                    chkFolderLists.Checked = .FolderLists

                Case PWS_LISTINGOPTIONS
                    NumChk.Checked = .UseNums
                    If mPrintSettings.IsModeListingOnScreen Then
                        'This case cannot occur for Contact printing
                        BlankChk.Checked = .UseBlank
                        SRBoldChk.Checked = .UseSRBold
                    End If
                Case PWS_CONTACTOPTIONS
                    BoldNameChk.Checked = .BoldName
                    PhoneRightChk.Checked = .PhoneRight
                    LinesChk.Checked = .Lines
                    PerPageChk.Checked = .PerPage
                    KeepChk.Checked = .Keep
                    AlphaPageChk.Checked = .AlphaPage
                    AlphaHeadChk.Checked = .AlphaHeading

                ' The printer name and preview flag are handled in MyShowPrintPBWizardCtls; this
                ' loads the header, date, page-number and copy-count settings.
                Case PWS_PRINTER


                    DateChk.Checked = .UseDate
                    PageChk.Checked = .UsePage
                    HeaderText.Text = .Header
                    sptNumCopies.Value = .NumberOfCopies
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Focuses the first input of the current page; on the format page it falls back to FormatCom
    ''' when CatCom is hidden.
    ''' </summary>
    Private Sub mySetFocus()
        On Error Resume Next

        Select Case mWizState.CurrentState
            Case PWS_FORMAT
                If CatCom.Visible Then
                    CatCom.Focus()
                Else
                    FormatCom.Focus()
                End If
            Case PWS_CONTACTDATA
                lstContactData.Focus()
            Case PWS_FOLDERDATA
                lstFolderData.Focus()
            Case PWS_LISTINGOPTIONS
                NumChk.Focus()
            Case PWS_CONTACTOPTIONS
                BoldNameChk.Focus()
            Case PWS_PRINTER
                HeaderText.Focus()
        End Select

    End Sub

    Private _MySelectFormatLock As Boolean 'Do not want to drop in here recursively
    ''' <summary>
    ''' Looks up the undeleted format with the given ID. Failing that, it tries the first undeleted
    ''' format in the category shown in CatCom, then one in "Generic", then the first entry in the
    ''' list. It then fills both combo boxes for it. There is no error handler here, so an error
    ''' reaches the caller's handler.
    ''' </summary>
    Private Sub MySelectFormat(ByVal sPrintID As String)
        If _MySelectFormatLock = False Then
            _MySelectFormatLock = True

            'Try to find the format
            Dim oPrintDef As PrintDefPBFormat = mPrintDefFormats.Formats.Find(Function(p) p.IsDeleted = False AndAlso p.PrintID.Equals(sPrintID))
            'If we cannot find the format, then choose one in the same category
            If oPrintDef Is Nothing AndAlso mPrintDefFormats.Formats.Count > 0 Then
                oPrintDef = mPrintDefFormats.Formats.Find(Function(p) p.IsDeleted = False AndAlso p.CategoryName = CatCom.Text.Trim())
                'If no format in the same category, then choose a Generic format, or else the first one
                If oPrintDef Is Nothing Then
                    oPrintDef = mPrintDefFormats.Formats.Find(Function(p) p.IsDeleted = False AndAlso p.CategoryName = "Generic")
                    If oPrintDef Is Nothing Then
                        oPrintDef = mPrintDefFormats.Formats.Item(0)
                    End If
                End If
            End If
            If oPrintDef IsNot Nothing Then
                MyLoadCategories(oPrintDef.CategoryName)
                MyLoadFormats(oPrintDef.PrintID)
            End If

            _MySelectFormatLock = False
        End If
    End Sub

    ''' <summary>
    ''' Refills CatCom from the loaded category names and selects the exact, case-sensitive match,
    ''' or index 0 if none matches. With no categories, setting index 0 raises an error, which is
    ''' skipped.
    ''' </summary>
    Private Sub MyLoadCategories(ByVal sCatName As String)
        On Error Resume Next
        Dim i As Integer
        Dim CaseFound As Boolean

        With CatCom

            .Items.Clear()

            Dim aCats As List(Of String) = mPrintDefFormats.GetLoadedCategories(False)

            For Each sCat As String In aCats
                .Items.Add(sCat)
            Next

            CaseFound = False
            For i = 0 To .Items.Count - 1
                If .Items(i).ToString = sCatName Then
                    .SelectedIndex = i
                    CaseFound = True
                    Exit For
                End If
            Next i

            If (CaseFound = False) Then
                .SelectedIndex = 0
            End If

        End With

    End Sub

    Private _MyLoadFormatsLock As Boolean 'Do not want to drop in here recursively
    ''' <summary>
    ''' Lists undeleted formats in the category shown in CatCom as items showing the format name and
    ''' keyed by PrintID. It selects the item whose key equals the given ID, or index 0 otherwise.
    ''' Example: keys x, y, z with ID y select index 1; an empty ID selects index 0.
    ''' </summary>
    Private Sub MyLoadFormats(ByVal sPrintID As String)
        On Error Resume Next
        ' Setting SelectedIndex below raises FormatCom's change event; this flag stops any path
        ' from that event from rebuilding the list while it is being filled.
        If _MyLoadFormatsLock = True Then Exit Sub
        _MyLoadFormatsLock = True

        Dim i As Integer
        Dim sCategory As String
        Dim lSelectPos As Integer
        Dim sCurPrintID = sPrintID
        Dim lcount As Integer

        sCategory = CatCom.Text
        With FormatCom
            .Items.Clear()
            For Each oPrintDef As PrintDefPBFormat In mPrintDefFormats.Formats
                If (oPrintDef.IsDeleted = False) AndAlso (sCategory = oPrintDef.CategoryName) Then
                    .Items.Add(New AccListBoxItem(oPrintDef.FormatName, oPrintDef.PrintID))
                End If
            Next
            lcount = .Items.Count
            If lcount > 0 Then
                If String.IsNullOrWhiteSpace(sCurPrintID) = False Then
                    For i = 0 To .Items.Count - 1
                        Dim oFormatItem As AccListBoxItem = DirectCast(FormatCom.Items(i), AccListBoxItem)
                        If oFormatItem.ItemKey = sCurPrintID Then
                            lSelectPos = i
                            Exit For
                        End If
                    Next i
                End If
                .SelectedIndex = lSelectPos
            End If
        End With

        ' Resolves mSelectedPrintDef from the final selection. On Error Resume Next continues past
        ' errors, so the lock is always released afterwards.
        MySetSelectedFormat()
        _MyLoadFormatsLock = False

    End Sub

    Private _MySetSelectedFormatLock As Boolean 'Do not want to drop in here recursively
    ''' <summary>
    ''' Clears the selection first, so an empty combo or a key with no undeleted match leaves
    ''' mSelectedPrintDef as Nothing.
    ''' </summary>
    Private Sub MySetSelectedFormat()
        On Error Resume Next
        If _MySetSelectedFormatLock = False Then
            _MySetSelectedFormatLock = True

            mSelectedPrintDef = Nothing
            Dim oFormatItem As AccListBoxItem = DirectCast(FormatCom.SelectedItem, AccListBoxItem)

            If oFormatItem IsNot Nothing Then
                Dim sKey As String = oFormatItem.ItemKey

                For Each oPrintDef As PrintDefPBFormat In mPrintDefFormats.Formats
                    If (oPrintDef.IsDeleted = False) AndAlso (sKey = oPrintDef.PrintID) Then
                        mSelectedPrintDef = oPrintDef
                        Exit For
                    End If
                Next
            End If

            _MySetSelectedFormatLock = False
        End If
    End Sub

    ''' <summary>
    ''' Redraws the format preview whenever the form itself repaints.
    ''' </summary>
    Private Sub frmPrintWizard20_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        MyDrawPrintDef()
    End Sub
End Class
End Namespace
