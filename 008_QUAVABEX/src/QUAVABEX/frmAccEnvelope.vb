' Runs an envelope options dialog. SetupForm takes an EnvelopeSettingsEx and a contact name
' format. It loads the document formats, fetches four per-user lists from the API in one GetLists
' call, fills the combo boxes and then copies the saved settings onto the controls. SetupForm must
' succeed before the form is used, because every list and the settings field are set there. When
' the user clicks Done, the choices are validated and copied back into the held settings, and a
' merge options dialog is shown. IsSave is set only when that dialog is accepted. The edit buttons
' open list editors, save the edited lists through the SaveList API and reload the matching combo
' while keeping the typed text.
Namespace QUAVABEX
Public Class frmAccEnvelope

    '---------------------------------------------------------------------------
    Private mbIsSave As Boolean
    ''' <summary>
    ''' Text of the last failure. SetupForm and the loaders add a prefix naming the step that
    ''' failed, so the outermost message comes first.
    ''' </summary>
    Private msErrorDescription As String

    ''' <summary>
    ''' Settings passed to SetupForm. myCopySettingsToForm reads them to fill the controls.
    ''' CopySettingsFromForm and cmdDone_Click write the user's choices back into them.
    ''' </summary>
    Private mEnvelopeSettings As DorvaZa.AccMenu.EnvelopeSettingsEx
    ''' <summary>
    ''' Used by myNameFormat to turn addressee templates into display text for quick envelopes. When
    ''' it is Nothing, the templates are shown unchanged.
    ''' </summary>
    Private mNameFormat As AccContactNameFormat
    ''' <summary>
    ''' The ItemData of each cboDocFormat item is an index into this collection, so it must stay
    ''' loaded while the form is in use.
    ''' </summary>
    Private mDocFormats As AccMenuEnvelopeFormats
    ''' <summary>
    ''' Working copy of the return address state, edited by cmdEditRetAddr_Click and shown by
    ''' mySetupRetAddr. On save, CopySettingsFromForm takes UseReturnAddress from the checkbox, not
    ''' from this field.
    ''' </summary>
    Private mbUseReturnAddress As Boolean
    ''' <summary>
    ''' Description used to look up the current return address in mReturnAddress.
    ''' CopySettingsFromForm saves it even when the return address is unchecked.
    ''' </summary>
    Private msReturnAddressDesc As String

    '---------------------------------------------------------------------------
    'list item collections
    Private mReturnAddress As DorvaZa.ListItems.ReturnAddressEx
    ''' <summary>
    ''' Addressee templates. The combo items carry their index in Selection as ItemData, so the
    ''' chosen template can be found again after formatting.
    ''' </summary>
    Private mContactNames As DorvaZa.ListItems.ListItemsEx
    ''' <summary>
    ''' Notation strings. Only the combo text is saved, so the ItemData index is used only for
    ''' display.
    ''' </summary>
    Private mNotations As DorvaZa.ListItems.ListItemsEx
    ''' <summary>
    ''' Endorsement strings, loaded and saved in the same way as the notations.
    ''' </summary>
    Private mEndorsements As DorvaZa.ListItems.ListItemsEx
    '---------------------------------------------------------------------------

    Public ReadOnly Property ErrorDescription As String
        Get
            Return msErrorDescription
        End Get
    End Property

    Public ReadOnly Property IsSave As Boolean
        Get
            Return mbIsSave
        End Get
    End Property

    ''' <summary>
    ''' Shows the full format text in the tooltip. It also copies that text to the track log when
    ''' Copy to Log is checked.
    ''' </summary>
    Private Sub cboDocFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDocFormat.SelectedIndexChanged
        On Error Resume Next
        ToolTip1.SetToolTip(Me.cboDocFormat, Me.cboDocFormat.Text)
        CopyToLog()
    End Sub

    ''' <summary>
    ''' Overwrites txtTrack only while chkCopyToLog is checked, so any hand edit to the track text
    ''' is lost at the next format change.
    ''' </summary>
    Private Sub CopyToLog()
        On Error Resume Next
        If Me.chkCopyToLog.Checked Then
            Me.txtTrack.Text = Me.cboDocFormat.Text
        End If
    End Sub

    Private Sub chkCopyToLog_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCopyToLog.CheckStateChanged
        On Error Resume Next
        ' Skips the copy while the form is not visible. That way, restoring the saved check state
        ' in myCopySettingsToForm does not replace the saved track text.
        If Me.Visible Then CopyToLog()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        Me.mbIsSave = False
        ' Hides rather than closes, so the caller can still read IsSave and ErrorDescription from
        ' the form.
        Me.Hide()
    End Sub

    Private Sub cmdCopyFormatToLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyFormatToLog.Click
        On Error Resume Next
        Me.txtTrack.Text = Me.cboDocFormat.Text
    End Sub

    ''' <summary>
    ''' Runs a chain of steps that share nReturn, and each step runs only while it is still 0. The
    ''' codes are -831 for no format, the CopySettingsFromForm codes, the merge options setup code,
    ''' and -841 when the merge options dialog is cancelled. On any failure the form stays open and
    ''' focus returns to the format combo.
    ''' </summary>
    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        On Error Resume Next

        Dim nReturn As Integer
        Dim sMsg As String = ""
        Dim nIndex As Integer

        Me.msErrorDescription = ""
        mbIsSave = False
        Cursor.Current = Cursors.WaitCursor

        If nReturn = 0 Then
            'SelectedIndex is -1 if nothing is selected
            nIndex = Me.cboDocFormat.SelectedIndex
            ' The combo position is checked against mDocFormats.Count because myLoadDocFormats
            ' adds exactly one item per format. With no formats loaded, every index fails this
            ' check.
            If nIndex < 0 Or nIndex >= mDocFormats.Count Then
                nReturn = -831
                sMsg = "You must select a document format."
            End If
        End If

        If nReturn = 0 Then
            ' Writes the form values into mEnvelopeSettings before the merge options dialog is
            ' shown. If that dialog is then cancelled, the settings already hold these values
            ' while IsSave stays False.
            nReturn = Me.CopySettingsFromForm()
            If nReturn <> 0 Then
                sMsg = "Unable to retrieve the form selections. " & Me.msErrorDescription
            End If
        End If

        If nReturn = 0 Then
            ' Copies the settings into a separate options object. Edits in the merge dialog reach
            ' mEnvelopeSettings only if the dialog is accepted.
            Dim myOptions As AccMenuMergeOptions
            myOptions = New AccMenuMergeOptions
            With mEnvelopeSettings
                myOptions.NoPrinterDefault = .NoPrinterDefault
                myOptions.NoPrinterOther = .NoPrinterOther
                myOptions.CanEmailAsAttachment = .CanEmailAsAttachment
                myOptions.CanEmailMerge = .CanEmailMerge
                myOptions.CanEmailSubject = .CanEmailSubject
                myOptions.EmailAsAttachment = .EmailAsAttachment
                myOptions.EmailSubject = .EmailSubject
                myOptions.IsQuick = .IsQuick
                myOptions.PrinterDeviceName = .PrinterDeviceName
                myOptions.TotalContactCount = .TotalContactCount
                myOptions.RangeIsSelect = .RangeIsSelect
                myOptions.RangeStart = .RangeStart
                myOptions.RangeEnd = .RangeEnd
                myOptions.RangeSize = .RangeSize
                myOptions.SendOutputTo = .SendOutputTo
            End With

            Using frmAO As New frmAccMergeOptions
                With frmAO
                    nReturn = .SetupForm(myOptions)
                    If (nReturn = 0) Then
                        ' Restores the normal cursor while the modal dialog is open and returns to
                        ' the wait cursor after it closes.
                        Cursor.Current = Cursors.Default
                        .ShowDialog(Me)
                        Cursor.Current = Cursors.WaitCursor
                        ' A cancel sets -841 but leaves sMsg empty, so no message box appears and
                        ' the user simply stays on this form.
                        If (.IsOK = False) Then
                            'user hit cancel, so leave the form
                            nReturn = -841
                        End If
                    Else
                        sMsg = "Unable to display the merge options. " & .ErrorDescription
                    End If
                End With
            End Using

            If nReturn = 0 Then
                With mEnvelopeSettings
                    ' Copies back only the fields for the chosen destination. For example, when
                    ' output goes to email, PrinterDeviceName keeps its old value. The range
                    ' fields are always copied.
                    .SendOutputTo = myOptions.SendOutputTo
                    If .IsSendOutputToEmail Then
                        .EmailAsAttachment = myOptions.EmailAsAttachment
                        .EmailSubject = myOptions.EmailSubject
                    ElseIf .IsSendOutputToOtherPrinter Then
                        .PrinterDeviceName = myOptions.PrinterDeviceName
                    End If

                    .RangeIsSelect = myOptions.RangeIsSelect
                    .RangeStart = myOptions.RangeStart
                    .RangeEnd = myOptions.RangeEnd
                    .RangeSize = myOptions.RangeSize
                End With
            End If

        End If

        If nReturn = 0 Then
            ' Success is the only path that sets IsSave to True. The form hides so the caller can
            ' read the updated settings.
            Me.mbIsSave = True
            Me.Hide()
        Else
            ' Failures that set no message, such as the -841 cancel, only restore focus and the
            ' cursor.
            If sMsg.Length > 0 Then
                oaMsgBox(Me, sMsg, "")
            End If

            Me.cboDocFormat.Focus()
            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Resets IsSave, stores the inputs, sets the title from IsQuick and then runs the loaders in
    ''' order. The order matters: the formats must exist before myLoadDocFormats, and every combo
    ''' must be filled before myCopySettingsToForm selects items in it. Returns 0, or the code of
    ''' the first step that failed. A raised error becomes -2115, with its text and hex number in
    ''' ErrorDescription.
    ''' </summary>
    Public Function SetupForm(ByRef uEnvelopeSettings As DorvaZa.AccMenu.EnvelopeSettingsEx, ByVal uNameFormat As AccContactNameFormat) As Integer

        Dim nReturn As Integer
        Dim sProcName As String
        Dim sMsg As String = ""

        On Error GoTo vbErrorHandler
        sProcName = "SetupForm"

        mbIsSave = False
        mEnvelopeSettings = uEnvelopeSettings
        mNameFormat = uNameFormat

        If nReturn = 0 Then
            Me.Icon = My.Resources.ico101
            If mEnvelopeSettings.IsQuick Then
                Me.Text = "Quick Envelope Options"
            Else
                Me.Text = "Multiple Envelopes Options"
            End If
        End If

        If nReturn = 0 Then
            'load our document formats collection
            'this also sets the default format, if needed
            mDocFormats = New AccMenuEnvelopeFormats
            With mDocFormats
                .WordProcessor = mEnvelopeSettings.WordProcessor
                ' The formats to load depend on WordProcessor, so that property is set first. A
                ' nonzero result leaves the collection's own error text in msErrorDescription.
                nReturn = .LoadFormats()
                If (nReturn <> 0) Then
                    Me.msErrorDescription = .ErrorDescription
                End If
            End With
        End If

        If nReturn = 0 Then
            nReturn = Me.GetListItems()
        End If

        If nReturn = 0 Then
            nReturn = Me.myLoadDocFormats()
        End If

        If nReturn = 0 Then
            nReturn = Me.myLoadContactNames()
        End If

        If nReturn = 0 Then
            nReturn = Me.myLoadNotations()
        End If

        If nReturn = 0 Then
            nReturn = Me.myLoadEndorsements()
        End If

        If nReturn = 0 Then
            nReturn = Me.myCopySettingsToForm()
        End If

' Common exit point. The SetupForm prefix is added once here, in front of whatever text the
' failing step left.
vbNext:
        On Error Resume Next

        If nReturn <> 0 Then
            Me.msErrorDescription = "Unable to setup the Envelope Options. " & Me.msErrorDescription
        End If

        SetupForm = nReturn
        Exit Function

vbErrorHandler:
        Dim lErr As Integer = Err.Number
        Dim sErr As String = Err.Description
        ' Formats the error number in hex; for example, error 91 becomes "(5B)".
        Me.msErrorDescription = sErr & " (" & Hex(lErr) & ")"
        nReturn = -2115
        ' Clears the error and jumps to vbNext, so the prefix and the return value are still
        ' applied.
        Resume vbNext

    End Function

    ''' <summary>
    ''' Adds one combo item per document format, in collection order. Each item's ItemData is its
    ''' index in mDocFormats, which CopySettingsFromForm and myCopySettingsToForm use to map between
    ''' the combo and the collection. Returns -7201 if an error is raised.
    ''' </summary>
    Private Function myLoadDocFormats() As Integer

        Dim nReturn As Integer
        Dim nIndex As Integer
        Dim sProcName As String
        Dim sFormat As String

        On Error GoTo vbErrorHandler
        sProcName = "myLoadDocFormats"
        nReturn = 0

        With Me.cboDocFormat
            .Items.Clear()

            For nIndex = 0 To mDocFormats.Count - 1
                sFormat = mDocFormats.DocDesc(nIndex)
                .Items.Add(New AccListBoxItem(sFormat, nIndex))
            Next
        End With

