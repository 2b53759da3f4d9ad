' A modal options dialog that edits a caller's report settings object: which document format, how
' the addressee name is formatted, which contact fields, phone and address counts, and contact-log
' text. SetupForm must run before the form is shown. It stores the settings reference, loads the
' report formats, fetches the user's saved addressee list from the list API, fills both combo
' boxes and copies the current values onto the controls. On Done, the control values are written
' back into the stored settings, and a merge-options dialog seeded from them is shown; its output
' and range choices are copied back. The form then hides with IsSave true, and failures leave
' negative codes and text in ErrorDescription.
Namespace QUAVABEX
Public Class frmAccReport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True only after cmdDone_Click completes every step; SetupForm, Cancel and the start of Done
    ''' all reset it to False, so a caller reading IsSave after the dialog hides sees only a fully
    ''' successful Done.
    ''' </summary>
    Private mbIsSave As Boolean
	''' <summary>
	''' Shared error text: helper functions write the inner cause here and their callers prepend
	''' their own context, so messages read outer-to-inner.
	''' </summary>
	Private msErrorDescription As String
	Private mReportSettings As DorvaZa.AccMenu.ReportSettingsEx
	''' <summary>
	''' Each cboDocFormat item stores its index in this collection as ItemData, which is how a combo
	''' selection is mapped back to a format path.
	''' </summary>
	Private mDocFormats As AccMenuReportFormats
    ''' <summary>
    ''' Its Selection list backs cboContactName; combo items carry their Selection index as
    ''' ItemData, which can differ from the combo position because empty entries are skipped.
    ''' </summary>
    Private mContactNames As DorvaZa.ListItems.ListItemsEx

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
    ''' Shows the chosen format's text as the combo's tooltip and, when copy-to-log is ticked,
    ''' mirrors it into the track text.
    ''' </summary>
    Private Sub cboDocFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDocFormat.SelectedIndexChanged
        On Error Resume Next

        Me.ToolTip1.SetToolTip(Me.cboDocFormat, Me.cboDocFormat.Text)
        Me.CopyToLog()

    End Sub
    ''' <summary>
    ''' Overwrites txtTrack only while chkCopyToLog is ticked, so each format change replaces any
    ''' typed log text in that mode.
    ''' </summary>
    Private Sub CopyToLog()

        On Error Resume Next

        If Me.chkCopyToLog.Checked = True Then
            Me.txtTrack.Text = Me.cboDocFormat.Text
        End If

    End Sub

    Private Sub chkCopyToLog_CheckStateChanged(sender As Object, e As EventArgs) Handles chkCopyToLog.CheckStateChanged
        On Error Resume Next

        ' myCopySettingsToForm sets chkCopyToLog during SetupForm, before the form is visible,
        ' which raises this event; the Visible guard keeps that load from replacing the saved
        ' TrackText with the format name.
        If Me.Visible = True Then
            Me.CopyToLog()
        End If

    End Sub

    ''' <summary>
    ''' Hides instead of closing so the caller can still read IsSave and the edited settings
    ''' afterwards.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        Me.mbIsSave = False
        Me.Hide()

    End Sub

    Private Sub cmdCopyFormatToLog_Click(sender As Object, e As EventArgs) Handles cmdCopyFormatToLog.Click
        On Error Resume Next

        Me.txtTrack.Text = Me.cboDocFormat.Text

    End Sub


    ''' <summary>
    ''' Runs as a chain of steps each guarded by lRet = 0, so the first failure skips the rest; lRet
    ''' starts at 0 as an uninitialised Integer. Codes: -831 no format chosen, -841 merge dialog
    ''' cancelled, or whatever CopySettingsFromForm or frmAccMergeOptions.SetupForm returned.
    ''' </summary>
    Private Sub cmdDone_Click(sender As Object, e As EventArgs) Handles cmdDone.Click
        On Error Resume Next

        Dim lRet As Integer
        Dim lPtr As Integer
        Dim vTxt As String

        vTxt = ""
        Me.msErrorDescription = ""
        Me.mbIsSave = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'verify the doc format
        If lRet = 0 Then
            lPtr = Me.cboDocFormat.SelectedIndex
            ' The combo index is checked against mDocFormats.Count because myLoadDocFormats adds
            ' exactly one item per format; with 3 formats only 0..2 pass, and -1 (nothing
            ' selected) fails.
            If lPtr < 0 Or lPtr >= Me.mDocFormats.Count Then
                lRet = -831
                vTxt = "You must select a document format."
            End If
        End If

        'copy settings from the form to class
        If lRet = 0 Then
            ' The form values are written into mReportSettings here, before the merge dialog, so
            ' they are already there even if that dialog is cancelled; only IsSave tells the two
            ' outcomes apart.
            lRet = Me.CopySettingsFromForm()
            If lRet <> 0 Then
                vTxt = "Unable to retrieve the form selections. " + Me.msErrorDescription
            End If
        End If

        If lRet = 0 Then
            'get the original settings
            Dim mos As New AccMenuMergeOptions
            ' Seeds the merge-options object with the current output, printer, email and range
            ' values so the dialog opens on them.
            With Me.mReportSettings
                mos.NoPrinterDefault = .NoPrinterDefault
                mos.NoPrinterOther = .NoPrinterOther
                mos.CanEmailAsAttachment = .CanEmailAsAttachment
                mos.CanEmailMerge = .CanEmailMerge
                mos.CanEmailSubject = .CanEmailSubject
                mos.EmailAsAttachment = .EmailAsAttachment
                mos.EmailSubject = .EmailSubject
                mos.IsQuick = .IsQuick
                mos.PrinterDeviceName = .PrinterDeviceName
                mos.TotalContactCount = .TotalContactCount
                mos.RangeIsSelect = .RangeIsSelect
                mos.RangeStart = .RangeStart
                mos.RangeEnd = .RangeEnd
                mos.RangeSize = .RangeSize
                mos.SendOutputTo = .SendOutputTo
            End With

            'set options for the merge
            Using frm As New frmAccMergeOptions
                With frm
                    lRet = .SetupForm(mos)
                    If lRet = 0 Then
                        ' The cursor is reset to default while the modal dialog is open and set
                        ' back to wait afterwards.
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        .ShowDialog(Me)
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        If .IsOK = False Then
                            ' vTxt stays empty here, so a cancelled merge dialog shows no message
                            ' box; focus simply returns to the format combo.
                            lRet = -841
                        End If
                    Else
                        vTxt = "Unable to display the merge options. " + .ErrorDescription
                    End If
                End With
            End Using

            'copy changes back
            If lRet = 0 Then
                With Me.mReportSettings
                    ' Email fields are copied back only when output goes to email, and the printer
                    ' name only when it goes to another printer; the range values are copied in
                    ' every case.
                    .SendOutputTo = mos.SendOutputTo
                    If .IsSendOutputToEmail() = True Then
                        .EmailAsAttachment = mos.EmailAsAttachment
                        .EmailSubject = mos.EmailSubject
                    ElseIf .IsSendOutputToOtherPrinter() = True Then
                        .PrinterDeviceName = mos.PrinterDeviceName
                    End If
                    .RangeIsSelect = mos.RangeIsSelect
                    .RangeStart = mos.RangeStart
                    .RangeEnd = mos.RangeEnd
                    .RangeSize = mos.RangeSize
                End With
            End If
        End If     'If lRet = 0 Then

        If lRet = 0 Then
            Me.mbIsSave = True
            Me.Hide()
        Else
            If vTxt.Length > 0 Then
                ' Only failures with text show a message; the cancelled-merge case (-841) is
                ' silent.
                MAIN1.oaMsgBox(Me, vTxt, "")
            End If
            Me.cboDocFormat.Focus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Prepares the form for one editing session and returns 0 on success or a negative code with
    ''' ErrorDescription set. The settings reference is stored first because the count-maximum
    ''' helpers read it. The list fetch must precede myLoadContactNames, and both combo loads must
    ''' precede myCopySettingsToForm, which selects items in them.
    ''' </summary>
    Public Function SetupForm(ByRef uReportSettings As DorvaZa.AccMenu.ReportSettingsEx) As Integer

        Dim lRet As Integer
        On Error GoTo ErrSection
        Dim lErr As Integer
        Dim lStr As String = ""

        'set to no-save...
        Me.mbIsSave = False
        Me.mReportSettings = uReportSettings

        'set the max count for phone and address
        spinPhoneCount.Maximum = myPhoneCountMax()
        spinAddressCount.Maximum = myAddressCountMax()

        'set the form properties
        If lRet = 0 Then
            Me.Icon = My.Resources.ico101
            Me.Text = "Report Options"
        End If



        'get list of report formats
        If lRet = 0 Then
            ' A fresh format collection is built on each setup, driven by the settings'
            ' WordProcessor.
            Me.mDocFormats = New AccMenuReportFormats
            With Me.mDocFormats
                .WordProcessor = Me.mReportSettings.WordProcessor
                lRet = .LoadFormats()
                If lRet <> 0 Then
                    Me.msErrorDescription = .ErrorDescription
                End If
            End With
        End If

        'set contact list...
        If lRet = 0 Then
            lRet = Me.GetListItems
        End If

        'load form...
        If lRet = 0 Then
            lRet = Me.myLoadDocFormats()
        End If
        If lRet = 0 Then
            lRet = Me.myLoadContactNames()
        End If
        If lRet = 0 Then
            lRet = myCopySettingsToForm()
        End If

