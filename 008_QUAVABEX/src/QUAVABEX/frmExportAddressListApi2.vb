' Loads contact export options and a set of chosen custom fields from the API, shows them on the
' form, and saves the user's changes back. SetupForm must run before the form is shown. It fetches
' the current and default settings, the custom field catalogue and the saved field selection,
' fills the format combo and custom list, and then calls myCopySettingsToForm. cmdStart_Click runs
' the reverse path: myCopySettingsFromForm, then SaveSettings, then the field selection is saved,
' and only then is Started set and the form hidden. A separate log panel fetches export logs
' through btnGet_Click and shows the chosen entry's detail.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports QUAVABEX.MAIN1
Imports OaApiClient
Imports DorvaZa
Imports OaApiClient.FieldList
Imports OaApiClient.ListItems
Imports DorvaZa.FieldList
Imports DorvaZa.ListItems
Imports OaApiClient.Options
Imports DorvaZa.Options

Namespace QUAVABEX
Public Class frmExportAddressListApi2
    ''' <summary>
    ''' Holds the last failure text set by SetupForm or myCopySettingsToForm; myCopySettingsFromForm
    ''' and SaveSettings report through their ByRef argument instead and do not touch this field.
    ''' </summary>
    Dim msErrorDescription As String
    ReadOnly Property ErrorDescription As String
        Get
            Return msErrorDescription
        End Get
    End Property

    ''' <summary>
    ''' Filled by btnGet_Click; after that method's fetch step it is never Nothing, because a failed
    ''' fetch is replaced by an empty list.
    ''' </summary>
    Private mLogs As List(Of DorvaZa.BigHeader.BigHeaderItem)

    ''' <summary>
    ''' Reset to False in SetupForm and set True only in cmdStart_Click after both saves succeed, so
    ''' a Cancel leaves it False.
    ''' </summary>
    Private mbStarted As Boolean
    Public Property Started As Boolean
        Get
            Return mbStarted
        End Get
        Set(value As Boolean)
            mbStarted = value
        End Set
    End Property

    ''' <summary>
    ''' Custom field catalogue from the CustomViewList call; SetupForm turns each entry into one
    ''' checkable item of lstCustom.
    ''' </summary>
    Private mCustomFields As List(Of DorvaZa.FieldList.CustomViewFieldItem)

    ''' <summary>
    ''' Defaults returned by the API, used only by btnDefault_Click.
    ''' </summary>
    Private mExportDefaultSettings As DorvaZa.Options.ContactExportSettingsEx
    ''' <summary>
    ''' Baseline copy of the loaded settings; SaveSettings compares against it to skip an unneeded
    ''' save, and nothing in this form edits it.
    ''' </summary>
    Private mExportSettingsOld As DorvaZa.Options.ContactExportSettingsEx
    ''' <summary>
    ''' Working settings that myCopySettingsFromForm writes the control values into and SaveSettings
    ''' sends.
    ''' </summary>
    Private mExportSettings As DorvaZa.Options.ContactExportSettingsEx
    ReadOnly Property ExportSettings As DorvaZa.Options.ContactExportSettingsEx
        Get
            Return mExportSettings
        End Get
    End Property

    ''' <summary>
    ''' Selection of custom field keys; loaded in SetupForm, rebuilt from the checked items before
    ''' saving.
    ''' </summary>
    Private mExportCustomFields As DorvaZa.ListItems.ListItemsEx
    ReadOnly Property ExportCustomFields As DorvaZa.ListItems.ListItemsEx
        Get
            Return mExportCustomFields
        End Get
    End Property

    ''' <summary>
    ''' Hides instead of closing, so the caller can still read the properties afterwards; Started
    ''' stays False.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        Me.Hide()
    End Sub


    ''' <summary>
    ''' Unchecks every custom field; On Error Resume Next swallows the error that setting
    ''' SelectedIndex to 0 raises when the list has no items.
    ''' </summary>
    Private Sub cmdClearAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAll.Click
        On Error Resume Next
        With lstCustom
            For i = 0 To .Items.Count - 1
                .SetItemChecked(i, False)
            Next
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click
        On Error Resume Next
        With lstCustom
            For i = 0 To .Items.Count - 1
                .SetItemChecked(i, True)
            Next
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Maps a settings object onto the controls and returns 0, or -101 with the message stored in
    ''' msErrorDescription. The combo index comes from format plus Header. Accelerator text gives 4
    ''' whatever Header says. CSV with Header True gives 2. A file that is neither text nor CSV,
    ''' with Header False, gives 1.
    ''' </summary>
    Private Function myCopySettingsToForm(ByVal uExportSettings As DorvaZa.Options.ContactExportSettingsEx, ByVal uExportCustomFields As DorvaZa.ListItems.ListItemsEx) As Integer
        Dim iReply As Integer
        Dim sMsg As String

        Const cProcName As String = "frmExportAddressListApi.myCopySettingsToForm"

        sMsg = ""

        Try

            With uExportSettings

                If .IsFileFormatAccText Then
                    cboExportFormat.SelectedIndex = 4
                ElseIf .IsFileFormatCSV Then
                    If .Header Then
                        cboExportFormat.SelectedIndex = 2 'comma delimited w/Header
                    Else
                        cboExportFormat.SelectedIndex = 3 'comma delimited
                    End If
                Else
                    If .Header Then
                        cboExportFormat.SelectedIndex = 0 'tab delimited w/Header
                    Else
                        cboExportFormat.SelectedIndex = 1 'tab delimited
                    End If
                End If

                chkNameTitle.Checked = .NameTitle
                chkNameFirst.Checked = .NameFirst
                chkNameMiddle.Checked = .NameMiddle
                chkNameLast.Checked = .NameLast
                chkNamePost.Checked = .NamePost
                chkNameNick.Checked = .NameNick
                chkNameCompany.Checked = .NameCompany
                chkNameFirstLast.Checked = .NameFirstLast
                chkNameLastFirst.Checked = .NameLastFirst
                chkNameFull.Checked = .NameFull

                ' The counts go into the spinner values as Decimal; an exception from any of these
                ' assignments is caught below and turned into -101.
                sptAddress.Value = CDec(.AddressCount)

                chkDataType.Checked = .AddressType
                chkPosition.Checked = .AddressPosition
                chkCompany.Checked = .AddressCompany
                chkDept.Checked = .AddressDept
                chkStreetA.Checked = .AddressStreetA
                chkStreetB.Checked = .AddressStreetB
                chkStreetAB.Checked = .AddressStreetAB
                chkCSZ.Checked = .AddressCSZ
                chkCity.Checked = .AddressCity
                chkState.Checked = .AddressState
                chkZip.Checked = .AddressZip
                chkCountry.Checked = .AddressCountry
                chkCounty.Checked = .AddressCounty
                chkConvertState.Checked = .AddressConvertStateTo2Letters

                sptPhone.Value = CDec(.PhoneCount)

                sptEmail.Value = CDec(.EmailCount)

                sptWeb.Value = CDec(.WebCount)

                sptCats.Value = CDec(.CategoryCount)
                chkNotes.Checked = .PublicNotes
                chkMyNotes.Checked = .PrivateNotes

            End With 'uExportSettings

            ' Nothing, as passed by btnDefault_Click, unchecks every field; otherwise an item is
            ' checked when its ItemKey is found in the saved selection.
            If uExportCustomFields Is Nothing Then
                For i = 0 To lstCustom.Items.Count - 1
                    lstCustom.SetItemChecked(i, False)
                Next
            Else
                For i = 0 To lstCustom.Items.Count - 1
                    Dim oItem As AccListBoxItem = CType(lstCustom.Items(i), AccListBoxItem)
                    lstCustom.SetItemChecked(i, uExportCustomFields.IsValueInSelection(oItem.ItemKey))
                Next
            End If

        Catch ex As Exception
            iReply = -101
            sMsg = "Error copying settings from the form: " & ex.ToString()
        End Try

        If iReply <> 0 Then
            msErrorDescription = sMsg
        End If

        Return iReply
    End Function

    ''' <summary>
    ''' Writes the control values into the working settings and rebuilds mExportCustomFields. It
    ''' returns 0, or -101 with the text in sError. The edits reach mExportSettings only while
    ''' uExportSettings refers to that same object, which SaveSettings relies on when it compares
    ''' and sends it.
    ''' </summary>
    Private Function myCopySettingsFromForm(ByRef sError As String) As Integer
        Dim iReply As Integer
        Dim uExportSettings As DorvaZa.Options.ContactExportSettingsEx
        Const cProcName As String = "frmExportAddressListApi.myCopySettingsFromForm"

        Try
            sError = ""
            uExportSettings = mExportSettings

            With uExportSettings

                ' File format
                Select Case cboExportFormat.SelectedIndex
                    Case 1 'tab delimited w/o Header
                        .Header = False
                        .SetFileFormatToTab()
                    Case 2 'comma delimited w/Header
                        .Header = True
                        .SetFileFormatToCSV()
                    Case 3 'comma delimited
                        .Header = False
                        .SetFileFormatToCSV()
                    Case 4 'Accelerator Text
                        .Header = True
                        .SetFileFormatToAccText()
                    Case Else 'tab delimited w/Header
                        .Header = True
                        .SetFileFormatToTab()
                End Select

                .NameTitle = chkNameTitle.Checked
                .NameFirst = chkNameFirst.Checked
                .NameMiddle = chkNameMiddle.Checked
                .NameLast = chkNameLast.Checked
                .NamePost = chkNamePost.Checked
                .NameNick = chkNameNick.Checked
                .NameCompany = chkNameCompany.Checked
                .NameFirstLast = chkNameFirstLast.Checked
                .NameLastFirst = chkNameLastFirst.Checked
                .NameFull = chkNameFull.Checked

                ' CInt rounds the spinner's Decimal value to the nearest integer for the count
                ' properties.
                .AddressCount = CInt(sptAddress.Value)
                .AddressType = chkDataType.Checked
                .AddressPosition = chkPosition.Checked
                .AddressCompany = chkCompany.Checked
                .AddressDept = chkDept.Checked
                .AddressStreetA = chkStreetA.Checked
                .AddressStreetB = chkStreetB.Checked
                .AddressStreetAB = chkStreetAB.Checked
                .AddressCSZ = chkCSZ.Checked
                .AddressCity = chkCity.Checked
                .AddressState = chkState.Checked
                .AddressZip = chkZip.Checked
                .AddressCountry = chkCountry.Checked
                .AddressCounty = chkCounty.Checked
                .AddressConvertStateTo2Letters = chkConvertState.Checked

                .PhoneCount = CInt(sptPhone.Value)

                .EmailCount = CInt(sptEmail.Value)

                .WebCount = CInt(sptWeb.Value)

                .CategoryCount = CInt(sptCats.Value)
                .PublicNotes = chkNotes.Checked
                .PrivateNotes = chkMyNotes.Checked

            End With 'uExportSettings

            ' The selection is cleared and rebuilt, so unchecked items drop out. Example: with
            ' items 0 and 2 checked, the selection ends up holding exactly those two ItemKeys.
            mExportCustomFields.ClearSelection()
            For i = 0 To lstCustom.Items.Count - 1
                Dim oItem As AccListBoxItem = CType(lstCustom.Items(i), AccListBoxItem)
                If lstCustom.GetItemChecked(i) Then
                    mExportCustomFields.SelectionAdd(oItem.ItemKey, -1)
                End If
            Next

        Catch ex As Exception
            iReply = -101
            sError = "Error copying settings from the form: " & ex.ToString()
        End Try

        Return iReply
    End Function

    ''' <summary>
    ''' Public entry that loads everything and fills the form. Each step runs only while iReply is
    ''' still 0, so the first failure skips the rest and the function returns -101.
    ''' msErrorDescription is overwritten only when a non-blank message exists. A Nothing result
    ''' from GetContactExportOptions with an empty sMsg therefore leaves the earlier text in place.
    ''' </summary>
    Public Function SetupForm() As Integer
        Dim iReply As Integer
        Dim sMsg As String

        Const cProcName As String = "frmExportAddressListApi.SetupForm"

        sMsg = ""

        Try

            ' Reset so a reused form instance does not report an earlier start.
            mbStarted = False

            Icon = My.Resources.ico101


            Dim uResult As DorvaZa.Options.ContactExportGetResult
            uResult = ApiOptions.GetContactExportOptions(sMsg)
            If uResult Is Nothing Then
                iReply = -101
            Else
                ' Three separate instances are built from the result, so editing the working
                ' settings leaves the baseline and defaults as loaded.
                mExportSettings = New DorvaZa.Options.ContactExportSettingsEx(uResult.Settings)
                mExportSettingsOld = New DorvaZa.Options.ContactExportSettingsEx(uResult.Settings)
                mExportDefaultSettings = New DorvaZa.Options.ContactExportSettingsEx(uResult.DefaultSettings)
            End If

            If iReply = 0 Then
                Dim uRequest As New DorvaZa.FieldList.CustomViewListRequest With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id
                }
                ' DoAction returning 0 means success; otherwise the HTTP error message becomes the
                ' failure text.
                Dim oClient = New OaApiClient.FieldList.CustomViewList(ApiHttpClient.gApiHttpClient)
                If oClient.DoAction(uRequest) = 0 Then
                    Dim uRes As CustomViewListResult = oClient.ResultObject
                    mCustomFields = uRes.AllFields
                Else
                    iReply = -101
                    sMsg = oClient.HttpError.Message
                End If
            End If

            If iReply = 0 Then
                'Get the ExportCustomFields list
                mExportCustomFields = New DorvaZa.ListItems.ListItemsEx
                Dim uRequest1 As New DorvaZa.ListItems.GetListRequest With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .Key = New DorvaZa.ListItems.ListKey With {
                        .UserID = "{00000000-0000-0000-0000-000000000000}",
                        .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.ExportCustomFields
                    }
                }
                ' Fetches the saved field selection; only its Selection is kept, and on failure
                ' the message is prefixed with the list name.
                Dim oClient1 = New OaApiClient.ListItems.GetList(ApiHttpClient.gApiHttpClient)
                If oClient1.DoAction(uRequest1) = 0 Then
                    Dim uRes As DorvaZa.ListItems.GetListResult = oClient1.ResultObject
                    mExportCustomFields.Selection = uRes.Selection
                Else
                    iReply = -101
                    sMsg = "Unable to get the ExportCustomFields list." & Environment.NewLine & Environment.NewLine & oClient1.HttpError.Message
                End If
            End If


            If iReply = 0 Then

                ' Item order must match the index mapping in both copy methods: 0 tab with header,
                ' 1 tab, 2 CSV with header, 3 CSV, 4 accelerator text.
                With cboExportFormat
                    .Items.Clear()
                    .Items.Add("Tab Separated - with header")
                    .Items.Add("Tab Separated - no header")
                    .Items.Add("Comma (CSV) Separated - with header")
                    .Items.Add("Comma (CSV) Separated - no header")
                    .Items.Add("Accelerator Text Format (includes header)")
                    .SelectedIndex = 0
                End With 'cboExportFormat

                lstCustom.Items.Clear()
                ' Each item is built from FieldName and FieldID; the ItemKey read back from these
                ' items is what is matched against and stored in the selection.
                For Each oCustomField In mCustomFields
                    lstCustom.Items.Add(New AccListBoxItem(oCustomField.FieldName, oCustomField.FieldID))
                Next oCustomField

                ' With no custom fields, the list and both selection buttons are hidden and the
                ' label explains why.
                Dim bShowCustom As Boolean = (lstCustom.Items.Count > 0)
                If Not bShowCustom Then
                    lblCustom.Text = "There are no Custom Fields available to select."
                End If
                lstCustom.Visible = bShowCustom
                cmdSelectAll.Visible = bShowCustom
                cmdClearAll.Visible = bShowCustom

            End If

            If iReply = 0 Then
                ' Runs last because the checked state can only be applied once lstCustom and the
                ' format combo hold their items.
                iReply = myCopySettingsToForm(mExportSettings, mExportCustomFields)
            End If

        Catch ex As Exception
            iReply = -101
            sMsg = "Error setting up the form: " & ex.ToString()
        End Try

        If iReply <> 0 Then
            If Not String.IsNullOrWhiteSpace(sMsg) Then
                msErrorDescription = sMsg
            End If
        End If

        Return iReply
    End Function

    ''' <summary>
    ''' Restores the defaults with every custom field unchecked; the return value is ignored, so a
    ''' failure shows up only in msErrorDescription.
    ''' </summary>
    Private Sub btnDefault_Click(sender As Object, e As EventArgs) Handles btnDefault.Click
        myCopySettingsToForm(mExportDefaultSettings, Nothing)
    End Sub

    ''' <summary>
    ''' Runs three steps in order: the form into the settings, the settings save, then the field
    ''' list save. Any failure shows a message box and keeps the form open.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
        Dim sError As String = Nothing

        Try

            ' AndAlso stops at the first non-zero result, so nothing is sent when copying the form
            ' values failed.
            If myCopySettingsFromForm(sError) = 0 AndAlso SaveSettings(sError) = 0 Then

                'Save the ExportCustomFields list
                Dim uRequest As New DorvaZa.ListItems.SaveListRequest With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .Key = New DorvaZa.ListItems.ListKey With {
                        .UserID = "{00000000-0000-0000-0000-000000000000}",
                        .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.ExportCustomFields
                    },
                    .Selection = mExportCustomFields.Selection
                }
                Dim oClient = New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
                If oClient.DoAction(uRequest) = 0 Then
                    ' Started becomes True only after the field list is saved as well.
                    mbStarted = True
                    Me.Hide()
                Else
                    sError = "Unable to save the ExportCustomFields list." & Environment.NewLine & Environment.NewLine & oClient.HttpError.Message
                End If

            End If

        Catch ex As Exception
            sError = "Start failed: " & ex.ToString()
        End Try

        ' An empty sError means every step succeeded; on success SaveSettings has already reset it
        ' to an empty string.
        If Not String.IsNullOrEmpty(sError) Then
            oaMsgBox(Me, sError, "")
        End If

    End Sub

    ''' <summary>
    ''' Saves the working settings only when they differ from the baseline. It returns 0 on success
    ''' or no change, -102 when the call succeeds but permission is denied, -101 on an HTTP failure,
    ''' and -103 on an exception.
    ''' </summary>
    Private Function SaveSettings(ByRef sError As String) As Integer
        Dim iReply As Integer
        Const cProcName As String = "frmExportAddressListApi.SaveSettings"

        Try

            sError = ""

            ' Unchanged settings make no network call and return 0 with sError already cleared.
            If mExportSettings.IsEqual(mExportSettingsOld) Then
                'nothing to save
                Return 0
            End If

            'Save the changed settings
            Dim uRequest As New DorvaZa.Options.ContactExportSaveRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .Settings = mExportSettings
            }
            Dim oClient = New OaApiClient.Options.ContactExportSave(ApiHttpClient.gApiHttpClient)
            If oClient.DoAction(uRequest) = 0 Then
                If oClient.ResultObject.PermissionDenied Then
                    iReply = -102
                    sError = "Unable to save the Export Settings." & Environment.NewLine & Environment.NewLine & "Permission denied"
                End If
            Else
                iReply = -101
                sError = "Unable to save the Export Settings." & Environment.NewLine & Environment.NewLine & oClient.HttpError.Message
            End If


        Catch ex As Exception
            sError = "Start failed: " & ex.ToString()
            iReply = -103
        End Try
        Return iReply
    End Function

    ''' <summary>
    ''' Fetches export logs into cboLogs; errors are written into txtLogDetail instead of a message
    ''' box. The list and detail are cleared first, so a failed fetch leaves an empty combo.
    ''' </summary>
    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        Dim iReply As Integer
        Const cProcName As String = "frmExportAddressListApi.btnGet_Click"
        Dim sError As String = ""

        Try

            cboLogs.Items.Clear()
            txtLogDetail.Text = ""
            mLogs = Nothing

            Dim uResult As DorvaZa.BigHeader.GetExportListResult
            uResult = ApiBigHeader.GetExportLogs(Not chkGetAll.Checked, Nothing, sError)
            If uResult Is Nothing Then
                iReply = -101
            ElseIf uResult.PermissionDenied Then
                iReply = -102
                sError = "Permission denied"
            Else
                mLogs = uResult.BigHeaders
            End If
            ' Ensures mLogs is a list, so the Count check below and later use never meet Nothing.
            If mLogs Is Nothing Then
                mLogs = New List(Of DorvaZa.BigHeader.BigHeaderItem)
            End If
            ' A successful call that returns no logs is still treated as an error, with a message
            ' for the user.
            If iReply = 0 AndAlso mLogs.Count = 0 Then
                sError = "No export logs exist"
                iReply = -101
            End If
            If iReply = 0 Then
                For Each item In mLogs
                    ' Each entry shows its creation time in local time and its owner's name; the
                    ' detail shown later is read from the item's ItemDescription.
                    cboLogs.Items.Add(New AccListBoxItem(item.CreateUTCDate.ToLocalTime.ToString & " by " & item.OwnerName, item.RecordID, item.ItemValue))
                Next
                ' Selecting the first entry raises SelectedIndexChanged, which fills txtLogDetail.
                cboLogs.SelectedIndex = 0
            End If

        Catch ex As Exception
            sError = ex.ToString
        End Try

        If Not String.IsNullOrWhiteSpace(sError) Then
            txtLogDetail.Text = sError
        End If


    End Sub

    ''' <summary>
    ''' Shows the selected log's text up to the "&lt;data" marker. For "Exported 5 rows&lt;data ..."
    ''' the detail becomes "Exported 5 rows". When the marker is missing (-1) or at the start (0),
    ''' the whole string is shown. Exceptions are ignored, for example when the combo is cleared and
    ''' SelectedItem is Nothing.
    ''' </summary>
    Private Sub cboLogs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLogs.SelectedIndexChanged
        Try

            Dim s As String = CType(cboLogs.SelectedItem, AccListBoxItem).ItemDescription
            Dim index As Integer = s.IndexOf("<data")
            If index > 0 Then
                txtLogDetail.Text = s.Substring(0, index)
            Else
                txtLogDetail.Text = s
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Clears the clipboard first, so a blank detail leaves it empty. Otherwise it copies the combo
    ''' text, a blank line and the detail, or just the detail when the combo text is blank.
    ''' </summary>
    Private Sub btnCopyLog_Click(sender As Object, e As EventArgs) Handles btnCopyLog.Click

        Try
            Dim sDetail As String = txtLogDetail.Text
            My.Computer.Clipboard.Clear()

            If String.IsNullOrWhiteSpace(sDetail) Then
                Return
            End If

            Dim s As String = cboLogs.Text
            If String.IsNullOrWhiteSpace(s) Then
                s = ""
            Else
                s &= Environment.NewLine & Environment.NewLine
            End If
            My.Computer.Clipboard.SetText(s & sDetail)

        Catch ex As Exception

        End Try

    End Sub
End Class
End Namespace
