' Edits one custom field's properties through the API and sends back only what changed. SetupForm
' checks the ID, GetField fetches the field, and CopyToForm fills the controls. The fetched result
' stays in mField as the baseline. On save, CopyFromForm compares each control with mField and
' sets a Save flag only for the parts that differ. SaveForm calls the API only when some flag is
' set. Dropdown items live in the list box as plain strings, with value and description joined by
' dropSep and split apart again on save. SetupForm must run before any handler, since they all
' read mField.
Option Strict On
Option Explicit On

Imports DorvaZa
Imports DorvaZa.Fields

Namespace QUAVABEX
Public Class EditCustomFieldForm

	''' <summary>
	''' Space plus tab placed between a dropdown value and its description. CopyDropdownsFromForm
	''' splits at the first occurrence: "Red" &amp; dropSep &amp; "Warm" goes back to value "Red",
	''' description "Warm".
	''' </summary>
	Const dropSep As String = " " & vbTab

#Region "General Public Properties"
	''' <summary>
	''' Filled by SetupForm or SaveForm when they return a nonzero code; SaveForm shows it before
	''' hiding.
	''' </summary>
	Public Property ErrorDescription As String
	''' <summary>
	''' True only after the server reports at least one updated part; Cancel, failures and no-change
	''' saves leave it False.
	''' </summary>
	Public Property Saved As Boolean
#End Region

#Region "Setup and Load"
	Dim msFieldID As String
	''' <summary>
	''' Baseline loaded once by SetupForm; CopyFromForm, IsUserItemFound and IsDropdownItemFound
	''' compare the controls against it.
	''' </summary>
	Dim mField As CustomEditGetResult

	''' <summary>
	''' Load object and set values on screen.
	''' </summary>
	''' <param name="sFieldID">Existing Field ID</param>
	''' <returns>Error Code</returns>
	Public Function SetupForm(ByVal sFieldID As String) As Integer

		Try
			Me.Icon = My.Resources.ico101
			ErrorDescription = ""
			Me.Saved = False
			' A bad ID is rejected before any API call, returning -113 with a short message.
			If AccGuidHelper.IsValidGuidAndNotNullGuid(sFieldID, "B") = False Then
				ErrorDescription = "Invalid FieldID"
				Return -113
			Else
				msFieldID = sFieldID
			End If

			' Errors from GetField, including the rethrown HTTP error, land in the Catch below and
			' return -113 with the full exception text.
			mField = GetField(sFieldID)
			CopyToForm()
			Return 0

		Catch ex As Exception
			ErrorDescription = "Unable to Edit Field Properties" _
			& vbNewLine & vbNewLine & ex.ToString
			Return -113

		End Try

	End Function

	''' <summary>
	''' Query the API to get the current field information.
	''' </summary>
	''' <param name="sFieldID">Unique ID of the field.</param>
	Private Function GetField(sFieldID As String) As CustomEditGetResult

		Dim req As CustomEditGetRequest = New CustomEditGetRequest
		Dim resp As CustomEditGetResult
		Dim api As OaApiClient.Fields.CustomEditGet
		Dim iReply As Integer

		req.aid = ApiCredentials.gApiAid
		req.sid = ApiCredentials.gApiSid
		req.tzid = TimeZoneInfo.Local.Id
		req.FieldID = sFieldID
		' Dropdowns, user names, linked users and all users are requested because CopyToForm fills
		' labels and the user list from them.
		req.IncludeDropdowns = True
		req.GetEditUserName = True
		req.GetCreateUserName = True
		req.GetInactiveUserName = True
		req.IncludeAccessUsers = True
		req.IncludeAllUsers = True

		api = New OaApiClient.Fields.CustomEditGet(ApiHttpClient.gApiHttpClient)
		iReply = api.DoAction(req)
		' A nonzero reply is turned into an exception so that SetupForm's Catch reports it.
		If iReply <> 0 Then
			Throw New Exception(api.HttpError.Message)
		End If
		resp = api.ResultObject

		Return resp

	End Function

	Private Sub CopyToForm()

		Dim oField As DorvaZa.Fields.CustomEditGetResult
		Dim dtZ As DateTime

		oField = Me.mField

		' Tabs the field type does not allow are removed. CopyFromForm checks the same Allow
		' flags, so option buttons on removed pages are never read.
		If oField.AllowTextFormat = False Then
			TabControl1.TabPages.Remove(TabPageTextFormat)
		End If
		If oField.AllowDropdown = False Then
			TabControl1.TabPages.Remove(TabPageDropdown)
		End If

		Me.lblFieldName.Text = oField.FieldName
		Me.lblFieldType.Text = oField.FieldType
		Me.lblCreateDate.Text = ""
		Me.lblEditDate.Text = ""

		dtZ = oField.CreateUTCDate.ToLocalTime
		Me.lblCreateDate.Text = dtZ.ToString("D") _
			& " at " & dtZ.ToString("h:mm tt") & vbNewLine _
			& "by " & oField.CreateUserName

		dtZ = oField.EditUTCDate.ToLocalTime
		Me.lblEditDate.Text = dtZ.ToString("D") _
			& " at " & dtZ.ToString("h:mm tt") & vbNewLine _
			& "by " & oField.EditUserName

		Me.chkInactive.Checked = oField.IsInactive
		' The inactive-date labels are only made visible here, when the field is inactive.
		If oField.IsInactive = True Then
			dtZ = oField.InactiveUTCDate.ToLocalTime
			Me.lblInactiveDate.Text = dtZ.ToString("D") _
				& " at " & dtZ.ToString("h:mm tt") & vbNewLine _
				& "by " & oField.InactiveUserName
			Me.lblInactiveDate2.Visible = True
			Me.lblInactiveDate.Visible = True
		End If

		If oField.AllowTextFormat Then
			' Values 1 to 4 select their matching option and anything else selects option 0.
			' CopyFromForm maps back the same way, so a stored 7 reads back as 0 and counts as a
			' change.
			Select Case oField.TextFormat
				Case 1
					optTextFormat1.Checked = True
				Case 2
					optTextFormat2.Checked = True
				Case 3
					optTextFormat3.Checked = True
				Case 4
					optTextFormat4.Checked = True
				Case Else
					optTextFormat0.Checked = True
			End Select
		End If

		If oField.AllowDropdown = True Then
			' If Dropdowns is Nothing, ?.Count gives Nothing, the comparison gives Nothing, and If
			' treats that as False.
			If oField.Dropdowns?.Count > 0 Then
				Dim sItem As String
				For Each ddItem As DorvaZa.Fields.DropdownItem In oField.Dropdowns
					sItem = ddItem.ListValue
					' A blank description adds no separator, so the entry is just the value, such
					' as "Red".
					If String.IsNullOrWhiteSpace(ddItem.Description) = False Then
						sItem &= dropSep & ddItem.Description
					End If
					lstDropdown.Items.Add(sItem)
				Next
				If lstDropdown.Items.Count > 0 Then
					lstDropdown.SelectedIndex = 0
				End If
			End If
		End If

		' PrivateOnly wins when both flags are set; with neither set, option 0 is selected.
		If oField.IsAccessLevel_PrivateOnly = True Then
			optAccess2.Checked = True
		ElseIf oField.IsAccessLevel_PublicReadOnly = True Then
			optAccess1.Checked = True
		Else
			optAccess0.Checked = True
		End If

		' Linked users go in first and are checked. The " (inactive)" suffix changes only the
		' display text, because the key stays the UserID.
		lstAccessUsers.Items.Clear()
		If oField.AccessUsers?.Count > 0 Then
			Dim sName As String
			Dim iNewItem As Integer
			For Each oUser As UserItem In oField.AccessUsers
				If oUser.IsInactive = True Then
					sName = oUser.UserFullName & " (inactive)"
				Else
					sName = oUser.UserFullName
				End If
				iNewItem = lstAccessUsers.Items.Add(New AccListBoxItem(sName, oUser.UserID))
				lstAccessUsers.SetItemChecked(iNewItem, True)
			Next
		End If

		' Active users who are not yet linked are added unchecked. IsUserItemFound checks them
		' against mField.AccessUsers, not against the list box.
		If oField.AllUsers?.Count > 0 Then
			For Each oUser As UserItem In oField.AllUsers
				If oUser.IsInactive = False Then
					If IsUserItemFound(oUser.UserID) = False Then
						lstAccessUsers.Items.Add(New AccListBoxItem(oUser.UserFullName, oUser.UserID))
					End If
				End If
			Next
		End If

		If lstAccessUsers.Items.Count > 0 Then
			lstAccessUsers.SelectedIndex = 0
		End If

		oField = Nothing

	End Sub