' Both the normal and the error path end here, so the "Unable to setup" prefix is added once for
' any failure, in front of whatever inner text a step left.
ExitSection:
        On Error Resume Next
        If lRet <> 0 Then
            Me.msErrorDescription = "Unable to setup the Report Options. " + Me.msErrorDescription
        End If
        SetupForm = lRet

        Exit Function

' Builds text from the runtime error, with its number in hex; for example Err.Number 91 gives
' "<description> (5B)", and the function returns -2115.
ErrSection:
        lErr = Err.Number
        lStr = Err.Description
        Me.msErrorDescription = lStr + " (" + Hex(lErr) + ")"
        lRet = -2115

        Resume ExitSection

    End Function

    ''' <summary>
    ''' Fills cboDocFormat with each format's description, tagging the item with its index in
    ''' mDocFormats so selections map back through ItemData rather than combo position. Any runtime
    ''' error returns -7201.
    ''' </summary>
    Private Function myLoadDocFormats() As Integer

        On Error GoTo ErrSection
        Dim lRet As Integer
        Dim lErr As Integer
        Dim lStr As String
        Dim vTxt As String
        Dim I As Integer

        lRet = 0

        'load new list
        With Me.cboDocFormat
            .Items.Clear()
            For I = 0 To Me.mDocFormats.Count - 1
                vTxt = Me.mDocFormats.DocDesc(I)
                .Items.Add(New AccListBoxItem(vTxt, I))
            Next I
        End With

ExitSection:
        On Error Resume Next
        If lRet <> 0 Then
            Me.msErrorDescription = "Unable to load the Report DocFormat list. " + Me.msErrorDescription
        End If
        myLoadDocFormats = lRet

        Exit Function

ErrSection:
        lErr = Err.Number
        lStr = Err.Description
        Me.msErrorDescription = lStr + " (" + Hex(lErr) + ")"
        lRet = -7201

        Resume ExitSection

    End Function

    ''' <summary>
    ''' Fills cboContactName from the addressee list, skipping empty entries. With Selection ["A",
    ''' "", "B"] the combo gets A (ItemData 0) and B (ItemData 2). Any runtime error, such as a
    ''' missing Selection, returns -7102.
    ''' </summary>
    Private Function myLoadContactNames() As Integer

        On Error GoTo ErrSection
        Dim lRet As Integer
        Dim lErr As Integer
        Dim lStr As String
        Dim vTxt As String
        Dim I As Integer

        lRet = 0

        'load new list
        With Me.cboContactName
            .Items.Clear()
            For I = 0 To Me.mContactNames.Selection.Count - 1
                vTxt = Me.mContactNames.Selection.Item(I)
                If vTxt.Length > 0 Then
                    .Items.Add(New AccListBoxItem(vTxt, I))
                End If
            Next I
        End With