vbNext:
        On Error Resume Next

        If nReturn <> 0 Then
            Me.msErrorDescription = "Unable to load the Envelope DocFormat list. " & Me.msErrorDescription
        End If

        Return (nReturn)

vbErrorHandler:
        Dim lErr As Integer = Err.Number
        Dim sErr As String = Err.Description
        Me.msErrorDescription = sErr & " (" & Hex(lErr) & ")"
        nReturn = -7201
        Resume vbNext
    End Function

    ''' <summary>
    ''' Fills cboEndorsement from mEndorsements.Selection, storing each entry's index as ItemData.
    ''' Returns -7101 if an error is raised, with the error text prefixed.
    ''' </summary>
    Private Function myLoadEndorsements() As Integer

        'note: Endorsements are not stored in the Contact Address tables

        Dim nReturn As Integer
        Dim nIndex As Integer
        Dim sProcName As String
        Dim sDesc As String

        On Error GoTo vbErrorHandler
        sProcName = "myLoadEndorsements"
        nReturn = 0

        With Me.cboEndorsement
            .Items.Clear()
            For nIndex = 0 To mEndorsements.Selection.Count - 1
                sDesc = mEndorsements.Selection.Item(nIndex)
                .Items.Add(New AccListBoxItem(sDesc, nIndex))
            Next
        End With