#End Region

#Region "Control Events"

	Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click

		' Any runtime error skips to the next statement, so the form still hides.
		On Error Resume Next

		Me.Saved = False
		Me.Hide()

	End Sub

	Private Sub cmdDDAdd_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDDAdd.Click

		On Error Resume Next

		Using frm As New AddFieldDropdownForm
			frm.SetupForm()
			frm.ShowDialog(Me)
			' An item is added only when the dialog saved a non-blank value; value and description
			' are trimmed first.
			If frm.Saved = True _
			AndAlso String.IsNullOrWhiteSpace(frm.DropdownValue) = False Then
				Dim sItem As String
				sItem = frm.DropdownValue.Trim
				If String.IsNullOrWhiteSpace(frm.Description) = False Then
					sItem &= dropSep & frm.Description.Trim
				End If
				lstDropdown.Items.Add(sItem)
			End If
		End Using
		lstDropdown.Focus()

	End Sub

	Private Sub cmdDDDelete_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDDDelete.Click

		On Error Resume Next

		Dim iSelected As Integer
		Dim s As String
		Dim b As Boolean
		iSelected = lstDropdown.SelectedIndex
		' After removal the selection stays at the same index or moves to the new last item.
		' Example: with 3 items, removing index 2 leaves 2 items and selects index 1. Removing the
		' only item gives -1, so no selection is set.
		If iSelected >= 0 AndAlso iSelected < lstDropdown.Items.Count Then
			s = lstDropdown.SelectedItem.ToString
			b = oaMsgBoxYesNo(Me, String.Format("Are you sure you want to remove '{0}'?", s), "", False, False)
			If b = True Then
				lstDropdown.Items.RemoveAt(iSelected)
				If iSelected >= lstDropdown.Items.Count Then
					iSelected = lstDropdown.Items.Count - 1
				End If
				If iSelected >= 0 Then
					lstDropdown.SelectedIndex = iSelected
				End If
			End If
		End If
		lstDropdown.Focus()

	End Sub

	Private Sub cmdDDDeleteAll_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDDDeleteAll.Click

		On Error Resume Next

		Dim b As Boolean
		If lstDropdown.Items.Count > 0 Then
			b = oaMsgBoxYesNo(Me, "Are you sure you want to delete the ALL of the dropdown list items?", "", False, False)
			If b = True Then
				lstDropdown.Items.Clear()
			End If
		End If
		lstDropdown.Focus()

	End Sub

	Private Sub cmdEditName_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdEditName.Click

		On Error Resume Next

		Dim sValue As String = ""
		Dim sCurrentValue As String = lblFieldName.Text
		Dim sEntry As String = ""
		Dim sDesc As String = "Enter a new value for the Field Name:"
		Dim sDef As String = sCurrentValue
		Dim maxlen As Integer = 200
		Dim frmParent As Form = Nothing
		Dim bNew As Boolean

		' Entries are capped at 200 characters. A blank entry keeps the old name, and only the
		' label changes until Save.
		bNew = InBoxNew(sEntry, sDesc, sDef, maxlen, sValue, frmParent, False)
		If bNew Then
			If String.IsNullOrWhiteSpace(sValue) Then
				oaMsgBox(Me, "You must enter a value to make the change.", "")
			Else
				Me.lblFieldName.Text = sValue.Trim
			End If
		End If

	End Sub

	Private Sub cmdSave_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSave.Click

		On Error Resume Next

		' The form hides even after a failed save, once the error has been shown.
		If SaveForm() <> 0 Then
			oaMsgBox(Me, Me.ErrorDescription, "")
		End If
		Me.Hide()

	End Sub

	Private Function SaveForm() As Integer

		Try
			Dim req As CustomEditSaveRequest
			Dim resp As CustomEditSaveResult
			Dim api As OaApiClient.Fields.CustomEditSave
			Dim iReply As Integer

			Me.ErrorDescription = ""
			Me.Saved = False

			req = Me.CopyFromForm()
			If req.SaveFieldName = True _
			OrElse req.SaveInactive = True _
			OrElse req.SaveDropdowns = True _
			OrElse req.SaveTextFormat = True _
			OrElse req.SaveAccessLevel = True _
			OrElse req.SaveAccessUserLinks = True Then
				req.aid = ApiCredentials.gApiAid
				req.sid = ApiCredentials.gApiSid
				req.tzid = TimeZoneInfo.Local.Id
			Else
				' With nothing changed, no API call is made and Saved stays False.
				Return 0
			End If

			api = New OaApiClient.Fields.CustomEditSave(ApiHttpClient.gApiHttpClient)
			iReply = api.DoAction(req)
			If iReply <> 0 Then
				Me.ErrorDescription = api.HttpError.Message
				Return -1001
			End If
			resp = api.ResultObject
			' A denied request returns -1002. Otherwise Saved is set only if some part is reported
			' as updated, so a call that changes nothing returns 0 with Saved False.
			If resp.PermissionDenied = True Then
				Me.ErrorDescription = "Permission to edit the field is denied."
				Return -1002
			ElseIf resp.UpdatedFieldName = True _
			OrElse resp.UpdatedInactive = True _
			OrElse resp.UpdatedDropdowns = True _
			OrElse resp.UpdatedTextFormat = True _
			OrElse resp.UpdatedAccessLevel = True _
			OrElse resp.UpdatedAccessUserLinks = True Then
				Me.Saved = True
			End If

			Return 0

		Catch ex As Exception
			Me.ErrorDescription = ex.ToString
			Return -1001

		End Try

	End Function

	Private Function CopyFromForm() As DorvaZa.Fields.CustomEditSaveRequest

		Dim req As New DorvaZa.Fields.CustomEditSaveRequest
		Dim items As List(Of DorvaZa.Fields.DropdownItem)
		Dim users As List(Of String)
		Dim i1, i2 As Integer

		req.FieldID = Me.mField.FieldID
		' The label is compared untrimmed, while the new name is sent trimmed.
		If Me.lblFieldName.Text <> Me.mField.FieldName Then
			req.SaveFieldName = True
			req.FieldName = Me.lblFieldName.Text.Trim
		End If

		If Me.mField.IsInactive <> Me.chkInactive.Checked Then
			req.SaveInactive = True
			req.IsInactive = Me.chkInactive.Checked
		End If

		If Me.mField.AllowTextFormat = True Then
			If Me.optTextFormat1.Checked Then
				req.TextFormat = 1
			ElseIf Me.optTextFormat2.Checked Then
				req.TextFormat = 2
			ElseIf Me.optTextFormat3.Checked Then
				req.TextFormat = 3
			ElseIf Me.optTextFormat4.Checked Then
				req.TextFormat = 4
			Else
				req.TextFormat = 0
			End If
			req.SaveTextFormat = (req.TextFormat <> Me.mField.TextFormat)
		End If

		If Me.mField.AllowDropdown = True Then
			items = Me.CopyDropdownsFromForm()
			' A Nothing Dropdowns list counts as zero loaded items.
			If Me.mField.Dropdowns?.Count > 0 Then
				i2 = Me.mField.Dropdowns.Count
			Else
				i2 = 0
			End If
			' Dropdowns count as changed when the count differs or any item is missing from the
			' loaded list. Each loaded item matches only once, so a duplicate counts as missing.
			' Order is not compared; lstDropdown is sorted anyway.
			If items.Count <> i2 Then
				req.SaveDropdowns = True
				req.Dropdowns = items
			ElseIf items.Count > 0 Then
				Dim remaining As New List(Of DorvaZa.Fields.DropdownItem)(Me.mField.Dropdowns)
				For Each item As DorvaZa.Fields.DropdownItem In items
					' Example: loaded [A, A] and form [A, B] have equal counts. The first A
					' matches and is removed from remaining, B finds no match, and the whole list
					' is sent.
					Dim iMatch As Integer = remaining.FindIndex(Function(d) d.ListValue = item.ListValue AndAlso d.Description = item.Description)
					If iMatch < 0 Then
						req.SaveDropdowns = True
						req.Dropdowns = items
						Exit For
					End If
					remaining.RemoveAt(iMatch)
				Next
			End If
		End If

		' A level is sent only when it differs from the stored one. Option 0 sends 0 only when the
		' stored level was private or read-only.
		If Me.optAccess2.Checked = True Then
			If Me.mField.IsAccessLevel_PrivateOnly = False Then
				req.AccessLevel = 2
				req.SaveAccessLevel = True
			End If
		ElseIf Me.optAccess1.Checked = True Then
			If Me.mField.IsAccessLevel_PublicReadOnly = False Then
				req.AccessLevel = 1
				req.SaveAccessLevel = True
			End If
		ElseIf Me.mField.IsAccessLevel_PrivateOnly = True _
			OrElse Me.mField.IsAccessLevel_PublicReadOnly = True Then
			req.AccessLevel = 0
			req.SaveAccessLevel = True
		End If

		' With option 0 the list is empty. Two stored links then give counts 0 and 2, and an empty
		' link list is sent, which clears them.
		users = Me.CopyUserLinksFromForm()
		If Me.mField.AccessUsers?.Count > 0 Then
			i1 = Me.mField.AccessUsers.Count
		Else
			i1 = 0
		End If
		If users.Count <> i1 Then
			req.SaveAccessUserLinks = True
			req.AccessUserLinks = users
		ElseIf users.Count > 0 Then
			' With equal counts, every checked user must already be among the loaded links, or the
			' full list is sent.
			For Each user As String In users
				If Me.IsUserItemFound(user) = False Then
					req.SaveAccessUserLinks = True
					req.AccessUserLinks = users
					Exit For
				End If
			Next
		End If

		Return req

	End Function

	''' <summary>
	''' True when some loaded item matches both value and description exactly.
	''' </summary>
	Public Function IsDropdownItemFound(ByVal d As DorvaZa.Fields.DropdownItem) As Boolean

		If Me.mField.Dropdowns?.Count > 0 Then
			For Each item As DorvaZa.Fields.DropdownItem In Me.mField.Dropdowns
				If item.ListValue = d.ListValue _
				AndAlso item.Description = d.Description Then
					Return True
				End If
			Next
		End If
		Return False

	End Function

	Private Function CopyDropdownsFromForm() As List(Of DorvaZa.Fields.DropdownItem)

		Dim ddList As New List(Of DorvaZa.Fields.DropdownItem)
		Dim sVal As String
		Dim sDesc As String
		Dim iSep As Integer

		For Each ddItem As Object In lstDropdown.Items
			sVal = ddItem.ToString
			sDesc = ""
			iSep = sVal.IndexOf(dropSep)
			' Requiring iSep > 0 means a separator at position 0 leaves the whole string as the
			' value with an empty description.
			If iSep > 0 Then
				sDesc = sVal.Substring(iSep + (dropSep.Length))
				sVal = sVal.Substring(0, iSep)
			End If
			ddList.Add(New DorvaZa.Fields.DropdownItem() With {.ListValue = sVal, .Description = sDesc})
		Next

		Return ddList
	End Function

	''' <summary>
	''' Exact string comparison of UserID against the loaded links only, not the list box.
	''' </summary>
	Public Function IsUserItemFound(ByVal uid As String) As Boolean

		If Me.mField.AccessUsers?.Count > 0 Then
			For Each oUser As DorvaZa.Fields.UserItem In Me.mField.AccessUsers
				If oUser.UserID = uid Then
					Return True
				End If
			Next
		End If
		Return False

	End Function

	Private Function CopyUserLinksFromForm() As List(Of String)

		Dim userList As New List(Of String)

		' Checked users are collected only for access options 1 and 2, and keys that fail the GUID
		' check are dropped.
		If Me.optAccess1.Checked = True _
		OrElse Me.optAccess2.Checked = True Then
			For Each userGuid As AccListBoxItem In Me.lstAccessUsers.CheckedItems
				If AccGuidHelper.IsValidGuidAndNotNullGuid(userGuid.ItemKey, "B") Then
					userList.Add(userGuid.ItemKey)
				End If
			Next
		End If

		Return userList
	End Function

#End Region

End Class
End Namespace