ExitSection:
        On Error Resume Next
        If lRet <> 0 Then
            Me.msErrorDescription = "Unable to load the Report Addressee list. " + Me.msErrorDescription
        End If
        myLoadContactNames = lRet

        Exit Function

ErrSection:
        lErr = Err.Number
        lStr = Err.Description
        Me.msErrorDescription = lStr + " (" + Hex(lErr) + ")"
        lRet = -7102

        Resume ExitSection

    End Function

    ''' <summary>
    ''' Copies settings onto the controls under On Error Resume Next and always returns 0, so a
    ''' failing assignment is skipped silently and leaves that control as it was.
    ''' </summary>
    Private Function myCopySettingsToForm() As Integer

        On Error Resume Next

        Dim lRet As Integer
        Dim lTxt As String = ""
        Dim lListItem As AccListBoxItem
        Dim I As Integer

        With Me.mReportSettings

            lRet = 0
            lTxt = .DocPathAndFile
            If lTxt.Length > 0 Then
                ' lRet is reused as the format index. An empty path, a file not found, or an
                ' out-of-range index falls back to format 0.
                lRet = Me.mDocFormats.IndexOfFile(lTxt)
                If lRet < 0 Or lRet >= Me.cboDocFormat.Items.Count Then
                    lRet = 0
                End If
            End If
            ' Selects the combo item whose ItemData equals that format index, rather than assuming
            ' item position equals format index.
            For I = 0 To Me.cboDocFormat.Items.Count - 1
                lListItem = Me.cboDocFormat.Items.Item(I)
                If lListItem.ItemData = lRet Then
                    Me.cboDocFormat.SelectedIndex = I
                    Exit For
                End If
            Next I

            'get the contactname format
            lTxt = .ContactNameFormat
            ' The stored text is placed first and then matched to an item; if no item matches, it
            ' stays as free text with no selection.
            Me.cboContactName.Text = lTxt
            Call Me.mySetComboBoxIndex(Me.cboContactName)
            Me.chkUseUpperName.Checked = .UseUpperName

            'show the options
            Me.chkUseContactName.Checked = .UseContactName
            Me.chkUseContactPosition.Checked = .UseContactPosition
            Me.chkUseContactCompany.Checked = .UseContactCompany
            Me.chkUseContactDept.Checked = .UseContactDept

            ' If the stored count exceeds the Maximum set in SetupForm, this assignment raises and
            ' is skipped, leaving the control's previous value.
            Me.spinPhoneCount.Value = .PhoneCount

            Me.spinAddressCount.Value = .AddressCount

            ' With the contact log disabled, the log controls are hidden and cleared, so
            ' CopySettingsFromForm later writes False and empty text back.
            If AccLogin4.gFeatureStatus.IsDisableContactLog = True Then
                Me.fraTrack.Visible = False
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

        Return 0
    End Function

    ''' <summary>
    ''' Selects the first item whose ToString exactly equals the combo text (case-sensitive). Empty
    ''' text or no match leaves SelectedIndex unchanged.
    ''' </summary>
    Private Sub mySetComboBoxIndex(ByRef cbo As System.Windows.Forms.ComboBox)

        On Error Resume Next

        Dim I As Integer

        'set the index...
        With cbo
            If .Text.Length > 0 Then
                For I = 0 To .Items.Count - 1
                    If .Text = .Items.Item(I).ToString Then
                        .SelectedIndex = I
                        Exit For
                    End If
                Next I
            End If
        End With

    End Sub
    ''' <summary>
    ''' Writes the control values into mReportSettings and returns 0, -831 when no valid format is
    ''' chosen, or -923 with the raw error text on any runtime error.
    ''' </summary>
    Public Function CopySettingsFromForm() As Integer

        On Error GoTo ErrSection
        Dim lRet As Integer
        Dim lPtr As Integer
        Dim lListItem As AccListBoxItem

        lRet = 0

        'specify the doc format to use
        lPtr = Me.cboDocFormat.SelectedIndex
        ' If nothing is selected, lPtr keeps the SelectedIndex (for example -1), which then fails
        ' the next range check and yields -831.
        If lPtr >= 0 And lPtr < Me.cboDocFormat.Items.Count Then
            lListItem = Me.cboDocFormat.SelectedItem
            lPtr = lListItem.ItemData
        End If
        If lPtr >= 0 And lPtr < Me.mDocFormats.Count Then
            ' After this line lPtr holds the mDocFormats index, which the DocPhonesPerRecord
            ' lookup below still relies on before lPtr is reused.
            Me.mReportSettings.DocPathAndFile = Me.mDocFormats.DocPathAndFile(lPtr)
        Else
            lRet = -831
            Me.msErrorDescription = "No document format selected."
        End If

        If lRet = 0 Then

            'set the class from the form
            With Me.mReportSettings

                'set class...
                .DocPhonesPerRecord = Me.mDocFormats.PhonesPerRecord(lPtr)

                'set the contact name format
                lPtr = Me.cboContactName.SelectedIndex
                ' The name format falls back to Selection item 0 when no item is selected, such as
                ' after free typing, or when ItemData is out of range. If Selection is empty,
                ' Item(0) raises and the function returns -923.
                If lPtr >= 0 And lPtr < Me.cboContactName.Items.Count Then
                    lListItem = Me.cboContactName.SelectedItem
                    lPtr = lListItem.ItemData
                    If lPtr >= 0 And lPtr < Me.mContactNames.Selection.Count Then
                        .ContactNameFormat = Me.mContactNames.Selection.Item(lPtr)
                    Else
                        .ContactNameFormat = Me.mContactNames.Selection.Item(0)
                    End If
                Else
                    .ContactNameFormat = Me.mContactNames.Selection.Item(0)
                End If
                ' The raw combo text is kept separately from the matched format, so typed text
                ' survives even when the format fell back to item 0.
                .ContactNameValue = Me.cboContactName.Text
                .UseUpperName = Me.chkUseUpperName.Checked

                .UseContactName = Me.chkUseContactName.Checked
                .UseContactPosition = Me.chkUseContactPosition.Checked
                .UseContactCompany = Me.chkUseContactCompany.Checked
                .UseContactDept = Me.chkUseContactDept.Checked

                .PhoneCount = Me.spinPhoneCount.Value

                .AddressCount = Me.spinAddressCount.Value

                .IsCopyToLog = Me.chkCopyToLog.Checked
                .IsTrackLog = Me.chkLogTrack.Checked
                .TrackText = Me.txtTrack.Text
            End With
        End If