vbNext:
        On Error Resume Next

        If nReturn <> 0 Then
            Me.msErrorDescription = "Unable to load the Envelope Endorsement list. " & Me.msErrorDescription
        End If

        Return (nReturn)

vbErrorHandler:
        Dim lErr As Integer = Err.Number
        Dim sErr As String = Err.Description
        Me.msErrorDescription = sErr & " (" & Hex(lErr) & ")"
        nReturn = -7101
        Resume vbNext

    End Function

    ''' <summary>
    ''' Turns an addressee template into display text, but only for quick envelopes that have a name
    ''' format. In every other case the template is returned unchanged, so a multiple-envelope run
    ''' shows the raw template.
    ''' </summary>
    Private Function myNameFormat(ByVal sFormat As String) As String

        Dim sReturn As String

        If mEnvelopeSettings.IsQuick Then
            If mNameFormat IsNot Nothing Then
                sReturn = mNameFormat.FormatName(sFormat, mEnvelopeSettings.UseNameTitle)
            Else
                sReturn = sFormat
            End If
        Else
            sReturn = sFormat
        End If

        Return (sReturn)

    End Function

    ''' <summary>
    ''' Fills cboContactName with the display form of each addressee template. Returns -7102 if an
    ''' error is raised.
    ''' </summary>
    Private Function myLoadContactNames() As Integer

        'note: contact names are stored in the Contact Address tables

        Dim nReturn As Integer
        Dim nIndex As Integer
        Dim sProcName As String
        Dim sDesc As String

        On Error GoTo vbErrorHandler
        sProcName = "myLoadContactNames"
        nReturn = 0

        With Me.cboContactName
            .Items.Clear()
            For nIndex = 0 To mContactNames.Selection.Count - 1
                sDesc = mContactNames.Selection(nIndex)
                sDesc = myNameFormat(sDesc)
                ' Entries that format to an empty string are skipped, so combo positions can
                ' differ from Selection positions. For example, if the second of three templates
                ' formats to "", the combo holds two items with ItemData 0 and 2.
                If sDesc.Length > 0 Then
                    .Items.Add(New AccListBoxItem(sDesc, nIndex))
                End If
            Next
        End With

vbNext:
        On Error Resume Next

        If nReturn <> 0 Then
            Me.msErrorDescription = "Unable to load the Envelope Addressee list. " & Me.msErrorDescription
        End If

        Return (nReturn)

vbErrorHandler:
        Dim lErr As Integer = Err.Number
        Dim sErr As String = Err.Description
        Me.msErrorDescription = sErr & " (" & Hex(lErr) & ")"
        nReturn = -7102
        Resume vbNext

    End Function

    ''' <summary>
    ''' Fills cboNotation from mNotations.Selection, with each entry's index as ItemData. Returns
    ''' -7104 if an error is raised.
    ''' </summary>
    Private Function myLoadNotations() As Integer

        'note: Notations are not stored in the Contact Address tables

        Dim nReturn As Integer
        Dim nIndex As Integer
        Dim sProcName As String
        Dim sDesc As String

        On Error GoTo vbErrorHandler
        sProcName = "myLoadNotations"
        nReturn = 0

        With Me.cboNotation
            .Items.Clear()
            For nIndex = 0 To mNotations.Selection.Count - 1
                sDesc = mNotations.Selection(nIndex)
                .Items.Add(New AccListBoxItem(sDesc, nIndex))
            Next
        End With

vbNext:
        On Error Resume Next

        If nReturn <> 0 Then
            Me.msErrorDescription = "Unable to load the Envelope Notations list. " & Me.msErrorDescription
        End If

        Return (nReturn)

vbErrorHandler:
        Dim lErr As Integer = Err.Number
        Dim sErr As String = Err.Description
        Me.msErrorDescription = sErr & " (" & Hex(lErr) & ")"
        nReturn = -7104
        Resume vbNext

    End Function

    Private Function myCopySettingsToForm() As Integer

        Dim nReturn As Integer
        Dim nIndex As Integer
        Dim sProcName As String
        Dim nDocIndex As Integer
        Dim sTemp As String = ""
        Dim myItem As AccListBoxItem

        ' Resume Next lets any failing step be skipped, so this function returns 0 and SetupForm
        ' continues even when a single control cannot be set.
        On Error Resume Next
        sProcName = "myCopySettingsToForm"
        nReturn = 0

        With Me.mEnvelopeSettings
            sTemp = .DocPathAndFile

            'if we have a format then look for the index
            'if nothing selected then nDocIndex will still equal 0 which is the first item
            nDocIndex = 0
            ' With no saved format, or a file IndexOfFile cannot place, nDocIndex stays 0 and the
            ' first format is chosen. For example, an index of -1 becomes 0.
            If sTemp.Length > 0 Then
                nDocIndex = mDocFormats.IndexOfFile(sTemp)
                If nDocIndex < 0 Or nDocIndex >= Me.cboDocFormat.Items.Count Then
                    nDocIndex = 0
                End If
            End If

            'go find the selected item in the dropdown and select it
            For nIndex = 0 To cboDocFormat.Items.Count - 1
                ' Finds the combo position whose ItemData matches the format index. If the combo
                ' is empty, nothing is selected.
                myItem = Me.cboDocFormat.Items(nIndex)
                If myItem.ItemData = nDocIndex Then
                    ' Setting SelectedIndex raises cboDocFormat_SelectedIndexChanged, which
                    ' updates the tooltip and may copy the text to txtTrack. The saved TrackText
                    ' is written later, so it replaces that copy.
                    Me.cboDocFormat.SelectedIndex = nIndex
                    Exit For
                End If
            Next

            'see if we have a format saved
            sTemp = .ContactNameFormat
            ' The saved value is a template, so it is formatted the same way as the combo items.
            ' This lets mySetComboBoxIndex match the two by text.
            sTemp = myNameFormat(sTemp)
            ' The text is set even when no item matches. mySetComboBoxIndex then selects an item
            ' only on an exact text match.
            Me.cboContactName.Text = sTemp
            mySetComboBoxIndex(Me.cboContactName)

            Me.cboNotation.Text = .Notation
            Me.cboEndorsement.Text = .Endorsement

            mySetComboBoxIndex(Me.cboNotation)
            mySetComboBoxIndex(Me.cboEndorsement)

            mbUseReturnAddress = .UseReturnAddress
            msReturnAddressDesc = .ReturnAddressDesc
            ' Shows the return address from the working fields just copied, rather than straight
            ' from the settings.
            Call Me.mySetupRetAddr()
            Me.txtSkip.Text = .SkipLineCount.ToString

            Me.chkUseContactName.Checked = .UseContactName
            Me.chkUseContactPosition.Checked = .UseContactPosition
            Me.chkUseContactCompany.Checked = .UseContactCompany
            Me.chkUseContactDept.Checked = .UseContactDept

            Me.chkUsePostalReg.Checked = .UsePostalReg
            Me.chkUseBarCode.Checked = .UseBarcode

            ' When the contact log is disabled, the track controls are hidden and cleared, so
            ' CopySettingsFromForm saves False and empty text for them.
            If gFeatureStatus.IsDisableContactLog = True Then
                Me.TrackFrame.Visible = False
                Me.chkCopyToLog.Visible = False
                Me.chkLogTrack.Visible = False
                Me.chkCopyToLog.Checked = False
                Me.chkLogTrack.Checked = False
                Me.txtTrack.Text = ""

            Else
                Me.chkCopyToLog.Checked = .IsCopyToLog
                Me.chkLogTrack.Checked = .IsTrackLog
                Me.txtTrack.Text = .TrackText
            End If

        End With

        Return (nReturn)

    End Function

    ''' <summary>
    ''' Selects the first item whose ToString exactly equals the combo text; the comparison is
    ''' case-sensitive. Empty text, or text with no match, leaves the selection unchanged. When
    ''' items are duplicated, the first one wins.
    ''' </summary>
    Private Sub mySetComboBoxIndex(ByRef cbo As ComboBox)

        On Error Resume Next

        With cbo
            If .Text.Length > 0 Then
                For nIndex As Integer = 0 To .Items.Count - 1
                    If .Text = .Items(nIndex).ToString Then
                        .SelectedIndex = nIndex
                        Exit For
                    End If
                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' Sets the checkbox from mbUseReturnAddress. IsDescInSelection returns the matching position
    ''' through nIndex, which is used to fetch the address text. An unknown description clears the
    ''' text box but leaves the checkbox as set.
    ''' </summary>
    Private Sub mySetupRetAddr()

        On Error Resume Next

        Me.chkUseReturnAddress.Checked = mbUseReturnAddress
        Dim nIndex As Integer
        With Me.mReturnAddress
            If .IsDescInSelection(Me.msReturnAddressDesc, nIndex) Then
                Me.txtReturnAddress.Text = .SelectionAddress(nIndex)
            Else
                Me.txtReturnAddress.Text = ""
            End If
        End With

    End Sub

    ''' <summary>
    ''' Copies the control values into mEnvelopeSettings. It returns -831 if no valid format is
    ''' chosen, or -923 if an error is raised, with the error text in msErrorDescription.
    ''' cmdDone_Click calls it before the merge options are shown.
    ''' </summary>
    Function CopySettingsFromForm() As Integer

        Dim nReturn As Integer
        Dim myItem As AccListBoxItem
        Dim nCboIndex As Integer
        Dim nListIndex As Integer

        On Error GoTo vbErrorHandler

        nReturn = 0

        nCboIndex = Me.cboDocFormat.SelectedIndex
        ' Turns the combo position into the format index stored in ItemData. With nothing
        ' selected, nCboIndex stays -1 and fails the next check.
        If nCboIndex >= 0 And nCboIndex < Me.cboDocFormat.Items.Count Then
            myItem = CType(Me.cboDocFormat.SelectedItem, AccListBoxItem)
            nCboIndex = myItem.ItemData
        End If

        If (nCboIndex >= 0 And nCboIndex < mDocFormats.Count) Then
            mEnvelopeSettings.DocPathAndFile = mDocFormats.DocPathAndFile(nCboIndex)
        Else
            nReturn = -831
            Me.msErrorDescription = "No document format selected."
        End If

        If nReturn = 0 Then
            With Me.mEnvelopeSettings

                nCboIndex = Me.cboContactName.SelectedIndex
                ' The saved ContactNameFormat is the template found through ItemData, not the
                ' displayed text. If nothing is selected, or the index is out of range, the first
                ' template is used. When Selection is empty, that access raises an error and the
                ' function returns -923.
                If nCboIndex >= 0 And nCboIndex < Me.cboContactName.Items.Count Then
                    myItem = CType(Me.cboContactName.SelectedItem, AccListBoxItem)
                    nCboIndex = myItem.ItemData
                    If nCboIndex >= 0 And nCboIndex < Me.mContactNames.Selection.Count Then
                        .ContactNameFormat = Me.mContactNames.Selection(nCboIndex)
                    Else
                        .ContactNameFormat = Me.mContactNames.Selection(0)
                    End If
                Else
                    .ContactNameFormat = Me.mContactNames.Selection(0)
                End If
                'the value from combo box may have been editted
                .ContactNameValue = Me.cboContactName.Text

                .Notation = Me.cboNotation.Text
                .Endorsement = Me.cboEndorsement.Text

                .UseReturnAddress = Me.chkUseReturnAddress.Checked
                If .UseReturnAddress Then
                    .ReturnAddressValue = Me.txtReturnAddress.Text
                Else
                    .ReturnAddressValue = ""
                End If
                .ReturnAddressDesc = Me.msReturnAddressDesc
                ' Val reads the leading number and CInt rounds it. For example, "3 lines" gives 3,
                ' "2.5" gives 2 and "abc" gives 0.
                .SkipLineCount = CInt(Val(Me.txtSkip.Text))

                .UseContactName = Me.chkUseContactName.Checked
                .UseContactPosition = Me.chkUseContactPosition.Checked
                .UseContactCompany = Me.chkUseContactCompany.Checked
                .UseContactDept = Me.chkUseContactDept.Checked

                .UsePostalReg = Me.chkUsePostalReg.Checked
                .UseBarcode = Me.chkUseBarCode.Checked

                .IsCopyToLog = Me.chkCopyToLog.Checked
                .IsTrackLog = Me.chkLogTrack.Checked
                .TrackText = Me.txtTrack.Text
            End With
        End If

