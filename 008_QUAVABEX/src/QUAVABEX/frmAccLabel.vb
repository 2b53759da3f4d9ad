' Lets the user choose a label document format, the starting cell on a sheet, an addressee name
' format, a return address, and print and contact-log options, then writes those choices into the
' label settings held by the form. SetupForm must run first: it loads the formats, fetches the
' contact-name and return-address lists from the web API, fills the combo boxes, copies the
' incoming settings into the controls, and only then sets mbUserActive so format changes redraw
' the sheet. cmdDone validates the form, copies the controls back with CopySettingsFromForm, runs
' the merge options dialog, applies its answers and hides with IsSave set. Cancel hides with
' IsSave false. The picture box shows a grid sized from the eLPos fields, and a click there picks
' the cell saved as SelectedRow and SelectedColumn.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic

Namespace QUAVABEX
Public Class frmAccLabel
	
	
	' --- Properties ---
	Private mGDIPictureBox As AccGDIPictureBox
	''' <summary>
	''' Created on first use, so a paint event that arrives before SetupForm still has a drawing
	''' helper; every clear and draw call on picLabelSheet goes through this one instance.
	''' </summary>
	Private ReadOnly Property GDIPictureBox() As AccGDIPictureBox
		Get
			If (mGDIPictureBox Is Nothing) Then
				mGDIPictureBox = New AccGDIPictureBox
			End If
			Return mGDIPictureBox
		End Get
	End Property


    ' --- Private members ---
    Private mbIsSave As Boolean
    ''' <summary>
    ''' Set by SetupForm, CopySettingsFromForm, GetListItems and the load helpers. SetupForm adds
    ''' its own prefix on failure, so callers read one combined message through ErrorDescription.
    ''' </summary>
    Private msErrorDescription As String
	
	''' <summary>
	''' False while SetupForm fills the controls and while mySetupLabelSheet rebuilds the grid, so
	''' SelectedIndexChanged does not redraw the sheet halfway through setup.
	''' </summary>
	Private mbUserActive As Boolean

    ''' <summary>
    ''' Source of the initial control values in myCopySettingsToForm and target of
    ''' CopySettingsFromForm and of the merge options copied back in cmdDone.
    ''' </summary>
    Private mLabelSettings As DorvaZa.AccMenu.LabelSettingsEx
	Private mNameFormat As AccContactNameFormat

	''' <summary>
	''' The description is the key looked up in mReturnAddress to find the address text shown in
	''' txtReturnAddress.
	''' </summary>
	Private mbUseReturnAddress As Boolean
	Private msReturnAddressDesc As String
	
	''' <summary>
	''' Indexed by the ItemData stored on each cboDocFormat item. Its default indexer gives the
	''' column count and NumberOfRows gives the row count, as used for the grid and for
	''' DocNumberOfColumns.
	''' </summary>
	Private mDocFormats As AccMenuLabelFormats
    Private mReturnAddress As DorvaZa.ListItems.ReturnAddressEx
	
    ''' <summary>
    ''' Selection holds the name-format strings. Each cboContactName item carries its index in
    ''' Selection as ItemData, so the list stays mapped after empty entries are skipped.
    ''' </summary>
    Private mContactNames As DorvaZa.ListItems.ListItemsEx

    ''' <summary>
    ''' Grid geometry in pixels: counts of rows and columns, the selected zero-based cell, and each
    ''' cell's size without its 1-pixel divider. mySetupLabelSheet sets them, the mouse handler
    ''' moves Row and Col, and myDrawLabelSheet reads them all.
    ''' </summary>
    Private eLPosRows As Integer
    Private eLPosCols As Integer
    Private eLPosRow As Integer
    Private eLPosCol As Integer
    Private eLPosRowHeight As Integer
    Private eLPosColWidth As Integer


    Public ReadOnly Property ErrorDescription() As String
		Get
			ErrorDescription = msErrorDescription
		End Get
	End Property
	
	Public ReadOnly Property IsSave() As Boolean
		Get
			IsSave = mbIsSave
		End Get
	End Property
	
	''' <summary>
	''' The tooltip shows the full format text, which may be cut off in the combo box. A redraw
	''' happens only after SetupForm has finished, because myCopySettingsToForm draws the initial
	''' grid itself.
	''' </summary>
	Private Sub cboDocFormat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDocFormat.SelectedIndexChanged
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next
		
        Call ToolTip1.SetToolTip(cboDocFormat, cboDocFormat.Text)

		Call CopyToLog()
		If mbUserActive Then
			Call myDrawSelectedDocFormat()
		End If
		
	End Sub
	
	''' <summary>
	''' Mirrors the chosen format text into the tracking text, but only while "copy to log" is
	''' checked, so a user's own tracking text is left alone otherwise.
	''' </summary>
	Private Sub CopyToLog()
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next
		
		If (chkCopyToLog.Checked = True) Then
			txtTrack.Text = cboDocFormat.Text
		End If
		
	End Sub
	
	Private Sub chkCopyToLog_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCopyToLog.CheckStateChanged
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next
		
		' Runs only while the form is shown, so setting the checkbox from the settings during
		' setup does not copy anything.
		If Me.Visible Then
			Call CopyToLog()
		End If
		
	End Sub
	
	''' <summary>
	''' Maps the selected combo item through its ItemData to a format index and rebuilds the grid
	''' only when the column or row count differs. Switching between two formats that are both 3 by
	''' 10 therefore keeps the chosen cell, while any other size resets it to the first cell.
	''' </summary>
	Private Sub myDrawSelectedDocFormat()
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next
		
		Dim lNumCols As Integer
		Dim lNumRows As Integer
		Dim lListIndex As Integer
		Dim lItemData As Integer
		
		lListIndex = -1
		With cboDocFormat
			lItemData = .SelectedIndex
            ' SelectedIndex is range-checked before the cast, and ItemData is checked again
            ' against mDocFormats.Count, so a stale item cannot index past the format list.
            If ((lItemData >= 0) And (lItemData < .Items.Count)) Then
                With CType(.SelectedItem, AccListBoxItem)
                    lItemData = .ItemData
                End With
				If ((lItemData >= 0) And (lItemData < mDocFormats.Count)) Then
					lListIndex = lItemData
				End If
			End If
		End With
		
		If lListIndex >= 0 Then
			lNumCols = CInt(mDocFormats(lListIndex))
			lNumRows = CInt(mDocFormats.NumberOfRows(lListIndex))
			If ((lNumCols <> eLPosCols) Or (lNumRows <> eLPosRows)) Then
				Call mySetupLabelSheet(lNumCols, lNumRows)
			End If
		End If
		
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next
		
		' Callers read IsSave after the form hides to tell cancel from done.
		mbIsSave = False
		
		Call Me.Hide()
		
	End Sub
	
	Private Sub cmdCopyFormatToLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopyFormatToLog.Click
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next
		
		txtTrack.Text = cboDocFormat.Text
		
	End Sub
	
	''' <summary>
	''' Each stage runs only while lRetVal is still 0, so the first failure skips the rest. -831
	''' means no format was chosen, and -841 means the merge dialog was not confirmed; that leaves
	''' sMsg empty, so the form simply stays open without a message.
	''' </summary>
	Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        Dim lRetVal As Integer
		Dim sMsg As String
		sMsg = ""
		
		msErrorDescription = ""
		mbIsSave = False
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' lRetVal starts at 0 because Integer defaults to zero, so the first check always passes.
		If lRetVal = 0 Then
			Dim lListIndex As Integer = cboDocFormat.SelectedIndex
            ' cboDocFormat holds one item per format, loaded in order, so the combo index range
            ' matches mDocFormats.Count.
            If (lListIndex < 0) Or (lListIndex >= mDocFormats.Count) Then
                lRetVal = -831
                sMsg = "You must select a document format."
            End If
		End If
		
		If lRetVal = 0 Then
			' Writes every control value into mLabelSettings before the merge dialog, so the merge
			' options below see the current choices.
			lRetVal = CopySettingsFromForm
			If lRetVal <> 0 Then
                sMsg = "Unable to retrieve the form selections. " & msErrorDescription
            End If
		End If
		
		If lRetVal = 0 Then
            ' Only the merge-related settings are copied into the dialog's options object. After
            ' OK, only the destination, its email or printer detail, and the range are copied
            ' back.
            Dim oMergeOptions As New AccMenuMergeOptions()

            With mLabelSettings
                oMergeOptions.NoPrinterDefault = .NoPrinterDefault
                oMergeOptions.NoPrinterOther = .NoPrinterOther
                oMergeOptions.CanEmailAsAttachment = .CanEmailAsAttachment
                oMergeOptions.CanEmailMerge = .CanEmailMerge
                oMergeOptions.CanEmailSubject = .CanEmailSubject
                oMergeOptions.EmailAsAttachment = .EmailAsAttachment
                oMergeOptions.EmailSubject = .EmailSubject
                oMergeOptions.IsQuick = .IsQuick
                oMergeOptions.PrinterDeviceName = .PrinterDeviceName
                oMergeOptions.TotalContactCount = .TotalContactCount
                oMergeOptions.RangeIsSelect = .RangeIsSelect
                oMergeOptions.RangeStart = .RangeStart
                oMergeOptions.RangeEnd = .RangeEnd
                oMergeOptions.RangeSize = .RangeSize
                oMergeOptions.SendOutputTo = CType(.SendOutputTo, AccMenuConstants.SendOutputTo_Enum)
            End With
			
            Using frm As New frmAccMergeOptions

                With frm
                    lRetVal = .SetupForm(oMergeOptions)
                    If (lRetVal = 0) Then
                        ' The default cursor is restored for the modal dialog, and the wait cursor
                        ' comes back once it closes.
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        .ShowDialog(Me)
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        If .IsOK = False Then
                            lRetVal = -841
                        End If
                    Else
                        sMsg = "Unable to display the merge options. " & .ErrorDescription
                    End If
                End With
            End Using
			
			If lRetVal = 0 Then
				With mLabelSettings
					.SendOutputTo = oMergeOptions.SendOutputTo
					' Email fields are taken only when output goes to email and the printer name
					' only for another printer, so the other destination's stored values stay as
					' they were.
					If .IsSendOutputToEmail Then
						.EmailAsAttachment = oMergeOptions.EmailAsAttachment
						.EmailSubject = oMergeOptions.EmailSubject
					ElseIf .IsSendOutputToOtherPrinter Then 
						.PrinterDeviceName = oMergeOptions.PrinterDeviceName
					End If
					.RangeIsSelect = oMergeOptions.RangeIsSelect
					.RangeStart = oMergeOptions.RangeStart
					.RangeEnd = oMergeOptions.RangeEnd
					.RangeSize = oMergeOptions.RangeSize
				End With
			End If
		End If
		
		If lRetVal = 0 Then
			mbIsSave = True
            Call Me.Hide()
        Else
            If (sMsg.Length > 0) Then
                oaMsgBox(Me, sMsg, "")
            End If
            ' After any failure, focus returns to the format list and the cursor is reset, with
            ' the form still open.
            cboDocFormat.Focus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
		
	End Sub
	
	
	''' <summary>
	''' Returns 0 on success. Otherwise it returns a nonzero code and leaves a prefixed message in
	''' ErrorDescription. The stages must run in this order: formats are loaded before the combo is
	''' filled, and the API lists are fetched before contact names are loaded and before
	''' myCopySettingsToForm looks up the return address.
	''' </summary>
	Public Function SetupForm(ByRef uLabelSettings As DorvaZa.AccMenu.LabelSettingsEx,uNameFormat As AccContactNameFormat) As Integer
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error GoTo ErrorHandler

        Dim lRetVal As Integer
        Dim lErrNum As Integer
		Dim sErrDesc As String

        sErrDesc = ""

        ' Preset these in case of errors (v6.2.26)
        mbIsSave = False
		
		' Kept false for the whole setup and set true at ErrorExit only when every stage
		' succeeded, so a failed setup never enables redraws on format change.
		mbUserActive = False
		
		mLabelSettings = uLabelSettings
		mNameFormat = uNameFormat
		
		If lRetVal = 0 Then
			Me.Icon = My.Resources.ico101
			If mLabelSettings.IsQuick Then
				Me.Text = "Quick Label Options"
			Else
				Me.Text = "Multiple Labels Options"
			End If
		End If
		
		If lRetVal = 0 Then
            ' The word processor must be set before LoadFormats, which fills the list used by
            ' every later stage.
            mDocFormats = New AccMenuLabelFormats
			With mDocFormats
				.WordProcessor = mLabelSettings.WordProcessor
				lRetVal = .LoadFormats()
				If lRetVal <> 0 Then
					msErrorDescription = .ErrorDescription
				End If
			End With
		End If
		
		If lRetVal = 0 Then
			lRetVal = GetListItems
		End If
		
		If lRetVal = 0 Then
			lRetVal = myLoadDocFormats()
		End If
		
		If lRetVal = 0 Then
			lRetVal = myLoadContactNames
		End If
		
		If lRetVal = 0 Then
			lRetVal = myCopySettingsToForm()
		End If

ErrorExit:

        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        ' Every exit path, including the error handler, passes here, so the message prefix is
        ' added exactly once.
        If lRetVal <> 0 Then
            msErrorDescription = "Unable to setup the Label Options. " & msErrorDescription
        Else
            mbUserActive = True
        End If

        SetupForm = lRetVal

        Exit Function

' A runtime error records its description with the hex error number and forces a nonzero return,
' so the caller sees failure rather than a partly set up form.
ErrorHandler:

        lErrNum = Err.Number
        sErrDesc = Err.Description
        msErrorDescription = sErrDesc & " (" & Hex(lErrNum) & ")"
        lRetVal = &HFFFFF7BD 'RaiseError usage
        Resume ErrorExit

    End Function
	
	''' <summary>
	''' Adds one combo item per format in list order, with ItemData set to the format's index. An
	''' empty format list leaves the combo empty, and cmdDone then rejects the form.
	''' </summary>
	Private Function myLoadDocFormats() As Integer
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error GoTo ErrorHandler

        Dim lRetVal As Integer
        Dim lErrNum As Integer
		Dim sErrDesc As String
		Dim sDocDesc As String
		Dim lIndex As Integer

        sErrDesc = ""

        With cboDocFormat
            .Items.Clear()
            For lIndex = 0 To (mDocFormats.Count - 1) Step 1
                sDocDesc = mDocFormats.DocDesc(lIndex)
                Call .Items.Add(New AccListBoxItem(sDocDesc, lIndex))
            Next lIndex
        End With

ErrorExit:

        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        If lRetVal <> 0 Then
            msErrorDescription = "Unable to load the Label DocFormat list. " & msErrorDescription
        End If

        myLoadDocFormats = lRetVal

        Exit Function

ErrorHandler:

        lErrNum = Err.Number
        sErrDesc = Err.Description
        msErrorDescription = sErrDesc & " (" & Hex(lErrNum) & ")"
        lRetVal = &HFFFFE3DF 'RaiseError usage
        Resume ErrorExit

    End Function

    ''' <summary>
    ''' Only quick labels with a name format object show a formatted name, with or without title as
    ''' the settings say. In every other case the raw format string is shown unchanged.
    ''' </summary>
    Private Function myNameFormat(sFormat As String) As String

        If (mLabelSettings.IsQuick = True) AndAlso (mNameFormat IsNot Nothing) Then
            myNameFormat = mNameFormat.FormatName(sFormat, mLabelSettings.UseNameTitle)
        Else
            myNameFormat = sFormat
        End If

    End Function

    ''' <summary>
    ''' Entries whose display text comes out empty are skipped, but ItemData keeps the Selection
    ''' index. If entry 1 formats to empty, the combo holds items with ItemData 0 and 2, and the
    ''' second combo item maps back to Selection(2).
    ''' </summary>
    Private Function myLoadContactNames() As Integer

        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error GoTo ErrorHandler

        Dim lRetVal As Integer
        Dim lErrNum As Integer
        Dim sErrDesc As String
        Dim sSortName As String
        Dim lIndex As Integer

        sErrDesc = ""

        With cboContactName
            .Items.Clear()
            For lIndex = 0 To (mContactNames.Selection.Count - 1) Step 1
                sSortName = mContactNames.Selection.Item(lIndex)
                sSortName = myNameFormat(sSortName)
                If sSortName.Length > 0 Then
                    Call .Items.Add(New AccListBoxItem(sSortName, lIndex))
                End If
            Next lIndex
        End With