ExitSection:
        On Error Resume Next
        CopySettingsFromForm = lRet

        Exit Function

ErrSection:
        ' Unlike the other handlers, no context prefix is added; cmdDone_Click adds its own.
        Me.msErrorDescription = Err.Description
        lRet = -923

        Resume ExitSection

    End Function

    ''' <summary>
    ''' Supplies the insertable field names offered by the addressee list editor.
    ''' </summary>
    Private Function myInsertFieldList() As List(Of String)

        On Error Resume Next

        Dim mfields As New AccContactNameFormat
        Return mfields.FormatNameFieldList()

    End Function

    ''' <summary>
    ''' Opens the list editor on the addressee list. On save it replaces the local Selection,
    ''' persists it through the SaveList API, reloads the combo and restores the typed text. A
    ''' failed save is reported, but the edited list is still used locally.
    ''' </summary>
    Private Sub cmdEditContactNames_Click(sender As Object, e As EventArgs) Handles cmdEditContactNames.Click

        On Error Resume Next

        Dim sTitle As String = "Report Addressee"

        Using frm As New frmAccDataListNew
            If frm.SetupForm(sTitle, Me.mContactNames.Selection, Me.myInsertFieldList) = 0 Then
                frm.ShowDialog(Me)
                If frm.IsSave = True Then
                    Me.mContactNames.Selection = frm.NewDataList

                    'save the changes
                    Dim xreq As New DorvaZa.ListItems.SaveListRequest
                    xreq.aid = ApiCredentials.gApiAid
                    xreq.sid = ApiCredentials.gApiSid
                    xreq.tzid = TimeZoneInfo.Local.Id

                    With xreq
                        .Key = New DorvaZa.ListItems.ListKey
                        .Key.UserID = ApiCredentials.gApiUid
                        .Key.ListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuReportContactNames

                        .Selection = Me.mContactNames.Selection
                    End With


                    Dim xcls As New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
                    If xcls.DoAction(xreq) <> 0 Then
                        MAIN1.oaMsgBox(Me, "Unable to save the list." + Environment.NewLine + Environment.NewLine + xcls.HttpError.Message, "")
                    End If

                    ' The current text is captured before myLoadContactNames clears the items,
                    ' then restored and matched against the new list.
                    Dim lTxt As String = Me.cboContactName.Text

                    'reload the form..
                    Call Me.myLoadContactNames()

                    'set the value...
                    Me.cboContactName.Text = lTxt
                    Call Me.mySetComboBoxIndex(Me.cboContactName)
                End If
            Else
                MAIN1.oaMsgBox(Me, frm.ErrorDescription, "")
            End If
        End Using

    End Sub
    ''' <summary>
    ''' Returns the settings' AddressCountMax, or 10 when no settings are stored yet.
    ''' </summary>
    Private Function myAddressCountMax() As Integer

        On Error Resume Next

        Dim defaultValue As Integer = 10

        If Not Me.mReportSettings Is Nothing Then
            defaultValue = Me.mReportSettings.AddressCountMax
        End If

        Return defaultValue

    End Function

    ''' <summary>
    ''' Returns the settings' PhoneCountMax, or 10 when no settings are stored yet.
    ''' </summary>
    Private Function myPhoneCountMax() As Integer

        On Error Resume Next

        Dim defaultValue As Integer = 10

        If Not Me.mReportSettings Is Nothing Then
            defaultValue = Me.mReportSettings.PhoneCountMax
        End If

        Return defaultValue
    End Function

    ''' <summary>
    ''' Selects all existing track text on entry so typing replaces it.
    ''' </summary>
    Private Sub txtTrack_Enter(sender As Object, e As EventArgs) Handles txtTrack.Enter
        On Error Resume Next

        Me.txtTrack.SelectionStart = 0
        Me.txtTrack.SelectionLength = Me.txtTrack.Text.Length
    End Sub

    ''' <summary>
    ''' Fetches the user's addressee list with one GetLists call holding a single request, and
    ''' returns -101 with the HTTP error text on failure. Results for other list types are ignored.
    ''' If no matching result arrives, mContactNames stays the freshly created object.
    ''' </summary>
    Private Function GetListItems() As Integer

        Me.mContactNames = New DorvaZa.ListItems.ListItemsEx

        Dim xreq As New DorvaZa.ListItems.GetListsRequest

        xreq.aid = ApiCredentials.gApiAid
        xreq.sid = ApiCredentials.gApiSid
        xreq.tzid = TimeZoneInfo.Local.Id
        xreq.Requests = New List(Of DorvaZa.ListItems.GetListRequest)

        Call xreq.Requests.Add(New DorvaZa.ListItems.GetListRequest With {
                               .aid = ApiCredentials.gApiAid,
                               .sid = ApiCredentials.gApiSid,
                               .tzid = TimeZoneInfo.Local.Id,
                               .Key = New DorvaZa.ListItems.ListKey With {
                               .UserID = ApiCredentials.gApiUid,
                               .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuReportContactNames
                               }})

        Dim xcls As New OaApiClient.ListItems.GetLists(ApiHttpClient.gApiHttpClient)
        Dim xresp As DorvaZa.ListItems.GetListsResult

        If xcls.DoAction(xreq) <> 0 Then
            Me.msErrorDescription = "Unable to get the lists." + Environment.NewLine + Environment.NewLine + xcls.HttpError.Message
            Return -101
        End If

        xresp = xcls.ResultObject

        ' With the null-conditional, a Nothing Results makes the comparison Nothing, which If
        ' treats as False, so the loop is skipped instead of raising.
        If xresp.Results?.Count > 0 Then
            For Each gletr As DorvaZa.ListItems.GetListResult In xresp.Results
                If gletr.Key IsNot Nothing Then
                    Select Case gletr.Key.ListType
                        Case DorvaZa.ListItems.ListKey.ListType_Enum.AccMenuReportContactNames
                            With Me.mContactNames
                                .UserID = gletr.Key.UserID
                                .Selection = gletr.Selection
                                .CleanList()
                            End With
                    End Select
                End If
            Next
        End If

        Return 0

    End Function

End Class
End Namespace
