' Runs a modal options dialog for producing documents from a chosen document format. SetupForm
' takes a settings object, loads the available formats, fetches the closing-name and
' return-address lists from the API in one request, fills the date patterns and then copies the
' saved settings into the controls. SetupForm must run before the form is shown, because the other
' methods read the fields it fills. On Done the controls are copied back into the settings and a
' second modal dialog collects merge options; IsSave turns true only when both steps succeed.
' Errors travel as negative integer codes, with their text kept in ErrorDescription.
Imports DorvaZa

Namespace QUAVABEX
Public Class frmAccForm

	Private mbIsSave As Boolean
	Private msErrorDescription As String
	''' <summary>
	''' Settings object given to SetupForm; its values fill the controls on setup and are
	''' overwritten from the controls by CopySettingsFromForm.
	''' </summary>
	Private mFormSettings As AccMenu.FormSettingsEx
	Private mbUseReturnAddress As Boolean
	''' <summary>
	''' Description that identifies the chosen return address within mReturnAddress; it is empty
	''' when none is chosen.
	''' </summary>
	Private msReturnAddressDesc As String
	''' <summary>
	''' Format list whose positions are the ItemData values carried by the cboDocFormat items.
	''' </summary>
	Private mDocFormats As AccMenuFormFormats
	Private mReturnAddress As ListItems.ReturnAddressEx
	Private mSalesmanNames As ListItems.ListItemsEx
	''' <summary>
	''' Number of filled slots at the start of msDates, which are the patterns behind the cboDate
	''' items in the same order.
	''' </summary>
	Private mlDateCount As Integer
	Private msDates() As String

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
	''' The tooltip mirrors the chosen format's text, and the track text follows the format when the
	''' copy option is checked.
	''' </summary>
	Private Sub cboDocFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDocFormat.SelectedIndexChanged
		On Error Resume Next
		ToolTip1.SetToolTip(cboDocFormat, cboDocFormat.Text)
		CopyToLog()
	End Sub

	Private Sub CopyToLog()
		On Error Resume Next
		If chkCopyToLog.Checked = True Then
			txtTrack.Text = cboDocFormat.Text
		End If
	End Sub

	Private Sub chkCopyToLog_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCopyToLog.CheckStateChanged
		On Error Resume Next
		' The Visible check stops copying while setup sets the checkbox, so the saved track text
		' is not replaced by the format name before the form is shown.
		If Me.Visible = True Then CopyToLog()
	End Sub

	Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		mbIsSave = False
		Me.Hide()
	End Sub

	Private Sub cmdCopyFormatToLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCopyFormatToLog.Click
		On Error Resume Next
		txtTrack.Text = cboDocFormat.Text
	End Sub

	Private Sub cmdDone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDone.Click
		On Error Resume Next
		Dim lErr As Integer
		Dim sMsg As String = ""
		msErrorDescription = ""
		mbIsSave = False
		Cursor.Current = Cursors.WaitCursor

		If lErr = 0 Then
			Dim lIndex As Integer = cboDocFormat.SelectedIndex
			' Or evaluates both sides; the count check also rejects any selection when the format
			' list is empty.
			If lIndex < 0 Or lIndex >= mDocFormats.Count Then
				lErr = -831
				sMsg = "You must select a document format."
			End If
		End If

		If lErr = 0 Then
			' The controls are copied into mFormSettings here, before the merge dialog, so those
			' values stay in mFormSettings even if the merge dialog is then cancelled.
			lErr = CopySettingsFromForm()
			If lErr <> 0 Then
				sMsg = "Unable to retrieve the form selections. " & msErrorDescription
			End If
		End If

		If lErr = 0 Then
			Dim uOptions As New AccMenuMergeOptions
			With mFormSettings
				uOptions.NoPrinterDefault = .NoPrinterDefault
				uOptions.NoPrinterOther = .NoPrinterOther
				uOptions.CanEmailAsAttachment = .CanEmailAsAttachment
				uOptions.CanEmailMerge = .CanEmailMerge
				uOptions.CanEmailSubject = .CanEmailSubject
				uOptions.EmailAsAttachment = .EmailAsAttachment
				uOptions.EmailSubject = .EmailSubject
				uOptions.IsQuick = .IsQuick
				uOptions.PrinterDeviceName = .PrinterDeviceName
				uOptions.TotalContactCount = .TotalContactCount
				uOptions.RangeIsSelect = .RangeIsSelect
				uOptions.RangeStart = .RangeStart
				uOptions.RangeEnd = .RangeEnd
				uOptions.RangeSize = .RangeSize
				uOptions.SendOutputTo = .SendOutputTo
			End With

			' The merge dialog works on uOptions, which holds copies of the relevant fields, so
			' mFormSettings takes values back only after OK.
			Using frm As New frmAccMergeOptions
				With frm
					lErr = .SetupForm(uOptions)
					If lErr = 0 Then
						Cursor.Current = Cursors.Default
						.ShowDialog(Me)
						Cursor.Current = Cursors.WaitCursor
						If .IsOK = False Then
							' A code of -841 marks a cancelled merge dialog; because no message is
							' set, the form stays open and only refocuses the format list.
							lErr = -841
						End If
					Else
						sMsg = "Unable to display the merge options. " & .ErrorDescription
					End If
				End With
			End Using

			If lErr = 0 Then
				With mFormSettings
					.SendOutputTo = uOptions.SendOutputTo
					' Email fields are taken back only for email output, and the printer name only
					' for another printer, so choices made on the unused path are dropped; the
					' range fields are always taken.
					If .IsSendOutputToEmail = True Then
						.EmailAsAttachment = uOptions.EmailAsAttachment
						.EmailSubject = uOptions.EmailSubject
					ElseIf .IsSendOutputToOtherPrinter = True Then
						.PrinterDeviceName = uOptions.PrinterDeviceName
					End If
					.RangeIsSelect = uOptions.RangeIsSelect
					.RangeStart = uOptions.RangeStart
					.RangeEnd = uOptions.RangeEnd
					.RangeSize = uOptions.RangeSize
				End With
			End If
		End If

		If lErr = 0 Then
			mbIsSave = True
			' Hiding rather than closing leaves the instance intact, so IsSave can still be read
			' afterwards.
			Me.Hide()
		Else
			If sMsg.Length > 0 Then
				oaMsgBox(Me, sMsg, "")
			End If
			cboDocFormat.Focus()
			Cursor.Current = Cursors.Default
		End If
	End Sub

	Public Function SetupForm(ByVal uFormSettings As AccMenu.FormSettingsEx) As Integer
		' Each step runs only while lErr is 0, and the order matters: GetListItems fills the lists
		' that the salesman loader and the return-address setup read, and myLoadDates fills
		' msDates before the saved date format is matched.
		On Error GoTo L1
		Dim lErr As Integer
		Dim sErr As String = ""
		mbIsSave = False
		mFormSettings = uFormSettings

		If lErr = 0 Then
			Me.Icon = My.Resources.ico101
			If mFormSettings.IsQuick = True Then
				Me.Text = "Quick Form Options"
			Else
				Me.Text = "Multiple Forms Options"
			End If
		End If

		If lErr = 0 Then
			mDocFormats = New AccMenuFormFormats
			With mDocFormats
				.WordProcessor = mFormSettings.WordProcessor
				lErr = .LoadFormats
				If lErr <> 0 Then
					msErrorDescription = .ErrorDescription
				End If
			End With
		End If


		If lErr = 0 Then lErr = GetListItems()

		If lErr = 0 Then lErr = myLoadDocFormats()

		If lErr = 0 Then lErr = myLoadSalesmanNames()

		If lErr = 0 Then lErr = myLoadDates()

		If lErr = 0 Then lErr = myCopySettingsToForm()