ErrorExit:

        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        If lRetVal <> 0 Then
            msErrorDescription = "Unable to load the Label Addressee list. " & msErrorDescription
        End If

        myLoadContactNames = lRetVal

        Exit Function

ErrorHandler:

        lErrNum = Err.Number
        sErrDesc = Err.Description
        msErrorDescription = sErrDesc & " (" & Hex(lErrNum) & ")"
        lRetVal = &HFFFFE442 'RaiseError usage
        Resume ErrorExit

    End Function
	
	''' <summary>
	''' Always returns 0. lRetVal is reused as the format index to select and lRetVal2 as the combo
	''' position. An empty or unknown DocPathAndFile falls back to format 0. The grid is drawn
	''' directly because mbUserActive is false during setup, so the change handler will not draw it.
	''' </summary>
	Private Function myCopySettingsToForm() As Integer
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        Dim lRetVal As Integer, lRetVal2 As Integer
		Dim sFileName As String
		sFileName = ""
        Dim oListItem As AccListBoxItem

        With mLabelSettings

            lRetVal = 0
            sFileName = .DocPathAndFile
            If sFileName.Length > 0 Then
                lRetVal = mDocFormats.IndexOfFile(sFileName)
                ' For example, an IndexOfFile result of -1 (file not in the list) becomes 0,
                ' selecting the first format.
                If (lRetVal < 0) Or (lRetVal >= cboDocFormat.Items.Count) Then
                    lRetVal = 0
                End If
            End If
            ' Looks up the combo position by ItemData instead of assuming position equals format
            ' index.
            For lRetVal2 = 0 To (cboDocFormat.Items.Count - 1) Step 1
                oListItem = CType(cboDocFormat.Items.Item(lRetVal2), AccListBoxItem)
                If oListItem.ItemData = lRetVal Then
                    cboDocFormat.SelectedIndex = lRetVal2
                    Exit For
                End If
            Next lRetVal2
            Call myDrawSelectedDocFormat()

            ' sFileName is reused to hold the stored contact name format. Its display text is put
            ' in the combo, which then selects the matching item if there is one.
            sFileName = .ContactNameFormat
            sFileName = myNameFormat(sFileName)
            cboContactName.Text = sFileName
            Call mySetComboBoxIndex(cboContactName)

            mbUseReturnAddress = .UseReturnAddress
            msReturnAddressDesc = .ReturnAddressDesc
            ' Must come after the two fields above are set, since mySetupRetAddr reads them.
            Call mySetupRetAddr()

            txtSkip.Text = .SkipLineCount.ToString
            chkUseContactName.Checked = .UseContactName
            chkUseContactPosition.Checked = .UseContactPosition
            chkUseContactCompany.Checked = .UseContactCompany
            chkUseContactDept.Checked = .UseContactDept

            txtCopyCount.Text = .CopyCount.ToString
            ' Economize is shown checked only when it is both requested and allowed for these
            ' labels.
            chkUseEconomize.Checked = (.UseEconomize And .CanEconLabels)
            chkUsePostalReg.Checked = .UsePostalReg
            chkUseBarcode.Checked = .UseBarcode

            ' When the contact log feature is off, the log controls are hidden and cleared, so
            ' CopySettingsFromForm later saves the log options as off and the tracking text as
            ' empty.
            If gFeatureStatus.IsDisableContactLog Then

                fraTrack.Visible = False
                chkCopyToLog.Visible = False
                chkLogTrack.Visible = False

                chkCopyToLog.Checked = False
                chkLogTrack.Checked = False
                txtTrack.Text = ""

            Else

                chkCopyToLog.Checked = .IsCopyToLog
                chkLogTrack.Checked = .IsTrackLog
                txtTrack.Text = .TrackText

            End If

        End With

        myCopySettingsToForm = 0

    End Function
	
	''' <summary>
	''' Selects the first item whose text exactly equals the current text. With empty text or no
	''' match the selection is not changed, so the typed text stays as a free value.
	''' </summary>
	Private Sub mySetComboBoxIndex(ByRef cbo As System.Windows.Forms.ComboBox)
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        Dim lIndex As Integer

        With cbo
            If .Text.Length > 0 Then
                For lIndex = 0 To (.Items.Count - 1) Step 1
                    If .Text = .Items.Item(lIndex).ToString Then
                        .SelectedIndex = lIndex
                        Exit For
                    End If
                Next lIndex
            End If
        End With

    End Sub

    ''' <summary>
    ''' The checkbox follows the flag. The address text comes from the selection entry whose
    ''' description matches msReturnAddressDesc, using the index IsDescInSelection reports, and is
    ''' blank when there is no match.
    ''' </summary>
    Private Sub mySetupRetAddr()

        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        chkUseReturnAddress.Checked = mbUseReturnAddress

        Dim iReturn As Integer

        With mReturnAddress
            If .IsDescInSelection(msReturnAddressDesc, iReturn) Then
                txtReturnAddress.Text = .SelectionAddress(iReturn)
            Else
                txtReturnAddress.Text = ""
            End If
        End With

    End Sub

    ''' <summary>
    ''' Public, so it can be called outside cmdDone. It returns -831 when no valid format is chosen,
    ''' and in that case no settings are written. Runtime errors return a nonzero code with the raw
    ''' error text.
    ''' </summary>
    Public Function CopySettingsFromForm() As Integer

        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error GoTo ErrorHandler

        Dim lRetVal As Integer
        Dim lListIndex As Integer
        Dim oListItem As AccListBoxItem

        lListIndex = cboDocFormat.SelectedIndex
        ' If nothing is selected, lListIndex keeps the invalid SelectedIndex, such as -1, and
        ' fails the next check.
        If (lListIndex >= 0) AndAlso (lListIndex < cboDocFormat.Items.Count) Then
            oListItem = CType(cboDocFormat.SelectedItem, AccListBoxItem)
            lListIndex = oListItem.ItemData
        End If

        If (lListIndex >= 0) AndAlso (lListIndex < mDocFormats.Count) Then
            mLabelSettings.DocPathAndFile = mDocFormats.DocPathAndFile(lListIndex)
        Else
            lRetVal = -831
            msErrorDescription = "No document format selected."
        End If

        With mLabelSettings

            If lRetVal = 0 Then

                .DocNumberOfColumns = CInt(mDocFormats(lListIndex))
                .DocNumberOfRows = CInt(mDocFormats.NumberOfRows(lListIndex))
                .DocCellsAcross = CInt(mDocFormats.CellsAcross(lListIndex))
                .DocCellsDown = CInt(mDocFormats.CellsDown(lListIndex))
                ' Zero-based cell from the last grid click, or 0,0 after the grid was last
                ' rebuilt.
                .SelectedColumn = eLPosCol
                .SelectedRow = eLPosRow
                ' The stored format comes from the chosen item's ItemData. When the text was typed
                ' and no item is selected, it falls back to the first format, while
                ' ContactNameValue still keeps the typed text.
                lListIndex = cboContactName.SelectedIndex
                If (lListIndex >= 0) And (lListIndex < cboContactName.Items.Count) Then
                    oListItem = CType(cboContactName.Items.Item(lListIndex), AccListBoxItem)
                    lListIndex = oListItem.ItemData
                    If (lListIndex >= 0) And (lListIndex < mContactNames.Selection.Count) Then
                        .ContactNameFormat = mContactNames.Selection(lListIndex)
                    Else
                        .ContactNameFormat = mContactNames.Selection(0)
                    End If
                Else
                    .ContactNameFormat = mContactNames.Selection(0)
                End If
                .ContactNameValue = cboContactName.Text
                .UseReturnAddress = chkUseReturnAddress.Checked
                ' The address text is cleared when unused, but the description is kept so the
                ' choice returns next time.
                If .UseReturnAddress Then
                    .ReturnAddressValue = txtReturnAddress.Text
                Else
                    .ReturnAddressValue = ""
                End If
                .ReturnAddressDesc = msReturnAddressDesc
                ' Val reads a leading number and ignores the rest, so "3 lines" gives 3 and
                ' non-numeric text gives 0.
                .SkipLineCount = CInt(Val(txtSkip.Text))
                .UseContactName = chkUseContactName.Checked
                .UseContactPosition = chkUseContactPosition.Checked
                .UseContactCompany = chkUseContactCompany.Checked
                .UseContactDept = chkUseContactDept.Checked
                .CopyCount = CInt(Val(txtCopyCount.Text))
                .UseEconomize = chkUseEconomize.Checked
                .UsePostalReg = chkUsePostalReg.Checked
                .UseBarcode = chkUseBarcode.Checked
                .IsCopyToLog = chkCopyToLog.Checked
                .IsTrackLog = chkLogTrack.Checked
                .TrackText = txtTrack.Text

            End If

        End With

ErrorExit:

        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        CopySettingsFromForm = lRetVal

        Exit Function

ErrorHandler:

        msErrorDescription = Err.Description
        lRetVal = &HFFFFFC65 'RaiseError usage
        Resume ErrorExit

    End Function
	
	''' <summary>
	''' Field names offered by the list editor for inserting into name formats, taken from a fresh
	''' name-format object.
	''' </summary>
	Private Function myInsertFieldList() As List(Of String)
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        Dim oNameFormat As New AccContactNameFormat
        Return oNameFormat.FormatNameFieldList

    End Function
	
	''' <summary>
	''' On save, the edited list replaces Selection locally and is sent to the API under the user's
	''' contact-names list key. A failed save shows a message but keeps the local change. The combo
	''' is then reloaded and the previous text restored, and reselected if it still matches an item.
	''' </summary>
	Private Sub cmdEditContactNames_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditContactNames.Click
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next
		
		Dim sTitle As String = "Label Addressee"

        Using frm As New frmAccDataListNew

            With frm
                If .SetupForm(sTitle, mContactNames.Selection, myInsertFieldList) = 0 Then
                    .ShowDialog(Me)
                    If .IsSave = True Then
                        mContactNames.Selection = .NewDataList
                        Dim request As New DorvaZa.ListItems.SaveListRequest
                        request.aid = ApiCredentials.gApiAid
                        request.sid = ApiCredentials.gApiSid
                        request.tzid = TimeZoneInfo.Local.Id
                        request.Key = New DorvaZa.ListItems.ListKey With {.UserID = ApiCredentials.gApiUid, .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuLabelContactNames}
                        request.Selection = mContactNames.Selection
                        Dim api As New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
                        If (api.DoAction(request) <> 0) Then
                            oaMsgBox(Me, "Unable to save the list." & Environment.NewLine & Environment.NewLine & api.HttpError.Message, "")
                        End If
                        ' The text is saved before reloading because myLoadContactNames clears the
                        ' combo items.
                        Dim sAddressee As String = cboContactName.Text
                        Call myLoadContactNames()
                        cboContactName.Text = sAddressee
                        Call mySetComboBoxIndex(cboContactName)
                    End If
                Else
                    oaMsgBox(Me, .ErrorDescription, "")
                End If
            End With
        End Using

    End Sub
	
	''' <summary>
	''' Opens the return-address picker at the current description's index, or 0 when none matches,
	''' with a "none" choice offered. On OK the chosen description is used. Otherwise the current
	''' description is kept only if it is still in the list, since the dialog may have changed it,
	''' and return addresses are turned off when it is not.
	''' </summary>
	Private Sub cmdEditRetAddr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditRetAddr.Click

        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        Dim iReturn As Integer
        Dim bNoneOption As Boolean

        iReturn = 0
        bNoneOption = True

        Call mReturnAddress.IsDescInSelection(msReturnAddressDesc, iReturn)

        Using frm As New frmRetAddr1Api
            With frm
                .SetupForm(mReturnAddress, iReturn, bNoneOption)
                .ShowDialog(Me)
                If .IsOK Then
                    msReturnAddressDesc = .SelectedDescription
                    mbUseReturnAddress = True
                    Call mySetupRetAddr()
                ElseIf mReturnAddress.IsDescInSelection(msReturnAddressDesc, iReturn) Then
                    mbUseReturnAddress = True
                    ' The description is refreshed from the list's default indexer at the matched
                    ' position.
                    msReturnAddressDesc = mReturnAddress(iReturn)
                    Call mySetupRetAddr()
                Else
                    mbUseReturnAddress = False
                    msReturnAddressDesc = ""
                    Call mySetupRetAddr()
                End If
            End With
            frm.Close()
        End Using
		
	End Sub
	
	''' <summary>
	''' Hit-tests a click against the grid, which starts 2 pixels in from the border, each cell
	''' followed by a 1-pixel divider. With 3 columns of width 49 and X = 120: X-2 = 118 is under
	''' 150, then boundaries 50 and 100 are passed, so the column is 2. Results are clamped to the
	''' last row and column, and the sheet is redrawn only when the cell changes.
	''' </summary>
	Private Sub picLabelSheet_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picLabelSheet.MouseDown
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next
		
		Dim X As Integer = eventArgs.X
		Dim Y As Integer = eventArgs.Y
		
		Dim lBorder As Integer
		Dim lPrevBorder As Integer
		Dim lRangeHoriz As Integer
		Dim lRangeVert As Integer
		Dim lNewRow As Integer
		Dim lNewCol As Integer
		
		lBorder = X - 2
		lPrevBorder = Y - 2
		lRangeHoriz = eLPosCols * (eLPosColWidth + 1)
		lRangeVert = eLPosRows * (eLPosRowHeight + 1)
		If (lBorder >= 0) And (lBorder < lRangeHoriz) Then
			If (lPrevBorder >= 0) And (lPrevBorder < lRangeVert) Then
				lBorder = eLPosColWidth + 1
				lNewCol = 0
				Do While X > lBorder
					lBorder = lBorder + eLPosColWidth + 1
					lNewCol = lNewCol + 1
				Loop 
				If lNewCol >= eLPosCols Then
					lNewCol = eLPosCols - 1
				End If
				
				lBorder = eLPosRowHeight + 1
				lNewRow = 0
				Do While Y > lBorder
					lBorder = lBorder + eLPosRowHeight + 1
					lNewRow = lNewRow + 1
				Loop 
				If lNewRow >= eLPosRows Then
					lNewRow = eLPosRows - 1
				End If
				' Clicking the cell already selected causes no redraw.
				If (lNewRow <> eLPosRow) Or (lNewCol <> eLPosCol) Then
					eLPosRow = lNewRow
					eLPosCol = lNewCol
					Call GDIPictureBox.ClearGraphics(picLabelSheet)
					Call myDrawLabelSheet()
					Call mySetRowColText()
				End If
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' The grid is drawn through the helper, not in a retained image, so it must be redrawn on each
	''' paint of the picture box and of the form.
	''' </summary>
	Private Sub picLabelSheet_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picLabelSheet.Paint
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next
		
		Call myDrawLabelSheet()
		
	End Sub
	
	Private Sub frmAccLabel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next
		
		Call myDrawLabelSheet()
		
	End Sub
	
	Private Sub txtTrack_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrack.Enter
		
        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next
		
		' Selects all text on entry, so typing replaces the tracking text.
		txtTrack.SelectionStart = 0
		txtTrack.SelectionLength = Len(txtTrack.Text)
		
	End Sub
	
	Private Sub mySetRowColText()

        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        ' Stored positions are zero-based, so they are shown one-based.
        lblColumn.Text = " Column " & CStr(eLPosCol + 1)
		lblRow.Text = " Row " & CStr(eLPosRow + 1)

    End Sub

    ''' <summary>
    ''' Zero or negative counts are ignored. Each cell is (client size - 3) \ count - 1 pixels,
    ''' leaving 3 pixels for borders and 1 divider pixel per cell. With height 303 and 10 rows: 300
    ''' \ 10 - 1 = 29, and 10 × 30 + 3 = 303. The selection resets to the first cell, and
    ''' mbUserActive is suppressed during the rebuild and then restored.
    ''' </summary>
    Private Sub mySetupLabelSheet(lNumCols As Integer, lNumRows As Integer)

        ' Prevent unhandled errors from propagating (v6.2.26)
        On Error Resume Next

        Dim bSaveUserActive As Boolean

        If Not ((lNumRows < 1) Or (lNumCols < 1)) Then
            bSaveUserActive = mbUserActive
            mbUserActive = False
            eLPosRows = lNumRows
            eLPosCols = lNumCols
            eLPosRowHeight = (picLabelSheet.ClientRectangle.Height - 3) \ eLPosRows - 1
            eLPosColWidth = (picLabelSheet.ClientRectangle.Width - 3) \ eLPosCols - 1
            eLPosRow = 0
            eLPosCol = 0
            Call mySetRowColText()
            Call GDIPictureBox.ClearGraphics(picLabelSheet)
            Call myDrawLabelSheet()
            mbUserActive = bSaveUserActive
        End If
		
	End Sub
	
	''' <summary>
	''' lLeft and lTop first hold the right and bottom edge of the grid plus its borders. The area
	''' beyond them is filled with the control colour to erase a larger previous grid. Two border
	''' lines are drawn on top and left, light lines on right and bottom, and dividers every cell
	''' size + 1 pixels. Any drawing error is swallowed so paint events never fail.
	''' </summary>
	Private Sub myDrawLabelSheet()
		
		Dim lLeft As Integer
		Dim lTop As Integer
        Dim lWidth As Integer
        Dim lHeight As Integer
		Dim lIndex As Integer
		
		Try
			With picLabelSheet.ClientRectangle
				lWidth = .Width
				lHeight = .Height
			End With
			
			lLeft = eLPosCols * (eLPosColWidth + 1) + 3
			lTop = eLPosRows * (eLPosRowHeight + 1) + 3
			' The fill calls are passed right and bottom coordinates, not sizes, in the third and
			' fourth arguments, here the full client width and height.
			Call GDIPictureBox.DrawRectFilled(picLabelSheet, lLeft, 0, lWidth, lHeight, System.Drawing.SystemColors.Control)
			Call GDIPictureBox.DrawRectFilled(picLabelSheet, 0, lTop, lWidth, lHeight, System.Drawing.SystemColors.Control)
			
			lWidth = lLeft
			lHeight = lTop
			Call GDIPictureBox.DrawLine(picLabelSheet, 0, 0, lWidth, 0, System.Drawing.SystemColors.ControlDark)
			Call GDIPictureBox.DrawLine(picLabelSheet, 0, 0, 0, lHeight, System.Drawing.SystemColors.ControlDark)
			lWidth = lWidth - 1
			lHeight = lHeight - 1
			Call GDIPictureBox.DrawLine(picLabelSheet, 1, 1, lWidth, 1, System.Drawing.SystemColors.WindowFrame)
			Call GDIPictureBox.DrawLine(picLabelSheet, 1, 1, 1, lHeight, System.Drawing.SystemColors.WindowFrame)
			lWidth = lWidth - 1
			lHeight = lHeight - 1
			Call GDIPictureBox.DrawLine(picLabelSheet, lWidth, 2, lWidth, lHeight, System.Drawing.SystemColors.Control)
			Call GDIPictureBox.DrawLine(picLabelSheet, 2, lHeight, lWidth + 1, lHeight, System.Drawing.SystemColors.Control)
			
			' With a cell width of 49, dividers fall at x = 51, 101 and so on, one pixel after
			' each cell.
			lLeft = 2 + eLPosColWidth
			For lIndex = 1 To eLPosCols - 1 Step 1
				Call GDIPictureBox.DrawLine(picLabelSheet, lLeft, 2, lLeft, lHeight, System.Drawing.SystemColors.Control)
				lLeft = lLeft + eLPosColWidth + 1
			Next lIndex
			
			lTop = 2 + eLPosRowHeight
			For lIndex = 1 To eLPosRows - 1 Step 1
				Call GDIPictureBox.DrawLine(picLabelSheet, 2, lTop, lWidth, lTop, System.Drawing.SystemColors.Control)
				lTop = lTop + eLPosRowHeight + 1
			Next lIndex
			
			' The selected cell is filled inside its dividers. Column 1 of width 49 fills x = 52
			' to 100.
			lLeft = 2 + eLPosCol * (eLPosColWidth + 1)
			lTop = 2 + eLPosRow * (eLPosRowHeight + 1)
			lWidth = lLeft + eLPosColWidth - 1
			lHeight = lTop + eLPosRowHeight - 1
			Call GDIPictureBox.DrawRectFilled(picLabelSheet, lLeft, lTop, lWidth, lHeight, System.Drawing.SystemColors.ControlDark)
			
		Catch ex As Exception
			
		End Try
		
	End Sub

    ''' <summary>
    ''' Resets both lists to new empty objects, then fetches the contact-names and return-address
    ''' lists for the current user in one batch call. It returns -101 with the API message on
    ''' failure. Results are matched by list type, not by order, so a missing result leaves that
    ''' list empty while still returning 0.
    ''' </summary>
    Private Function GetListItems() As Integer

        mReturnAddress = New DorvaZa.ListItems.ReturnAddressEx
        mContactNames = New DorvaZa.ListItems.ListItemsEx

        Dim request As New DorvaZa.ListItems.GetListsRequest()
        request.aid = ApiCredentials.gApiAid
        request.sid = ApiCredentials.gApiSid
        request.tzid = TimeZoneInfo.Local.Id

        request.Requests = New List(Of DorvaZa.ListItems.GetListRequest)
        With request.Requests
            .Add(
                New DorvaZa.ListItems.GetListRequest With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .Key = New DorvaZa.ListItems.ListKey With {
                        .UserID = ApiCredentials.gApiUid,
                        .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuLabelContactNames
                    }
                }
            )
            .Add(
                New DorvaZa.ListItems.GetListRequest With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .Key = New DorvaZa.ListItems.ListKey With {
                        .UserID = ApiCredentials.gApiUid,
                        .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.ReturnAddress
                    }
                }
            )
        End With

        Dim api As New OaApiClient.ListItems.GetLists(ApiHttpClient.gApiHttpClient)
        If api.DoAction(request) <> 0 Then
            msErrorDescription = "Unable to get the lists." & Environment.NewLine & Environment.NewLine & api.HttpError.Message
            Return -101
        End If

        With api.ResultObject
            ' A null Results makes the comparison Nothing, which If treats as false, so no results
            ' is treated the same as an empty list.
            If (.Results?.Count > 0) Then
                For Each listResult In .Results
                    If (listResult.Key IsNot Nothing) Then
                        Select Case listResult.Key.ListType
                            Case DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuLabelContactNames
                                With mContactNames
                                    .UserID = listResult.Key.UserID
                                    ' CleanList runs after each Selection is assigned, so the
                                    ' combos and lookups only see the list as cleaned.
                                    .Selection = listResult.Selection
                                    .CleanList()
                                End With
                            Case DorvaZa.ListItems.ListKey.ListType_Enum.ReturnAddress
                                With mReturnAddress
                                    .UserID = listResult.Key.UserID
                                    .Selection = listResult.Selection
                                    .CleanList()
                                End With
                        End Select
                    End If
                Next
            End If

            Return 0

        End With

    End Function

End Class
End Namespace
