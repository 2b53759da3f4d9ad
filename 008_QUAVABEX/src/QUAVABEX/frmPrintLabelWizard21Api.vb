' Runs a four-step label printing wizard: pick a label format, enter the label text, set print
' options, then finish. Callers start it through one of four SetupFormFor entry points. Each
' stores the format list, user settings and print settings, then runs shared setup that loads the
' stored printer, selects a first format, fetches the user's return address list from the API and
' opens the format pane. Back and Next go through myLabelWizState, which saves the pane being left
' into the shared print settings, moves the state triple, then fills the new pane from those
' settings. The selected format is kept in step with the category and format combo boxes by a
' chain of loader methods, and boolean flags stop the re-entry that their selection events would
' otherwise cause.
Namespace QUAVABEX
''' <summary>
''' The Finish and Cancel buttons only hide the form, so after showing it the caller can still read
''' IsOK, ErrorDescription and DocPrinterSettings from it.
''' </summary>
Public Class frmPrintLabelWizard21Api
    ''' <summary>
    ''' Mode title chosen by the setup entry point; it is added to the window caption once setup
    ''' succeeds.
    ''' </summary>
    Dim msPrintTitle As String

    ''' <summary>
    ''' Holds the current pane and the panes Back and Next lead to. LWS_NONE as a target disables
    ''' the matching button, and LWS_NONE as CurrentState marks a wizard that has not opened a pane
    ''' yet.
    ''' </summary>
    Dim mWizState As WizardType
    Dim mPrintDefFormats As PrintDefLabelFormats
    ''' <summary>
    ''' Format being shown and edited. It is set only by MySetSelectedFormat from the key of the
    ''' format combo's selected item, and is Nothing when no non-deleted format matches; most code
    ''' that reads it runs under On Error Resume Next.
    ''' </summary>
    Dim mSelectedPrintDef As PrintDefLabelFormat
    ''' <summary>
    ''' Settings object supplied by the caller. Its mode (contact, search result, return address or
    ''' text) decides which entry controls appear, and the pane handlers write the user's choices
    ''' into it.
    ''' </summary>
    Dim mPrintSettings As AccPrintSettingsLabel
    ''' <summary>
    ''' Last failure text from setup or from the return address fetch; each setup entry point resets
    ''' it to empty.
    ''' </summary>
    Public ReadOnly Property ErrorDescription() As String
        Get
            ErrorDescription = _ErrorDescription
        End Get
    End Property
    Private _ErrorDescription As String
    ''' <summary>
    ''' True only after Finish; Cancel and every setup entry point set it False.
    ''' </summary>
    Public ReadOnly Property IsOK() As Boolean
        Get
            IsOK = _IsOK
        End Get
    End Property
    Private _IsOK As Boolean
    ''' <summary>
    ''' Printer to print on. Setup fills it from the printer stored under the wizard key, and it is
    ''' replaced when the user picks a printer in the dialog; it stays Nothing if neither happens.
    ''' </summary>
    Public Property DocPrinterSettings() As System.Drawing.Printing.PrinterSettings
        Get
            Return _DocPrinterSettings
        End Get
        Set(ByVal value As System.Drawing.Printing.PrinterSettings)
            _DocPrinterSettings = value
        End Set
    End Property
    Private _DocPrinterSettings As System.Drawing.Printing.PrinterSettings

    Dim mUserSettings As AccPBUserSettingsNet
    ''' <summary>
    ''' Contact whose addresses fill the preview in contact mode. It is Nothing in the other modes,
    ''' where SetContactNextPrev counts a single address.
    ''' </summary>
    Dim mContact As DorvaZa.Contact.EditGetResult
    ''' <summary>
    ''' Number of contacts available to print. In search-result mode it becomes the maximum of the
    ''' range start and end spinners; the single-item modes set it to 1.
    ''' </summary>
    Dim miMaxContactCount As Integer

    ''' <summary>
    ''' The user's return address list from the API, handed to the return address picker; it stays
    ''' unset if the fetch fails.
    ''' </summary>
    Dim mReturnAddress As DorvaZa.ListItems.ReturnAddressEx
    ''' <summary>
    ''' Index chosen in the return address picker; it is -1 until the user picks one, which gives
    ''' the picker its default.
    ''' </summary>
    Dim miReturnAddressIndex As Integer

    'wizard pane display states
    Const LWS_NONE As Short = 0
    ''' <summary>
    ''' The panes run FORMAT, ENTRYLAYOUT, PRNOPT in that order, and myLabelWizState moves one step
    ''' forward or back along them.
    ''' </summary>
    Const LWS_FORMAT As Short = 1
    Const LWS_ENTRYLAYOUT As Short = 2
    Const LWS_PRNOPT As Short = 3
    ''' <summary>
    ''' Reached only through a move that is neither back nor next, which only Finish makes. Entering
    ''' it disables Finish and Cancel.
    ''' </summary>
    Const LWS_FINISH As Short = 4

    ''' <summary>
    ''' Key under which the printer selection helper loads and stores this wizard's printer, both at
    ''' setup and in the printer dialog.
    ''' </summary>
    Const cPrinterKey As String = "Label Wizard"

    ''' <summary>
    ''' Size limits passed to the preview painter on every redraw.
    ''' </summary>
    Dim miPictureBoxWidthMax As Integer, miPictureBoxHeightMax As Integer

    ''' <summary>
    ''' Set while MySelectFormat runs, so a nested call returns at once.
    ''' </summary>
    Dim bLock As Boolean

    ''' <summary>
    ''' Entry point for printing one contact's label. It resets the outcome fields and forces the
    ''' address option off and the address number to 1, so the preview starts on the contact's first
    ''' address. It then returns the shared setup's result, or -5823 with ErrorDescription set if a
    ''' step here raises. The mode itself is read from the settings object, so the caller must pass
    ''' settings already in contact mode.
    ''' </summary>
    Public Function SetupFormForContact( _
        ByVal uPrintDefFormats As PrintDefLabelFormats, _
        ByVal uUserSettings As AccPBUserSettingsNet, _
        ByVal uPrintSettings As AccPrintSettingsLabel, _
        ByVal uContact As DorvaZa.Contact.EditGetResult _
    ) As Integer
        On Error GoTo ErrorHandler

        _ErrorDescription = ""
        _IsOK = False
        Me.Icon = My.Resources.Resources.ico101
        _DocPrinterSettings = Nothing

        mPrintDefFormats = uPrintDefFormats
        mUserSettings = uUserSettings
        mPrintSettings = uPrintSettings
        With mPrintSettings
            .UseAddressOpt = False
            .UseAddrNum = 1
        End With
        mContact = uContact
        ' Only one contact is printed, so the range bound is 1; the contact's several addresses
        ' are paged with Prev and Next instead.
        miMaxContactCount = 1
        msPrintTitle = "Contact"
        SetupFormForContact = mySetupForm()

cleanup:
        On Error Resume Next
        Exit Function

ErrorHandler:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForContact = -5823
        Resume cleanup
    End Function

    ''' <summary>
    ''' Entry point for printing a whole search result. No contact is held, and the result count
    ''' becomes the print range bound. The address option and number already in the settings are
    ''' kept. Returns -5824 if setup raises.
    ''' </summary>
    Public Function SetupFormForSearchResult( _
        ByVal uPrintDefFormats As PrintDefLabelFormats, _
        ByVal uUserSettings As AccPBUserSettingsNet, _
        ByVal uPrintSettings As AccPrintSettingsLabel, _
        ByVal lContactCount As Integer _
    ) As Integer
        On Error GoTo ErrorHandler

        _ErrorDescription = ""
        _IsOK = False
        Me.Icon = My.Resources.Resources.ico101
        _DocPrinterSettings = Nothing

        mPrintDefFormats = uPrintDefFormats
        mUserSettings = uUserSettings
        mPrintSettings = uPrintSettings
        mContact = Nothing
        miMaxContactCount = lContactCount
        msPrintTitle = "Current Search Result"
        SetupFormForSearchResult = mySetupForm()

cleanup:
        On Error Resume Next
        Exit Function

ErrorHandler:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForSearchResult = -5824
        Resume cleanup
    End Function

    ''' <summary>
    ''' Entry point for return address labels, whose entry pane shows only the return address box.
    ''' Returns -5825 if setup raises.
    ''' </summary>
    Public Function SetupFormForReturnAddress( _
        ByVal uPrintDefFormats As PrintDefLabelFormats, _
        ByVal uUserSettings As AccPBUserSettingsNet, _
        ByVal uPrintSettings As AccPrintSettingsLabel _
    ) As Integer
        On Error GoTo ErrorHandler

        _ErrorDescription = ""
        _IsOK = False
        Me.Icon = My.Resources.Resources.ico101
        _DocPrinterSettings = Nothing

        mPrintDefFormats = uPrintDefFormats
        mUserSettings = uUserSettings
        mPrintSettings = uPrintSettings
        mContact = Nothing
        miMaxContactCount = 1
        msPrintTitle = "Return Address"
        SetupFormForReturnAddress = mySetupForm()

cleanup:
        On Error Resume Next
        Exit Function

ErrorHandler:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForReturnAddress = -5825
        Resume cleanup
    End Function

    ''' <summary>
    ''' Entry point for free text labels, whose entry pane shows the label text box. Returns -5826
    ''' if setup raises.
    ''' </summary>
    Public Function SetupFormForText( _
        ByVal uPrintDefFormats As PrintDefLabelFormats, _
        ByVal uUserSettings As AccPBUserSettingsNet, _
        ByVal uPrintSettings As AccPrintSettingsLabel _
    ) As Integer
        On Error GoTo ErrorHandler

        _ErrorDescription = ""
        _IsOK = False
        Me.Icon = My.Resources.Resources.ico101
        _DocPrinterSettings = Nothing

        mPrintDefFormats = uPrintDefFormats
        mUserSettings = uUserSettings
        mPrintSettings = uPrintSettings
        mContact = Nothing
        miMaxContactCount = 1
        msPrintTitle = "Your Own Text"
        SetupFormForText = mySetupForm()

cleanup:
        On Error Resume Next
        Exit Function

ErrorHandler:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        SetupFormForText = -5826
        Resume cleanup
    End Function

    ''' <summary>
    ''' Shared setup run by each entry point. The order matters: printer first, then the initial
    ''' format, which later steps read through mSelectedPrintDef, then the return address list, then
    ''' the template lines, and the first pane last.
    ''' </summary>
    Private Function mySetupForm() As Integer
        On Error GoTo ErrorHandler

        Dim bsp As QUAVABEXPrinterSelect

        ' Loads the printer stored under the wizard key without a dialog. If that fails, the
        ' printer label and DocPrinterSettings keep their reset values.
        bsp = New QUAVABEXPrinterSelect
        If bsp.GetPrinterNoDialog(cPrinterKey) = S_OK Then
            PrnLab.Text = bsp.PrinterName
            _DocPrinterSettings = bsp.PrinterSettings
        End If

        Dim sPrintID As String = mPrintSettings.PrintID
        ' When the saved PrintID fails the GUID check, a default format is searched for by name
        ' and category instead.
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sPrintID, "B") Then
            ' Contact mode searches for a different format name text than the other modes.
            Dim sFormatStart As String = "5160"
            If mPrintSettings.IsModeContact() Then
                sFormatStart = "5164"
            End If
            ' grab the 5160 format id, and use that as the default
            For Each pdf As PrintDefLabelFormat In mPrintDefFormats.Formats
                ' The first format whose name contains the search text and whose category contains
                ' the fixed category text wins. If none matches, sPrintID keeps its old value and
                ' MySelectFormat applies its own fallbacks.
                If pdf.FormatName.Contains(sFormatStart) Then
                    If pdf.CategoryName.Contains("Avery") Then
                        sPrintID = pdf.PrintID
                        Exit For
                    End If
                End If
            Next
        End If
        ' Fills both combo boxes and sets mSelectedPrintDef; every later step of setup relies on
        ' that selection.
        MySelectFormat(sPrintID)

        miReturnAddressIndex = -1 ' use default return address
        ' Request for the user's return address list, built from the shared API credentials and
        ' the local time zone id.
        Dim oaApiRequest As New DorvaZa.ListItems.GetListRequest
        oaApiRequest.aid = ApiCredentials.gApiAid
        oaApiRequest.sid = ApiCredentials.gApiSid
        oaApiRequest.tzid = TimeZoneInfo.Local.Id
        oaApiRequest.Key = New DorvaZa.ListItems.ListKey
        oaApiRequest.Key.UserID = ApiCredentials.gApiUid
        oaApiRequest.Key.ListType = DorvaZa.ListItems.ListKey.ListType_Enum.ReturnAddress
        Dim oaApiGetList = New OaApiClient.ListItems.GetList(ApiHttpClient.gApiHttpClient)
        ' A nonzero result is taken as failure. Only the error text is recorded and setup carries
        ' on, so the wizard still opens with mReturnAddress unset.
        If (oaApiGetList.DoAction(oaApiRequest) <> 0) Then
            _ErrorDescription = "Unable to get the return address list." & Environment.NewLine & Environment.NewLine & oaApiGetList.HttpError.Message
        Else
            Dim oaApiGetListResult = oaApiGetList.ResultObject
            mReturnAddress = New DorvaZa.ListItems.ReturnAddressEx
            mReturnAddress.UserID = oaApiGetListResult.Key.UserID
            mReturnAddress.Selection = oaApiGetListResult.Selection
        End If

        ' Copies the selected format's template lines into the settings before the first pane
        ' reads them.
        MySetSettingLines()

        ' On this path the function result is changed only by the error handler, so it still holds
        ' Integer's default. The caption and first pane are set only when that equals S_OK.
        If mySetupForm = S_OK Then
            Me.Text = "Print Label Wizard - " & msPrintTitle
            'get the selected format
            mWizState.CurrentState = LWS_NONE
            ' Starting from LWS_NONE, a forward move opens the format pane with Back disabled.
            myLabelWizState(1)
        End If

cleanup:
        On Error Resume Next
        Exit Function
ErrorHandler:
        _ErrorDescription = "Unable to setup the wizard: " & Err.Description
        mySetupForm = -5829
        Resume cleanup
    End Function

    ''' <summary>
    ''' Steps one pane back; myLabelWizState ignores the move when BackState is LWS_NONE.
    ''' </summary>
    Private Sub BackBut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BackBut.Click
        On Error Resume Next
        myLabelWizState(0)
        mySetFocus()
    End Sub

    ''' <summary>
    ''' Hides the form rather than closing it, leaving IsOK False for the caller to read.
    ''' </summary>
    Private Sub CanBut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CanBut.Click
        On Error Resume Next
        _IsOK = False
        Me.Hide()
    End Sub

    Private Sub CatCom_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CatCom.SelectedIndexChanged
        ' Reacts only while the form is shown and the combo is visible and enabled. The empty id
        ' makes MyLoadFormats select the first format of the new category.
        If Me.Visible = True And CatCom.Visible = True And CatCom.Enabled = True Then
            MyLoadFormats("")
        End If
    End Sub

    ''' <summary>
    ''' Each of the six field checkbox handlers saves only while both the form and that checkbox are
    ''' visible, so a hidden field option does not reach the settings through these handlers.
    ''' </summary>
    Private Sub chkUseContactField0_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUseContactField0.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If chkUseContactField0.Visible Then
                SaveContactFields()
            End If
        End If
    End Sub

    Private Sub chkUseContactField1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUseContactField1.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If chkUseContactField1.Visible Then
                SaveContactFields()
            End If
        End If
    End Sub

    Private Sub chkUseContactField2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUseContactField2.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If chkUseContactField2.Visible Then
                SaveContactFields()
            End If
        End If
    End Sub

    Private Sub chkUseContactField3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUseContactField3.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If chkUseContactField3.Visible Then
                SaveContactFields()
            End If
        End If
    End Sub

    Private Sub chkUseContactField4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUseContactField4.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If chkUseContactField4.Visible Then
                SaveContactFields()
            End If
        End If
    End Sub

    Private Sub chkUseContactField5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUseContactField5.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If chkUseContactField5.Visible Then
                SaveContactFields()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes all six field choices at once and rebuilds the contact preview, so unchecking a field
    ''' removes its placeholder line from the text box straight away.
    ''' </summary>
    Private Sub SaveContactFields()
        On Error Resume Next
        mPrintSettings.UseName = chkUseContactField0.Checked
        mPrintSettings.UsePosition = chkUseContactField1.Checked
        mPrintSettings.UseCompany = chkUseContactField2.Checked
        mPrintSettings.UseDept = chkUseContactField3.Checked
        mPrintSettings.UseCountry = chkUseContactField4.Checked
        mPrintSettings.UseCounty = chkUseContactField5.Checked
        txtContact.Text = MyContactTextInit()
    End Sub

    ''' <summary>
    ''' Deletes the selected format after confirmation and refuses read-only formats. The deleted
    ''' flag is set before the delete call and restored on failure. On success, MySelectFormat with
    ''' an empty id skips the now-deleted entry and picks another format from the current category.
    ''' Any message is shown only after focus is restored.
    ''' </summary>
    Private Sub cmdDeleteFormat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteFormat.Click
        On Error Resume Next
        Dim sResult As String = ""
        If mSelectedPrintDef.IsReadOnly Then
            sResult = "You are not allowed to delete this label format." & Environment.NewLine & _
                "You can only delete the formats that you created using the Create New button."
        Else
            If oaMsgBoxYesNo(Me, "Are you sure you want to delete this label format?", "", True, False) Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                With mSelectedPrintDef
                    .IsDeleted = True
                    If .DeleteByPrintID() = S_OK Then
                        MySelectFormat("")
                    Else
                        .IsDeleted = False
                        sResult = .ErrorDescription
                    End If
                End With
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If
        End If
        mySetFocus()

        If sResult.Length > 0 Then
            oaMsgBox(Me, sResult, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens the format editor on the selected format object itself. After a successful update,
    ''' MySelectFormat refills both combos so a changed name or category shows. The preview is
    ''' redrawn whether or not anything was saved.
    ''' </summary>
    Private Sub cmdEditFormat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditFormat.Click
        On Error Resume Next
        Dim sResult As String = ""
        If Not mSelectedPrintDef Is Nothing Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Dim vCats As List(Of String) = mPrintDefFormats.GetLoadedCategories(False)
            ' The editor receives the loaded category names; Using disposes it after Close.
            Using frm As New frmPrintLabelDef20Net
                With frm
                    .SetupForm(mSelectedPrintDef, vCats)
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    .ShowDialog(Me)
                    If .IsSaved Then
                        If mSelectedPrintDef.SaveAsUpdate() = S_OK Then
                            MySelectFormat(mSelectedPrintDef.PrintID)
                        Else
                            sResult = mSelectedPrintDef.ErrorDescription
                        End If
                    End If
                End With
                frm.Close()
            End Using
            myDrawPrintDef()
            mySetFocus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            If sResult.Length > 0 Then
                oaMsgBox(Me, sResult, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a format from a copy of the selected one, or from a blank one if nothing is
    ''' selected. The PrintID is cleared and the owner set to the current API user before editing.
    ''' The format joins the loaded list only when SaveAsNew succeeds, and is then selected by the
    ''' id it holds.
    ''' </summary>
    Private Sub cmdNewFormat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNewFormat.Click
        On Error Resume Next
        Dim sResult As String = ""

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim pdf As New PrintDefLabelFormat
        If Not mSelectedPrintDef Is Nothing Then
            mSelectedPrintDef.Copy(pdf)
        End If
        pdf.PrintID = ""
        pdf.OwnerUid = ApiCredentials.gApiUid

        Dim vCats As List(Of String) = mPrintDefFormats.GetLoadedCategories(False)
        Using frm As New frmPrintLabelDef20Net
            With frm
                .SetupForm(pdf, vCats)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                .ShowDialog(Me)
                If .IsSaved Then
                    If pdf.SaveAsNew() = S_OK Then
                        mPrintDefFormats.Formats.Add(pdf)
                        MySelectFormat(pdf.PrintID)
                    Else
                        sResult = pdf.ErrorDescription
                    End If
                End If
            End With
            frm.Close()
        End Using
        myDrawPrintDef()
        mySetFocus()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        If sResult.Length > 0 Then
            oaMsgBox(Me, sResult, "")
        End If
    End Sub

    ''' <summary>
    ''' Moves to the contact's next address. No bound is checked here because SetContactNextPrev
    ''' disables Next at the last address.
    ''' </summary>
    Private Sub cmdContactNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContactNext.Click
        On Error Resume Next
        mPrintSettings.UseAddrNum += 1
        txtContact.Text = MyContactTextInit()
        txtContact.Focus()
        SetContactNextPrev()
    End Sub

    ''' <summary>
    ''' Moves to the previous address; SetContactNextPrev disables Prev at address 1, which keeps
    ''' the number from going below 1.
    ''' </summary>
    Private Sub cmdContactPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContactPrev.Click
        On Error Resume Next
        mPrintSettings.UseAddrNum -= 1
        txtContact.Text = MyContactTextInit()
        txtContact.Focus()
        SetContactNextPrev()
    End Sub

    ''' <summary>
    ''' Enables Prev and Next from the 1-based address number. With three addresses, number 1 gives
    ''' Prev off and Next on, 2 gives both on, and 3 gives Prev on and Next off. Without a contact
    ''' the count is taken as 1.
    ''' </summary>
    Private Sub SetContactNextPrev()
        On Error Resume Next

        Dim lContactCount As Integer
        If Not mContact Is Nothing Then
            lContactCount = mContact.Addresses.Count
        Else
            lContactCount = 1
        End If

        If mPrintSettings.UseAddrNum <= 1 Then
            cmdContactPrev.Enabled = False
            cmdContactNext.Enabled = True
        ElseIf mPrintSettings.UseAddrNum >= lContactCount Then
            cmdContactPrev.Enabled = True
            cmdContactNext.Enabled = False
        Else
            cmdContactPrev.Enabled = True
            cmdContactNext.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Finishing from the format pane first captures the combo choice and resets the start label,
    ''' because the finish move itself does that only on forward moves. The finish move then saves
    ''' the current pane's controls into the settings before IsOK is raised and the form hidden.
    ''' </summary>
    Private Sub FinBut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FinBut.Click
        On Error Resume Next
        If mWizState.CurrentState = LWS_FORMAT Then
            MySetSelectedFormat()
            mPrintSettings.LabelRow = 0
            mPrintSettings.LabelCol = 0
        End If
        myLabelWizState(2)
        _IsOK = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Redraws the label preview each time the form paints.
    ''' </summary>
    Private Sub frmPrintLabelWizard20_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next
        myDrawPrintDef()
    End Sub

    Private Sub FormatCom_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FormatCom.SelectedIndexChanged
        On Error Resume Next
        ' Only user selections on the visible, enabled combo update the selected format and the
        ' preview here; the programmatic loaders call MySetSelectedFormat themselves.
        If Me.Visible = True And FormatCom.Visible = True And FormatCom.Enabled = True Then
            MySetSelectedFormat()
            myDrawPrintDef()
        End If
    End Sub

    ''' <summary>
    ''' On the print options pane, with the copies option chosen, a left click picks the label that
    ''' printing starts at. The click is scaled into page units times 100 and compared with each
    ''' label's box, built from margin, size and pitch, also times 100. Example: page width 8.5 and
    ''' a 425-pixel picture turn a click at x=150 into 150*100*8.5/425 = 300. With side margin 0.2,
    ''' label width 2.5 and pitch 2.75, column 0 spans 20 to 270 and column 1 spans 295 to 545, so
    ''' column 1 is chosen.
    ''' </summary>
    Private Sub FormatPic_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles FormatPic.MouseDown
        On Error Resume Next
        If mWizState.CurrentState = LWS_PRNOPT And eventArgs.Button = MouseButtons.Left And PrnOpt1.Checked Then
            With mSelectedPrintDef
                Dim x As Integer = eventArgs.X
                Dim y As Integer = eventArgs.Y
                ' Click position in page units times 100, on the same scale as the label geometry
                ' below.
                Dim iTwipsPerPixelX As Integer = CInt(x * 100 * .PageWidth / FormatPic.ClientRectangle.Width)
                Dim iTwipsPerPixelY As Integer = CInt(y * 100 * .PageHeight / FormatPic.ClientRectangle.Height)

                Dim iPxlPitchVert As Integer = CShort(.VertPitch * 100)
                Dim iPxlPitchHorz As Integer = CShort(.HorizPitch * 100)
                Dim iPxlWidth As Integer = CShort(.LabelWidth * 100)
                Dim iPxlHeight As Integer = CShort(.LabelHeight * 100)

                Dim i As Integer
                Dim j As Integer
                Dim iPxlTopMar As Integer = CShort(.TopMargin * 100)
                Dim iPxlBottomMar As Integer

                ' Rows are scanned from the top. A click in a gap between labels matches no box
                ' and changes nothing, and only the first row containing the click is searched
                ' across before the outer loop ends.
                For i = 0 To .NumDown - 1
                    iPxlBottomMar = iPxlTopMar + iPxlHeight

                    If iPxlTopMar <= iTwipsPerPixelY And iTwipsPerPixelY <= iPxlBottomMar Then
                        Dim iPxlLeftMar As Integer = CShort(.SideMargin * 100)
                        Dim iPxlRightMar As Integer
                        For j = 0 To .NumAcross - 1
                            iPxlRightMar = iPxlLeftMar + iPxlWidth
                            If iPxlLeftMar <= iTwipsPerPixelX And iTwipsPerPixelX <= iPxlRightMar Then
                                ' Redraws only when the start label actually changes.
                                If mPrintSettings.LabelRow <> i Or mPrintSettings.LabelCol <> j Then
                                    mPrintSettings.LabelRow = i
                                    mPrintSettings.LabelCol = j
                                    myDrawPrintDef()
                                End If
                                Exit For
                            End If
                            iPxlLeftMar = iPxlLeftMar + iPxlPitchHorz
                        Next j
                        Exit For
                    End If
                    iPxlTopMar = iPxlTopMar + iPxlPitchVert
                Next i
            End With
        End If
    End Sub

    Private Sub FormatPic_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles FormatPic.Paint
        On Error Resume Next
        myDrawPrintDef()
    End Sub

    ''' <summary>
    ''' Makes a new painter for each redraw and passes it the selected format, the preview box, its
    ''' size limits and the start label's row and column; the paper size heading is refreshed
    ''' afterwards.
    ''' </summary>
    Private Sub myDrawPrintDef()
        On Error Resume Next
        Dim obj As New AccGDIDrawPrintDefLabelFormat
        With obj
            .PaintPictureBox(mSelectedPrintDef, FormatPic, miPictureBoxWidthMax, miPictureBoxHeightMax, mPrintSettings.LabelRow, mPrintSettings.LabelCol)
        End With

        SetPaperSizeHeading()
    End Sub

    ''' <summary>
    ''' Steps one pane forward; the move is ignored when NextState is LWS_NONE.
    ''' </summary>
    Private Sub NextBut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NextBut.Click
        On Error Resume Next
        myLabelWizState(1)
        mySetFocus()
    End Sub

    ''' <summary>
    ''' Opens the printer dialog preloaded with the current printer settings. A canceled dialog
    ''' keeps the previous choice, and a failure is reported with the helper's error text.
    ''' </summary>
    Private Sub PrnBut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PrnBut.Click
        On Error Resume Next
        Dim bsp As New QUAVABEXPrinterSelect
        If Not _DocPrinterSettings Is Nothing Then
            bsp.PrinterSettings = _DocPrinterSettings
        End If
        With bsp
            If .GetPrinterWithDialog(Me, cPrinterKey) <> S_OK Then
                oaMsgBox(Me, bsp.ErrorDescription, "")
            Else
                If .DialogCanceled = False Then
                    PrnLab.Text = .PrinterName
                    _DocPrinterSettings = .PrinterSettings
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Both radio handlers act only for the button becoming checked, so SetPrnOpt runs once per
    ''' switch instead of twice.
    ''' </summary>
    Private Sub PrnOpt0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PrnOpt0.CheckedChanged
        If PrnOpt0.Checked Then
            SetPrnOpt()
        End If
    End Sub

    Private Sub PrnOpt1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PrnOpt1.CheckedChanged
        If PrnOpt1.Checked Then
            SetPrnOpt()
        End If
    End Sub

    ''' <summary>
    ''' The copies spinner and the start-label hint are available only with option 1, which is also
    ''' the only case in which clicks on the preview pick a start label.
    ''' </summary>
    Private Sub SetPrnOpt()
        On Error Resume Next
        If PrnOpt1.Checked = False Then
            sptCopies.Enabled = False
            SelLab.Visible = False
        Else
            sptCopies.Enabled = True
            SelLab.Visible = True
        End If
        myDrawPrintDef()
    End Sub

    ''' <summary>
    ''' Shows the return address picker over the fetched list, starting at the last chosen index. On
    ''' OK the index is kept for the next opening and the chosen text replaces the return address
    ''' box.
    ''' </summary>
    Private Sub cmdSelectReturnAddress_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectReturnAddress.Click
        On Error Resume Next
        Using frm As New frmRetAddr1Api
            With frm
                .SetupForm(mReturnAddress, miReturnAddressIndex, True)
                .ShowDialog(Me)

                If .IsOK Then
                    miReturnAddressIndex = .SelectedIndex
                    txtReturnAddress.Text = .SelectedReturnAddress
                End If
            End With
        End Using
        txtReturnAddress.Focus()
    End Sub

    ''' <summary>
    ''' Follows the same visibility rule as the field checkboxes, and rebuilds the preview because
    ''' postal rules change the contact text.
    ''' </summary>
    Private Sub chkPostalRegs_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPostalRegs.CheckStateChanged
        On Error Resume Next
        If Me.Visible = True Then
            If chkPostalRegs.Visible Then
                mPrintSettings.UsePostalReg = chkPostalRegs.Checked
                txtContact.Text = MyContactTextInit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Page width and height are stored in inches and shown converted according to the format's
    ''' millimetre flag.
    ''' </summary>
    Private Sub SetPaperSizeHeading()
        On Error Resume Next
        Dim b As Boolean = mSelectedPrintDef.IsSizeUnits_Millimeters()
        lblPaperSize.Text = "Paper Size: " & ConvertFromInches(mSelectedPrintDef.PageWidth, b).ToString() & " by " & ConvertFromInches(mSelectedPrintDef.PageHeight, b).ToString()
    End Sub

    ''' <summary>
    ''' Moves focus to the first useful control of the current pane. On the entry pane the return
    ''' address box wins over the label text box, and the contact box is the fallback.
    ''' </summary>
    Private Sub mySetFocus()
        On Error Resume Next

        Select Case mWizState.CurrentState
            Case LWS_FORMAT
                CatCom.Focus()
            Case LWS_ENTRYLAYOUT
                If txtReturnAddress.Visible Then
                    txtReturnAddress.Focus()
                ElseIf txtLabelText.Visible Then
                    txtLabelText.Focus()
                Else
                    txtContact.Focus()
                End If
            Case LWS_PRNOPT
                If PrnOpt0.Checked Then
                    PrnOpt0.Focus()
                Else
                    sptCopies.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The only place where panes change. iWizMove 1 is Next, 0 is Back, and any other value
    ''' finishes. The pane being left is saved into the settings first; then the state triple moves,
    ''' the new pane is filled from the settings, and its controls are shown. Once the wizard has
    ''' started, a move with no target state is ignored.
    ''' </summary>
    Private Sub myLabelWizState(ByVal iWizMove As Integer)
        On Error Resume Next

        ' Before the first move CurrentState is LWS_NONE, so this check is skipped and setup can
        ' open the first pane.
        If mWizState.CurrentState <> LWS_NONE Then
            If iWizMove = 0 And mWizState.BackState = LWS_NONE Then Exit Sub
            If iWizMove = 1 And mWizState.NextState = LWS_NONE Then Exit Sub
        End If

        'put the currnet environment into settings
        MyFormToLabelSettings()

        'hide all states
        picState0.Visible = False
        ' All panes are hidden here; MyShowLabelWizardCtls shows only the new one.
        picState1.Visible = False
        picState2.Visible = False

        With mWizState
            ' Forward moves go NONE to FORMAT, FORMAT to ENTRYLAYOUT, and ENTRYLAYOUT to PRNOPT.
            ' PRNOPT has no forward case because its NextState is LWS_NONE, so the early exit
            ' stops that move.
            If iWizMove = 1 Then
                Select Case .CurrentState
                    Case LWS_NONE
                        .BackState = LWS_NONE
                        .CurrentState = LWS_FORMAT
                        .NextState = LWS_ENTRYLAYOUT
                    Case LWS_FORMAT
                        .BackState = LWS_FORMAT
                        .CurrentState = LWS_ENTRYLAYOUT
                        .NextState = LWS_PRNOPT
                    Case LWS_ENTRYLAYOUT
                        .BackState = LWS_ENTRYLAYOUT
                        .CurrentState = LWS_PRNOPT
                        .NextState = LWS_NONE
                End Select
            ElseIf iWizMove = 0 Then
                ' Back moves go ENTRYLAYOUT to FORMAT and PRNOPT to ENTRYLAYOUT; a back move from
                ' FORMAT is stopped by the early exit.
                Select Case .CurrentState
                    Case LWS_ENTRYLAYOUT
                        .BackState = LWS_NONE
                        .CurrentState = LWS_FORMAT
                        .NextState = LWS_ENTRYLAYOUT
                    Case LWS_PRNOPT
                        .BackState = LWS_FORMAT
                        .CurrentState = LWS_ENTRYLAYOUT
                        .NextState = LWS_PRNOPT
                End Select
            Else
                .BackState = LWS_NONE
                .CurrentState = LWS_FINISH
                .NextState = LWS_NONE
            End If

            ' The buttons follow the targets just set, so Back is off on the format pane and Next
            ' is off on the print options pane.
            If .BackState = LWS_NONE Then
                BackBut.Enabled = False
            Else
                BackBut.Enabled = True
            End If

            If .NextState = LWS_NONE Then
                NextBut.Enabled = False
            Else
                NextBut.Enabled = True
            End If

            ' Finish and Cancel are switched off only when finishing, and this method never
            ' switches them back on.
            If .CurrentState = LWS_FINISH Then
                FinBut.Enabled = False
                CanBut.Enabled = False
            End If
        End With

        ' After a forward move, BackState equals LWS_FORMAT only when the format pane was just
        ' left, so picking a format restarts printing at row 0, column 0.
        If iWizMove = 1 And mWizState.BackState = LWS_FORMAT Then
            'initialize position when moving to entry/layout from format state
            MySetSelectedFormat()
            mPrintSettings.LabelRow = 0
            mPrintSettings.LabelCol = 0
        End If

        'get the selected format
        MyLabelSettingsToForm()

        ' Controls are made visible last, after they already hold their values.
        MyShowLabelWizardCtls()
    End Sub


    ''' <summary>
    ''' Copies the controls of the pane still marked current into the settings. It runs before the
    ''' state changes, so it saves the pane being left.
    ''' </summary>
    Private Sub MyFormToLabelSettings()
        On Error Resume Next
        With mPrintSettings

            ' This is cleared on every call except from the print options step, and set again only
            ' from the entry layout step, when a return address applies.
            If mWizState.CurrentState <> LWS_PRNOPT Then .UseReturnAddress = False

            Select Case mWizState.CurrentState
                Case LWS_FORMAT
                    .PrintID = mSelectedPrintDef.PrintID
                    .Category = Me.CatCom.Text
                    .FormatName = Me.FormatCom.Text

                Case LWS_ENTRYLAYOUT
                    ' Contact and search-result modes save only the frames that the format has
                    ' active; a frame that is not active leaves its stored lines as they were.
                    If mPrintSettings.IsModeContact() _
                    OrElse mPrintSettings.IsModeSearchResult() Then
                        If mSelectedPrintDef.Frame_ReturnAddress.IsActive Then
                            .UseReturnAddress = True
                            .ReturnAddressLines = txtReturnAddress.Text
                        End If
                        If mSelectedPrintDef.Frame_Contact.IsActive Then
                            .ContactLines = txtContact.Text
                            ' Only search-result mode has the address option, number and type
                            ' controls; contact mode keeps its paged UseAddrNum instead.
                            If mPrintSettings.IsModeSearchResult() Then
                                .UseAddressOpt = optContactAddress1.Checked
                                .UseAddrNum = Convert.ToInt32(sptContactAddress.Value)
                                .UseAddrType = txtContactAddressType.Text.Trim()
                            End If
                        End If
                    ElseIf mPrintSettings.IsModeReturnAddress() Then
                        .UseReturnAddress = True
                        .ReturnAddressLines = txtReturnAddress.Text
                    Else
                        .TextLines = txtLabelText.Text
                    End If
                    ' Field, barcode and postal choices are saved in every mode, even where their
                    ' checkboxes are hidden.
                    .UseName = chkUseContactField0.Checked
                    .UsePosition = chkUseContactField1.Checked
                    .UseCompany = chkUseContactField2.Checked
                    .UseDept = chkUseContactField3.Checked
                    .UseCountry = chkUseContactField4.Checked
                    .UseCounty = chkUseContactField5.Checked
                    .UseBarcode = chkBarcode.Checked
                    .UsePostalReg = chkPostalRegs.Checked

                Case LWS_PRNOPT
                    ' Range values are clamped in order: start into 1 to RangeLimit, then end to
                    ' at least start and at most RangeLimit. With RangeLimit 50, start 0 and end
                    ' 80 become 1 and 50, and start 30 with end 10 becomes 30 and 30.
                    .IsPrintPreview = chkIsPrintPreview.Checked
                    .UseCopies = PrnOpt1.Checked
                    .Copies = Convert.ToInt32(sptCopies.Value)
                    .UseRange = RangeOpt1.Checked
                    .RangeStart = Convert.ToInt32(sptStart.Value)
                    If .RangeStart < 1 Then .RangeStart = 1
                    If .RangeStart > .RangeLimit Then .RangeStart = .RangeLimit
                    .RangeEnd = Convert.ToInt32(sptEnd.Value)
                    If .RangeEnd < .RangeStart Then .RangeEnd = .RangeStart
                    If .RangeEnd > .RangeLimit Then .RangeEnd = .RangeLimit
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Sets visibility for the current pane. The header names the chosen category and format on
    ''' every pane except the format pane. The entry pane's frames depend on both the settings mode
    ''' and which frames the selected format has active.
    ''' </summary>
    Private Sub MyShowLabelWizardCtls()
        On Error Resume Next

        If mWizState.CurrentState = LWS_FORMAT Then
            FormatLab.Text = ""
        Else
            FormatLab.Text = "Print Labels: " & Me.CatCom.Text & ", " & Me.FormatCom.Text
        End If

        Select Case mWizState.CurrentState
            Case LWS_FORMAT
                picState0.Visible = True

            Case LWS_ENTRYLAYOUT
                picState1.Visible = True
                If mPrintSettings.IsModeSearchResult() _
                OrElse mPrintSettings.IsModeContact() Then
                    If mSelectedPrintDef.Frame_ReturnAddress.IsActive = False Then
                        fraReturnAddress.Visible = False
                    Else
                        fraReturnAddress.Visible = True
                    End If
                    If mSelectedPrintDef.Frame_Contact.IsActive = False Then
                        fraContact.Visible = False
                    Else
                        fraContact.Visible = True
                        If mPrintSettings.IsModeContact() Then
                            Dim iNumContactAddresses As Integer
                            If Not mContact Is Nothing Then
                                iNumContactAddresses = mContact.Addresses.Count
                            End If
                            ' Paging buttons appear only for a contact with more than one address,
                            ' and they are enabled by the same rule as SetContactNextPrev.
                            If iNumContactAddresses > 1 Then
                                cmdContactPrev.Visible = True
                                cmdContactNext.Visible = True
                                If mPrintSettings.UseAddrNum = 1 Then
                                    cmdContactPrev.Enabled = False
                                    cmdContactNext.Enabled = True
                                ElseIf mPrintSettings.UseAddrNum >= iNumContactAddresses Then
                                    cmdContactPrev.Enabled = True
                                    cmdContactNext.Enabled = False
                                Else
                                    cmdContactPrev.Enabled = True
                                    cmdContactNext.Enabled = True
                                End If
                            Else
                                cmdContactPrev.Visible = False
                                cmdContactNext.Visible = False
                            End If
                            optContactAddress0.Visible = False
                            optContactAddress1.Visible = False
                            sptContactAddress.Visible = False
                            txtContactAddressType.Visible = False
                        Else
                            ' Search-result mode shows the address choice controls instead of the
                            ' paging buttons.
                            cmdContactPrev.Visible = False
                            cmdContactNext.Visible = False
                            optContactAddress0.Visible = True
                            optContactAddress1.Visible = True
                            sptContactAddress.Visible = True
                            txtContactAddressType.Visible = True
                        End If

                        MyShowUseContactFieldOptions()
                        chkBarcode.Visible = True
                        chkPostalRegs.Visible = True
                    End If
                    ' A format with neither a return address frame nor a contact frame shows a
                    ' notice that there is nothing to enter.
                    If mSelectedPrintDef.Frame_ReturnAddress.IsActive = False _
                    And mSelectedPrintDef.Frame_Contact.IsActive = False Then
                        lblNoTextOptions.Visible = True
                    Else
                        lblNoTextOptions.Visible = False
                    End If
                ElseIf mPrintSettings.IsModeReturnAddress() Then
                    fraReturnAddress.Visible = True
                    chkBarcode.Visible = False
                    chkPostalRegs.Visible = False
                    lblNoTextOptions.Visible = False
                Else
                    fraLabelText.Visible = True
                    chkBarcode.Visible = False
                    chkPostalRegs.Visible = False
                    lblNoTextOptions.Visible = False
                End If


            Case LWS_PRNOPT
                ' The copies frame shows in every mode, while the range frame shows only in
                ' search-result mode.
                picState2.Visible = True
                CopyFrame.Visible = True
                SetPrnOpt()
                If mPrintSettings.IsModeSearchResult() Then
                    RangeFrame.Visible = True
                Else
                    RangeFrame.Visible = False
                End If

                ' Refreshes the printer name from the printer stored under the wizard key;
                ' DocPrinterSettings is not changed here.
                Dim bsp As New QUAVABEXPrinterSelect
                If bsp.GetPrinterNoDialog(cPrinterKey) = S_OK Then
                    PrnLab.Text = bsp.PrinterName
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Fills the controls of the pane just made current from the settings. On the entry pane all
    ''' three text boxes are cleared first, so text from a frame the format does not use is not left
    ''' behind.
    ''' </summary>
    Private Sub MyLabelSettingsToForm()
        On Error Resume Next
        With mPrintSettings
            Select Case mWizState.CurrentState
                Case LWS_FORMAT
                    MySetSelectedFormat()

                Case LWS_ENTRYLAYOUT
                    chkUseContactField0.Checked = .UseName
                    chkUseContactField1.Checked = .UsePosition
                    chkUseContactField2.Checked = .UseCompany
                    chkUseContactField3.Checked = .UseDept
                    chkUseContactField4.Checked = .UseCountry
                    chkUseContactField5.Checked = .UseCounty
                    chkBarcode.Checked = .UseBarcode
                    chkPostalRegs.Checked = .UsePostalReg

                    txtLabelText.Text = ""
                    txtReturnAddress.Text = ""
                    txtContact.Text = ""
                    If .IsModeContact() Then
                        If mSelectedPrintDef.Frame_ReturnAddress.IsActive Then
                            txtReturnAddress.Text = .ReturnAddressLines
                        End If
                        If mSelectedPrintDef.Frame_Contact.IsActive Then
                            txtContact.Text = MyContactTextInit()
                            SetContactNextPrev()
                        End If
                    ElseIf .IsModeSearchResult() Then
                        If mSelectedPrintDef.Frame_ReturnAddress.IsActive Then
                            txtReturnAddress.Text = .ReturnAddressLines
                        End If
                        If mSelectedPrintDef.Frame_Contact.IsActive Then
                            txtContact.Text = MyContactTextInit()
                            optContactAddress0.Checked = Not .UseAddressOpt
                            optContactAddress1.Checked = .UseAddressOpt
                            ' An address number of zero or less is shown as 1, the lowest address.
                            If .UseAddrNum <= 0 Then
                                sptContactAddress.Value = 1
                            Else
                                sptContactAddress.Value = .UseAddrNum
                            End If
                            txtContactAddressType.Text = .UseAddrType
                        End If
                    ElseIf .IsModeReturnAddress() Then
                        txtReturnAddress.Text = .ReturnAddressLines
                    Else
                        txtLabelText.Text = .TextLines
                    End If

                Case LWS_PRNOPT
                    PrnOpt0.Checked = Not .UseCopies
                    PrnOpt1.Checked = .UseCopies
                    chkIsPrintPreview.Checked = .IsPrintPreview
                    sptCopies.Value = .Copies
                    If .IsModeSearchResult() Then
                        RangeOpt0.Checked = Not .UseRange
                        RangeOpt1.Checked = .UseRange
                        ' The spinner maximum is set before the values, so they are checked
                        ' against the current contact count rather than an older limit.
                        sptStart.Maximum = miMaxContactCount
                        sptEnd.Maximum = sptStart.Maximum
                        sptStart.Value = .RangeStart
                        sptEnd.Value = .RangeEnd
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Shows a field checkbox only when the contact template contains that field's placeholder,
    ''' tested without regard to case by upper-casing the template. A template with only name and
    ''' company placeholders shows just those two boxes. Element 0 of the array is unused, so the
    ''' indexes match the checkbox numbers.
    ''' </summary>
    Private Sub MyShowUseContactFieldOptions()
        On Error Resume Next
        'Always show name option
        chkUseContactField0.Visible = True

        'Show the other options if the field is used
        Dim sFields(5) As String
        sFields(1) = "<" & "POSITION".ToUpper
        sFields(2) = "<" & "COMPANY".ToUpper
        sFields(3) = "<" & "DEPT".ToUpper
        sFields(4) = "<" & "COUNTRY".ToUpper
        sFields(5) = "<" & "COUNTY".ToUpper

        Dim sAllContactTextUCase As String
        sAllContactTextUCase = mSelectedPrintDef.Frame_Contact.Lines.ToUpper

        chkUseContactField1.Visible = sAllContactTextUCase.Contains(sFields(1))
        chkUseContactField2.Visible = sAllContactTextUCase.Contains(sFields(2))
        chkUseContactField3.Visible = sAllContactTextUCase.Contains(sFields(3))
        chkUseContactField4.Visible = sAllContactTextUCase.Contains(sFields(4))
        chkUseContactField5.Visible = sAllContactTextUCase.Contains(sFields(5))
    End Sub

    ''' <summary>
    ''' Builds the contact preview from the selected format's contact template. Unused fields are
    ''' stripped in every mode. Only contact mode then fills the placeholders with the contact's
    ''' data for the chosen address number and type, using the user's title and address format
    ''' settings, and applies postal rules when they are enabled. Other modes get the stripped
    ''' template back with its placeholders.
    ''' </summary>
    Private Function MyContactTextInit() As String
        On Error Resume Next
        Dim sTextOut As String = ""

        With mPrintSettings
            'Strip fields first - if the field is not used.
            'The field placeholders will be replaced in the next step.
            sTextOut = LabelStripFields(mSelectedPrintDef.Frame_Contact.Lines, .UseName, .UsePosition, .UseCompany, .UseDept, .UseCountry, .UseCounty)

            'Replace the field placeholders with actual data.
            If .IsModeContact() Then
                ' Contact mode always uses the address-number option, so it is switched on before
                ' the data is filled in.
                Dim bUseTitle As Boolean = mUserSettings.UseTitle
                Dim sAddrFormat As String = mUserSettings.CSZFormat
                If Not .UseAddressOpt Then
                    .UseAddressOpt = True
                End If

                sTextOut = ReplaceFieldsWithDataApi(sTextOut, mContact, False, .UseAddrNum, .UseAddrType, sAddrFormat, bUseTitle)
                If .UsePostalReg Then
                    sTextOut = AccPostalRegs.DoPostalRegs(sTextOut)
                End If
            End If
        End With

        MyContactTextInit = sTextOut
    End Function

    ''' <summary>
    ''' Seeds the settings from each active frame of the selected format. Contact lines are built
    ''' through MyContactTextInit. Return address lines are copied only when the template has some,
    ''' so existing return address lines survive an empty template.
    ''' </summary>
    Private Sub MySetSettingLines()
        On Error Resume Next

        With mSelectedPrintDef.Frame_Contact
            If .IsActive Then
                mPrintSettings.ContactLines = MyContactTextInit()
            End If
        End With
        With mSelectedPrintDef.Frame_ReturnAddress
            If .IsActive Then
                If .Lines.Length > 0 Then
                    mPrintSettings.ReturnAddressLines = .Lines
                End If
            End If
        End With
        With mSelectedPrintDef.Frame_Text
            If .IsActive Then
                If mPrintSettings.IsModeText() = False Then
                    'frame on layout with text but setting is for anything but text
                    mPrintSettings.TextLines = .Lines
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Selects a format by id and fills both combos for it. If no non-deleted format has that id,
    ''' it tries the category shown in the category combo, then the fixed fallback category, then
    ''' the first list entry. With an empty list nothing changes.
    ''' </summary>
    Private Sub MySelectFormat(ByVal sPrintID As String)
        If bLock = True Then
            Exit Sub
        End If
        bLock = True

        Dim pdf As PrintDefLabelFormat = mPrintDefFormats.Formats.Find(Function(p) (p.IsDeleted = False) AndAlso (p.PrintID.Equals(sPrintID)))
        If pdf Is Nothing Then
            If mPrintDefFormats.Formats.Count > 0 Then
                pdf = mPrintDefFormats.Formats.Find(Function(p) (p.IsDeleted = False) AndAlso (p.CategoryName = CatCom.Text.Trim()))
                If pdf Is Nothing Then
                    pdf = mPrintDefFormats.Formats.Find(Function(p) (p.IsDeleted = False) AndAlso (p.CategoryName = "Avery Sheet"))
                    If pdf Is Nothing Then
                        pdf = mPrintDefFormats.Formats.Item(0)
                    End If
                End If
            End If
        End If
        ' Loading categories can raise the category combo's change event, which may load the
        ' category's first format; MyLoadFormats then selects the exact id.
        If Not pdf Is Nothing Then
            MyLoadCategories(pdf.CategoryName)
            MyLoadFormats(pdf.PrintID)
        End If

        bLock = False
    End Sub

    ''' <summary>
    ''' Rebuilds the category combo from the loaded categories and selects the given name, or the
    ''' first entry when the name is absent. With no categories the index assignment raises, and On
    ''' Error Resume Next continues.
    ''' </summary>
    Private Sub MyLoadCategories(ByVal sCatName As String)
        On Error Resume Next
        Dim combo As ComboBox
        Dim i As Integer
        Dim bFound As Boolean

        combo = CatCom
        combo.Items.Clear()
        Dim vCats As List(Of String) = mPrintDefFormats.GetLoadedCategories(False)
        For Each sCat As String In vCats
            combo.Items.Add(sCat)
        Next
        For i = 0 To combo.Items.Count - 1
            If combo.Items.Item(i).ToString = sCatName Then
                combo.SelectedIndex = i
                bFound = True
                Exit For
            End If
        Next
        If bFound = False Then
            combo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Set while MyLoadFormats runs, so a nested call returns at once.
    ''' </summary>
    Dim bLoadFormats As Boolean
    ''' <summary>
    ''' Fills the format combo with the non-deleted formats of the category now in the category
    ''' combo, each item keyed by its print id, and selects the item with the given id. An empty,
    ''' blank or unknown id selects the first item. mSelectedPrintDef is then updated explicitly,
    ''' because the combo's own change event skips updates while the form is hidden.
    ''' </summary>
    Private Sub MyLoadFormats(ByVal sPrintID As String)
        On Error Resume Next
        If bLoadFormats Then Exit Sub
        bLoadFormats = True

        Dim sCurCat As String = CatCom.Text

        Dim combo As ComboBox = FormatCom
        combo.Items.Clear()
        For Each pdf As PrintDefLabelFormat In mPrintDefFormats.Formats
            If pdf.IsDeleted Then Continue For
            If sCurCat = pdf.CategoryName Then
                combo.Items.Add(New AccListBoxItem(pdf.FormatName, pdf.PrintID))
            End If
        Next pdf

        ' Stays 0 unless a matching key is found.
        Dim iWhich As Integer
        If combo.Items.Count > 0 Then
            'set the current selection
            If Not String.IsNullOrWhiteSpace(sPrintID) Then
                For i As Integer = 0 To combo.Items.Count - 1
                    Dim li As AccListBoxItem = combo.Items(i)
                    If li.ItemKey = sPrintID Then
                        iWhich = i
                        Exit For
                    End If
                Next i
            End If
            combo.SelectedIndex = iWhich
        End If

        MySetSelectedFormat()
        bLoadFormats = False
    End Sub

    Dim bSetFormat As Boolean
    ''' <summary>
    ''' Resolves mSelectedPrintDef from the key of the format combo's selected item, skipping
    ''' deleted formats. It is cleared first, so no selection or no match leaves it Nothing. The
    ''' flag stops a nested call from the combo's change event.
    ''' </summary>
    Private Sub MySetSelectedFormat()
        On Error Resume Next
        If bSetFormat Then Exit Sub
        bSetFormat = True

        mSelectedPrintDef = Nothing
        Dim li As AccListBoxItem = FormatCom.SelectedItem
        If Not li Is Nothing Then
            Dim sPrintID As String = li.ItemKey
            For Each pdf As PrintDefLabelFormat In mPrintDefFormats.Formats
                If pdf.IsDeleted Then Continue For
                If sPrintID = pdf.PrintID Then
                    mSelectedPrintDef = pdf
                    Exit For
                End If
            Next
        End If

        bSetFormat = False
    End Sub

    ''' <summary>
    ''' While the print options pane is shown, changing the end value switches the range radio
    ''' buttons to the range option.
    ''' </summary>
    Private Sub sptEnd_SpinValueChange(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next

        If picState2.Visible Then
            RangeOpt0.Checked = False
            RangeOpt1.Checked = True
        End If

    End Sub
End Class
End Namespace