L0:
		On Error Resume Next
		If lErr <> 0 Then
			msErrorDescription = "Unable to setup the Form Options. " & msErrorDescription
		End If

		Return lErr
' Any raised error records its text with the error number in hex, so error 13 appears as "(D)";
' the code becomes -2115, and L0 then adds the setup prefix.
L1:
		Dim lEr As Integer = Err.Number
		sErr = Err.Description
		msErrorDescription = sErr & " (" & Hex(lEr) & ")"
		lErr = -2115
		Resume L0
	End Function

	Private Function myLoadDocFormats() As Integer
		On Error GoTo L1
		Dim lErr As Integer
		Dim sErr As String
		Dim sDesc As String
		Dim i As Integer

		With cboDocFormat
			.Items.Clear()
			For i = 0 To mDocFormats.Count - 1
				sDesc = mDocFormats.DocDesc(i)
				' Each item keeps its mDocFormats position as ItemData, so later lookups go
				' through ItemData rather than the combo index.
				.Items.Add(New AccListBoxItem(sDesc, i))
			Next i
		End With

L0:
		On Error Resume Next
		If lErr <> 0 Then
			msErrorDescription = "Unable to load the Form DocFormat list. " & msErrorDescription
		End If
		Return lErr
L1:
		Dim lEr As Integer = Err.Number
		sErr = Err.Description
		msErrorDescription = sErr & " (" & Hex(lEr) & ")"
		lErr = -7201
		Resume L0
	End Function

	Private Function myLoadSalesmanNames() As Integer
		On Error GoTo L1
		Dim lErr As Integer
		Dim sErr As String
		Dim sName As String
		Dim i As Integer

		With cboSalesmanName
			.Items.Clear()
			For i = 0 To mSalesmanNames.Selection.Count - 1
				sName = mSalesmanNames.Selection(i)
				.Items.Add(New AccListBoxItem(sName, i))
			Next i
		End With