vbNext:
        On Error Resume Next
        CopySettingsFromForm = nReturn
        Exit Function

vbErrorHandler:
        Me.msErrorDescription = Err.Description
        ' Unlike the loaders, this handler keeps only Err.Description, with no number and no
        ' prefix.
        nReturn = -923
        Resume vbNext

    End Function

    ''' <summary>
    ''' Opens the list editor on the current notations, with no insert fields. On save, the local
    ''' list is replaced and the whole list is sent to SaveList under the current user's key. A
    ''' failed save only shows a message and keeps the local edit. The combo is then reloaded and
    ''' its previous text put back.
    ''' </summary>
    Private Sub cmdEditNotations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditNotations.Click
        On Error Resume Next
        Dim sTemp As String
        Dim dNotation As DorvaZa.ListItems.ListKey.ListType_Enum
        Dim sDesc As String
        sDesc = "Envelope Notation"
        dNotation = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeNotations

        Using frmAccDL As New frmAccDataListNew

            With frmAccDL
                If .SetupForm(sDesc, mNotations.Selection, Nothing) = 0 Then
                    .ShowDialog(Me)
                    If .IsSave Then
                        'update our local collection
                        'and save the changes to the database
                        mNotations.Selection = .NewDataList

                        Dim myReq As New DorvaZa.ListItems.SaveListRequest
                        myReq.aid = ApiCredentials.gApiAid
                        myReq.sid = ApiCredentials.gApiSid
                        myReq.tzid = TimeZoneInfo.Local.Id
                        myReq.Key = New DorvaZa.ListItems.ListKey With {.UserID = ApiCredentials.gApiUid, .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeNotations}
                        myReq.Selection = mNotations.Selection

                        Dim myClient As New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
                        If myClient.DoAction(myReq) <> 0 Then
                            oaMsgBox(Me, "Unable to save the list." & Environment.NewLine & Environment.NewLine & myClient.HttpError.Message, "")
                        End If

                        'get the current value, just in case
                        sTemp = Me.cboNotation.Text
                        ' Rebuilding the combo clears its items, so the text captured before the
                        ' reload is restored and matched again afterwards.
                        myLoadNotations()
                        'set the current value again
                        Me.cboNotation.Text = sTemp
                        mySetComboBoxIndex(Me.cboNotation)
                    End If
                Else
                    oaMsgBox(Me, .ErrorDescription, "")
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Returns the field names a fresh AccContactNameFormat offers for insertion into addressee
    ''' templates. The contact name editor passes them to the list editor.
    ''' </summary>
    Private Function myInsertFieldList() As List(Of String)

        'gets the list of fields that can be inserted into the Contact/Addressee

        On Error Resume Next

        Dim myNameFormat As New AccContactNameFormat

        Return (myNameFormat.FormatNameFieldList)

    End Function

    ''' <summary>
    ''' Works like the notations editor, but passes the insertable field list to the editor. It also
    ''' saves under the contact names list type.
    ''' </summary>
    Private Sub cmdEditContactNames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditContactNames.Click
        On Error Resume Next
        Dim sTemp As String
        Dim dListType As DorvaZa.ListItems.ListKey.ListType_Enum
        Dim sDesc As String
        sDesc = "Envelope Addressee"
        dListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeContactNames

        Using frmAccDL As New frmAccDataListNew

            With frmAccDL
                If .SetupForm(sDesc, mContactNames.Selection, myInsertFieldList()) = 0 Then
                    .ShowDialog(Me)
                    If .IsSave Then
                        'update our local collection
                        'and save the changes to the database
                        mContactNames.Selection = .NewDataList

                        Dim myReq As New DorvaZa.ListItems.SaveListRequest
                        myReq.aid = ApiCredentials.gApiAid
                        myReq.sid = ApiCredentials.gApiSid
                        myReq.tzid = TimeZoneInfo.Local.Id
                        myReq.Key = New DorvaZa.ListItems.ListKey With {.UserID = ApiCredentials.gApiUid, .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeContactNames}
                        myReq.Selection = mContactNames.Selection

                        Dim myClient As New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
                        If myClient.DoAction(myReq) <> 0 Then
                            oaMsgBox(Me, "Unable to save the list." & Environment.NewLine & Environment.NewLine & myClient.HttpError.Message, "")
                        End If

                        'get the current value, just in case
                        sTemp = Me.cboContactName.Text
                        ' Reloading runs each template through myNameFormat again, so the new
                        ' entries appear in display form.
                        myLoadContactNames()
                        'set the current value again
                        Me.cboContactName.Text = sTemp
                        mySetComboBoxIndex(Me.cboContactName)
                    End If
                Else
                    oaMsgBox(Me, .ErrorDescription, "")
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Finds the position of the current description, then opens the return address editor at that
    ''' position. OK takes the chosen description and turns the return address on. Cancel keeps the
    ''' current state if the description still exists in the list; otherwise it clears the
    ''' description and turns the return address off.
    ''' </summary>
    Private Sub cmdEditRetAddr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditRetAddr.Click
        On Error Resume Next

        Dim nSelIndex As Integer = 0
        mReturnAddress.IsDescInSelection(msReturnAddressDesc, nSelIndex)

        Using frm As New frmRetAddr1Api

            With frm
                'The Address field will be set by the called form
                'and stored in ReturnAddressValue property.
                .SetupForm(mReturnAddress, nSelIndex, True)
                .ShowDialog(Me)
                If .IsOK Then
                    msReturnAddressDesc = .SelectedDescription
                    mbUseReturnAddress = True
                    mySetupRetAddr()
                Else
                    'no changes, restore the previous values
                    If mReturnAddress.IsDescInSelection(msReturnAddressDesc, nSelIndex) Then
                        ' Keeps whatever the user set in the checkbox, because the editor was
                        ' cancelled.
                        mbUseReturnAddress = Me.chkUseReturnAddress.Checked
                        msReturnAddressDesc = mReturnAddress(nSelIndex)
                        mySetupRetAddr()
                    Else
                        mbUseReturnAddress = False
                        msReturnAddressDesc = ""
                        mySetupRetAddr()
                    End If
                End If
            End With
            ' The form is closed explicitly before Using disposes it at the end of the block.
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Works like the notations editor, but uses the endorsements list type and cboEndorsement.
    ''' </summary>
    Private Sub cmdEditEndorsements_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditEndorsements.Click
        On Error Resume Next
        Dim sTemp As String
        Dim dListType As DorvaZa.ListItems.ListKey.ListType_Enum
        Dim sDesc As String
        sDesc = "Envelope Endorsement"
        dListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeEndorsements

        Using frmAccDL As New frmAccDataListNew

            With frmAccDL
                If .SetupForm(sDesc, mEndorsements.Selection, Nothing) = 0 Then
                    .ShowDialog(Me)
                    If .IsSave Then
                        'update our local collection
                        'and save the changes to the database
                        mEndorsements.Selection = .NewDataList
                        Dim myReq As New DorvaZa.ListItems.SaveListRequest
                        myReq.aid = ApiCredentials.gApiAid
                        myReq.sid = ApiCredentials.gApiSid
                        myReq.tzid = TimeZoneInfo.Local.Id
                        myReq.Key = New DorvaZa.ListItems.ListKey With {.UserID = ApiCredentials.gApiUid, .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeEndorsements}
                        myReq.Selection = mEndorsements.Selection

                        Dim myClient As New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
                        If myClient.DoAction(myReq) <> 0 Then
                            oaMsgBox(Me, "Unable to save the list." & Environment.NewLine & Environment.NewLine & myClient.HttpError.Message, "")
                        End If


                        'get the current value, just in case
                        sTemp = Me.cboEndorsement.Text
                        myLoadEndorsements()
                        'set the current value again
                        Me.cboEndorsement.Text = sTemp
                        mySetComboBoxIndex(Me.cboEndorsement)
                    End If
                Else
                    oaMsgBox(Me, .ErrorDescription, "")
                End If
            End With
        End Using
    End Sub

    Private Sub txtTrack_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrack.Enter
        On Error Resume Next
        ' Selects all the text on entry, so typing replaces the track text instead of adding to
        ' it.
        Me.txtTrack.SelectionStart = 0
        Me.txtTrack.SelectionLength = Me.txtTrack.Text.Length
    End Sub


    ''' <summary>
    ''' Creates empty collections, then requests the endorsement, contact name, notation and return
    ''' address lists for the current user in one GetLists call. Each result is routed by its
    ''' ListType to the matching collection and tidied with CleanList. A list missing from the
    ''' response leaves its collection empty. Returns -101 with the HTTP error text if the call
    ''' fails; otherwise it returns 0.
    ''' </summary>
    Private Function GetListItems() As Integer
        Dim nReturn As Integer
        'initialize our class collections
        mReturnAddress = New DorvaZa.ListItems.ReturnAddressEx
        mEndorsements = New DorvaZa.ListItems.ListItemsEx
        mNotations = New DorvaZa.ListItems.ListItemsEx
        mContactNames = New DorvaZa.ListItems.ListItemsEx

        Dim myRequest As New DorvaZa.ListItems.GetListsRequest
        myRequest.aid = ApiCredentials.gApiAid
        myRequest.sid = ApiCredentials.gApiSid
        myRequest.tzid = TimeZoneInfo.Local.Id

        myRequest.Requests = New List(Of DorvaZa.ListItems.GetListRequest)
        With myRequest
            .Requests.Add(New DorvaZa.ListItems.GetListRequest With {.aid = ApiCredentials.gApiAid, .sid = ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id, .Key = New DorvaZa.ListItems.ListKey With {.UserID = ApiCredentials.gApiUid, .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeEndorsements}})
            .Requests.Add(New DorvaZa.ListItems.GetListRequest With {.aid = ApiCredentials.gApiAid, .sid = ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id, .Key = New DorvaZa.ListItems.ListKey With {.UserID = ApiCredentials.gApiUid, .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeContactNames}})
            .Requests.Add(New DorvaZa.ListItems.GetListRequest With {.aid = ApiCredentials.gApiAid, .sid = ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id, .Key = New DorvaZa.ListItems.ListKey With {.UserID = ApiCredentials.gApiUid, .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeNotations}})
            .Requests.Add(New DorvaZa.ListItems.GetListRequest With {.aid = ApiCredentials.gApiAid, .sid = ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id, .Key = New DorvaZa.ListItems.ListKey With {.UserID = ApiCredentials.gApiUid, .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.ReturnAddress}})
        End With

        Dim myClient As New OaApiClient.ListItems.GetLists(ApiHttpClient.gApiHttpClient)
        If myClient.DoAction(myRequest) <> 0 Then
            Me.msErrorDescription = "Unable to get the lists." & Environment.NewLine & Environment.NewLine & myClient.HttpError.Message
            Return -101
        End If
        Dim myResults = myClient.ResultObject
        ' When Results is Nothing, the null-conditional comparison yields Nothing, which If treats
        ' as False, so the loop is skipped.
        If myResults.Results?.Count > 0 Then
            For Each myResult In myResults.Results
                ' Results with no Key are skipped, and list types not handled here are ignored.
                If myResult.Key IsNot Nothing Then
                    Select Case myResult.Key.ListType
                        Case DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeContactNames
                            With mContactNames
                                .UserID = myResult.Key.UserID
                                .Selection = myResult.Selection
                                .CleanList()
                            End With
                        Case DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeEndorsements
                            With mEndorsements
                                .UserID = myResult.Key.UserID
                                .Selection = myResult.Selection
                                .CleanList()
                            End With
                        Case DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuEnvelopeNotations
                            With mNotations
                                .UserID = myResult.Key.UserID
                                .Selection = myResult.Selection
                                .CleanList()
                            End With
                        Case DorvaZa.ListItems.ListKey.ListType_Enum.ReturnAddress
                            With mReturnAddress
                                .UserID = myResult.Key.UserID
                                .Selection = myResult.Selection
                                .CleanList()
                            End With
                    End Select
                End If
            Next
        End If

        Return nReturn
    End Function

End Class
End Namespace