L0:
		On Error Resume Next
		If lErr <> 0 Then
			msErrorDescription = "Unable to load the Form Names list. " & msErrorDescription
		End If
		Return lErr
L1:
		Dim lEr As Integer = Err.Number
		sErr = Err.Description
		msErrorDescription = sErr & " (" & Hex(lEr) & ")"
		lErr = -7104
		Resume L0
	End Function

	Private Function myLoadDates() As Integer
		On Error Resume Next
		Dim dtToday As Date
		Dim i As Integer
		mlDateCount = 0

		' There is room for 51 patterns; the 16 filled below leave mlDateCount at 16, and the
		' slots after them are never shown.
		ReDim msDates(50)

		i = 0 : msDates(i) = "MMMM d, yyyy" ' September 16, 2021
		i = i + 1 : msDates(i) = "M/d/yy" ' 9/16/21
		i = i + 1 : msDates(i) = "MM/dd/yy" ' 09/16/21
		i = i + 1 : msDates(i) = "MM-dd-yy" ' 09-16-21
		i = i + 1 : msDates(i) = "MMM-yy" ' Sep-21
		i = i + 1 : msDates(i) = "MMM-yyyy" ' Sep-2021
		i = i + 1 : msDates(i) = "MMM-dd-yy" ' Sep-16-21

		i = i + 1 : msDates(i) = "dddd, MMMM d, yyyy" ' Thursday, September 16, 2021
		i = i + 1 : msDates(i) = "ddd, MMM d, yyyy" ' Thu, Sep 16, 2021
		i = i + 1 : msDates(i) = "ddd MMM-dd-yy" ' Thu Sep-16-21
		i = i + 1 : msDates(i) = "ddd M/d/yy" ' Thu 9/16/21

		i = i + 1 : msDates(i) = "d MMMM yyyy" ' 16 September 2021
		i = i + 1 : msDates(i) = "dd-MM-yy" ' 16-09-21
		i = i + 1 : msDates(i) = "dd-MMM-yy" ' 16-Sep-21

		i = i + 1 : msDates(i) = "yy-MM-dd" ' 21-09-16
		i = i + 1 : msDates(i) = "yy-MMM-dd" ' 21-Sep-16

		' i held the last filled index, so adding one gives the count.
		i = i + 1 : mlDateCount = i

		dtToday = Now
		With cboDate
			.Items.Clear()
			For i = 0 To mlDateCount - 1
				' Each pattern is shown as today's date rendered with it, so combo item i stands
				' for msDates(i).
				.Items.Add(dtToday.ToString(msDates(i)))
			Next i
		End With

		Return 0
	End Function

	Private Function myCopySettingsToForm() As Integer
		On Error Resume Next
		Dim i As Integer
		Dim lFormat As Integer
		Dim sDate As String
		Dim sDocAndFile As String = ""
		Dim uItem As AccListBoxItem
		With mFormSettings
			lFormat = 0
			sDocAndFile = .DocPathAndFile
			If sDocAndFile.Length > 0 Then
				' An unknown file or an out-of-range result falls back to format 0; with no saved
				' file, format 0 is used too.
				lFormat = mDocFormats.IndexOfFile(sDocAndFile)
				If lFormat < 0 Or lFormat >= cboDocFormat.Items.Count Then
					lFormat = 0
				End If
			End If

			' CAUTION: lFormat is the index into the cboDocFormat list and is
			'          NOT the mDocFormats list index. They do not necessarily
			'          match for all users.
			For i = 0 To cboDocFormat.Items.Count - 1
				uItem = cboDocFormat.Items(i)
				If uItem.ItemData = lFormat Then
					cboDocFormat.SelectedIndex = i
					Exit For
				End If
			Next i

			' The saved pattern is rendered with today's date and then matched by text. A saved
			' pattern found in msDates is then selected by its own index, because patterns can
			' render alike today: on 10/16/21, "M/d/yy" and "MM/dd/yy" both give "10/16/21".
			sDate = .DateFormat
			If sDate.Length > 0 Then
				Dim dtToday As Date = Now
				sDate = dtToday.ToString(sDate)
			End If
			cboDate.Text = sDate
			' Text that matches no item stays as free text, with no item selected.
			mySetComboBoxIndex(cboDate)
			Dim lDate As Integer = Array.IndexOf(msDates, .DateFormat)
			' The bound keeps matches within the 16 filled patterns, so the unused slots beyond
			' mlDateCount are never picked.
			If lDate >= 0 And lDate < mlDateCount Then cboDate.SelectedIndex = lDate

			cboSalesmanName.Text = .SalesmanName
			mySetComboBoxIndex(cboSalesmanName)

			mbUseReturnAddress = .UseReturnAddress
			msReturnAddressDesc = .ReturnAddressDesc
			' mySetupRetAddr reads mReturnAddress, which GetListItems must already have filled.
			mySetupRetAddr()

			chkUsePostalReg.Checked = .UsePostalReg
			chkUseBarCode.Checked = .UseBarcode

			' With the contact log disabled, the log controls are hidden and cleared, so
			' CopySettingsFromForm stores them as unchecked and empty.
			If gFeatureStatus.IsDisableContactLog = True Then
				fraTrack.Visible = False
				chkCopyToLog.Visible = False
				chkLogTrack.Visible = False
				chkCopyToLog.Checked = False
				chkLogTrack.Checked = False
				txtTrack.Text = ""
			Else
				chkCopyToLog.Checked = .IsCopyToLog
				chkLogTrack.Checked = .IsTrackLog
				' The track text is set last, so the saved value wins over any copy made by the
				' format selection changing earlier in setup.
				txtTrack.Text = .TrackText
			End If
		End With

		Return 0
	End Function

	''' <summary>
	''' The match is an exact, case-sensitive comparison with each item's ToString, and the first
	''' match wins; empty text leaves the current selection unchanged.
	''' </summary>
	Private Sub mySetComboBoxIndex(ByRef cbo As ComboBox)
		On Error Resume Next
		' The user enters a free form text. After the OK button is clicked
		' a drop down is populated on the form. We want to set the drop down
		' index to match the text.
		Dim i As Integer
		With cbo
			If .Text.Length > 0 Then
				For i = 0 To .Items.Count - 1
					If .Text = .Items(i).ToString Then
						.SelectedIndex = i
						Exit For
					End If
				Next i
			End If
		End With
	End Sub

	Private Sub mySetupRetAddr()
		On Error Resume Next
		Dim i As Integer
		chkUseReturnAddress.Checked = mbUseReturnAddress
		With mReturnAddress
			' The address is looked up by its description; if the description is not in the list,
			' the box is cleared while the checkbox still follows mbUseReturnAddress.
			If .IsDescInSelection(msReturnAddressDesc, i) = True Then
				txtReturnAddress.Text = .SelectionAddress(i)
			Else
				txtReturnAddress.Text = ""
			End If
		End With
	End Sub

	Public Function CopySettingsFromForm() As Integer
		On Error GoTo L1
		Dim lErr As Integer

		Dim i As Integer
		i = cboDocFormat.SelectedIndex
		If i >= 0 And i < cboDocFormat.Items.Count Then
			Dim uItem As AccListBoxItem = cboDocFormat.SelectedItem
			' A valid combo index is turned into its mDocFormats position; with no selection, i
			' stays -1 and fails the next check with -831.
			i = uItem.ItemData
		End If
		If i >= 0 And i < mDocFormats.Count Then
			mFormSettings.DocPathAndFile = mDocFormats.DocPathAndFile(i)
		Else
			lErr = -831
			msErrorDescription = "No document format selected."
		End If

		If lErr = 0 Then
			With mFormSettings
				i = cboDate.SelectedIndex
				' A typed date that matches no item saves the first pattern as DateFormat, while
				' DateFormatValue keeps the typed text.
				If i >= 0 And i < mlDateCount Then
					.DateFormat = msDates(i)
				Else
					.DateFormat = msDates(0)
				End If
				.DateFormatValue = cboDate.Text
				.SalesmanName = cboSalesmanName.Text
				.UseReturnAddress = chkUseReturnAddress.Checked
				' The address text is saved only while the checkbox is checked, but the
				' description is saved either way.
				If .UseReturnAddress = True Then
					.ReturnAddressValue = txtReturnAddress.Text
				Else
					.ReturnAddressValue = ""
				End If
				.ReturnAddressDesc = msReturnAddressDesc
				.UsePostalReg = chkUsePostalReg.Checked
				.UseBarcode = chkUseBarCode.Checked
				.IsCopyToLog = chkCopyToLog.Checked
				.IsTrackLog = chkLogTrack.Checked
				.TrackText = txtTrack.Text
			End With
		End If

L0:
		On Error Resume Next
		Return lErr
L1:
		' Any raised error becomes code -923 with the raw error text.
		msErrorDescription = Err.Description
		lErr = -923
		Resume L0
	End Function


	Private Sub cmdEditSalesmanNames_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEditSalesmanNames.Click
		' PURPOSE: this procedure will be triggered to let you edit the list of
		'          closing names that appear on the drop-down menu in step 3 on
		'          this form.
		On Error Resume Next
		Const sTITLE As String = "Form Closing Name"
		Dim sCloser As String = ""

		Using frm As New frmAccDataListNew
			With frm
				If .SetupForm(sTITLE, mSalesmanNames.Selection, Nothing) = 0 Then
					.ShowDialog(Me)
					If .IsSave = True Then
						' The edited list is used locally even if the save below fails, because a
						' failed save only shows a message.
						mSalesmanNames.Selection = .NewDataList

						Dim vSave As New ListItems.SaveListRequest With {
							.aid = gApiAid,
							.sid = gApiSid,
							.tzid = TimeZoneInfo.Local.Id,
							.Key = New ListItems.ListKey With {
								.UserID = gApiUid,
								.ListType = ListItems.ListKey.ListType_Enum.AccMenuFormSalesmanNames
								},
							.Selection = mSalesmanNames.Selection
						}
						Dim saveClient As New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
						If saveClient.DoAction(vSave) <> 0 Then
							oaMsgBox(Me, "Unable to save the list." & Environment.NewLine & Environment.NewLine &
								saveClient.HttpError.Message, "")
						End If

						' Reloading the combo clears its text, so the current name is kept,
						' restored and matched against the new list.
						sCloser = cboSalesmanName.Text
						myLoadSalesmanNames()
						cboSalesmanName.Text = sCloser
						mySetComboBoxIndex(cboSalesmanName)
					End If
				Else
					oaMsgBox(Me, .ErrorDescription, "")
				End If
			End With
		End Using
	End Sub

	Private Sub cmdEditRetAddr_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEditRetAddr.Click
		' PURPOSE: this procedure will be executed to let the user modify their
		'          return address by pressing the 'edit' button next to the
		'          text box control which will display their name and address.

		On Error Resume Next
		Dim i As Integer = 0

		With mReturnAddress
			' The current description is looked up first, so the dialog can open on that entry.
			.IsDescInSelection(msReturnAddressDesc, i)

			Using frm As New frmRetAddr1Api
				With frm
					.SetupForm(mReturnAddress, i, True)
					.ShowDialog(Me)
					If .IsOK = True Then
						msReturnAddressDesc = .SelectedDescription
						mbUseReturnAddress = True
						mySetupRetAddr()
					ElseIf mReturnAddress.IsDescInSelection(msReturnAddressDesc, i) = True Then
						mbUseReturnAddress = True
						msReturnAddressDesc = mReturnAddress(i)
						mySetupRetAddr()
					Else
						mbUseReturnAddress = False
						msReturnAddressDesc = ""
						mySetupRetAddr()
					End If

					.Close()
				End With
			End Using
		End With
	End Sub

	Private Sub txtTrack_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtTrack.Enter
		On Error Resume Next
		' Selecting the whole text on entry lets typing replace it.
		txtTrack.SelectionStart = 0
		txtTrack.SelectionLength = txtTrack.Text.Length
	End Sub


	''' <summary>
	''' Both lists are fetched in one batched request, and success returns the Integer default of 0.
	''' </summary>
	Private Function GetListItems() As Integer
		mReturnAddress = New ListItems.ReturnAddressEx
		mSalesmanNames = New ListItems.ListItemsEx

		Dim vList As New ListItems.GetListsRequest With {
			.aid = gApiAid,
			.sid = gApiSid,
			.tzid = TimeZoneInfo.Local.Id,
			.Requests = New List(Of ListItems.GetListRequest)
		}

		With vList.Requests
			.Add(New ListItems.GetListRequest With {
				.aid = gApiAid,
				.sid = gApiSid,
				.tzid = TimeZoneInfo.Local.Id,
				.Key = New ListItems.ListKey With {
					.UserID = gApiUid,
					.ListType = ListItems.ListKey.ListType_Enum.AccMenuFormSalesmanNames
					}
			})
			.Add(New ListItems.GetListRequest With {
				.aid = gApiAid,
				.sid = gApiSid,
				.tzid = TimeZoneInfo.Local.Id,
				.Key = New ListItems.ListKey With {
					.UserID = gApiUid,
					.ListType = ListItems.ListKey.ListType_Enum.ReturnAddress
					}
			})
		End With

		Dim client As New OaApiClient.ListItems.GetLists(ApiHttpClient.gApiHttpClient)
		' A failed request returns -101 and leaves both lists as the new objects created above.
		If client.DoAction(vList) <> 0 Then
			msErrorDescription = "Unable to get the lists." & Environment.NewLine & Environment.NewLine &
				client.HttpError.Message
			Return -101
		End If

		Dim result As ListItems.GetListsResult = client.ResultObject
		' A Nothing Results makes the comparison Nothing, which If treats as false, so the loop is
		' skipped.
		If result.Results?.Count > 0 Then
			For Each Item In result.Results
				If Item.Key IsNot Nothing Then
					' Results are matched by list type rather than by position, and entries
					' without a key or of any other type are ignored.
					Select Case Item.Key.ListType
						Case ListItems.ListKey.ListType_Enum.AccMenuFormSalesmanNames
							With mSalesmanNames
								.UserID = Item.Key.UserID
								.Selection = Item.Selection
								.CleanList()
							End With

						Case ListItems.ListKey.ListType_Enum.ReturnAddress
							With mReturnAddress
								.UserID = Item.Key.UserID
								.Selection = Item.Selection
								.CleanList()
							End With
					End Select
				End If
			Next
		End If
	End Function

End Class
End Namespace
