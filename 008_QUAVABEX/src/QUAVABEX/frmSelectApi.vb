' Shows a picker that lists one kind of entry from a contact (phones, fax, emails or websites) and
' reports which one the user chose. The caller first calls SetupFormWithContact, which resets the
' results, fills the list and preselects a default. The caller then shows the form. Continue
' re-reads the selection and sets IsOK. Cancel leaves IsOK false. Both buttons only hide the form,
' so the caller can still read the result properties afterwards.
Imports DorvaZa

Namespace QUAVABEX
Public Class frmSelectApi
	Private mbIsOK As Boolean
	Public ReadOnly Property ErrorDescription() As String
		Get
			Return msErrorDescription
		End Get
	End Property
	Private msErrorDescription As String
	Public ReadOnly Property IsOK() As Boolean
		Get
			Return mbIsOK
		End Get
	End Property
	Public ReadOnly Property ListCount() As Integer
		Get
			On Error Resume Next
			ListCount = Me.lstSelect.Items.Count
		End Get
	End Property
	Public ReadOnly Property SelectedIndex() As Integer
		Get
			Return miSelectedIndex
		End Get
	End Property
	Private miSelectedIndex As Integer
	Public ReadOnly Property SelectedText() As String
		Get
			On Error Resume Next
			Return msSelectedText
		End Get
	End Property
	Private msSelectedText As String
	Public ReadOnly Property SelectedRecordID() As String
		Get
			Return msSelectedRecordID
		End Get
	End Property
	Private msSelectedRecordID As String
	''' <summary>
	''' Returns 0 unless an error is raised; on an error it returns -933 and fills ErrorDescription.
	''' sDisplay is matched case-insensitively, and any value not listed falls through to the phone
	''' list. A Nothing sDisplay raises an error in ToUpper.
	''' </summary>
	Public Function SetupFormWithContact(ByVal uContact As Contact.EditGetResult, ByVal sDisplay As String, Optional ByVal sDefaultRecordID As String = Nothing) As Integer
		On Error GoTo UI_ErrorHandler
		Dim sItemText As String
		Dim sTitle As String
		' Clears all results so a reused form never reports a previous contact's choice.
		mbIsOK = False
		msErrorDescription = ""
		miSelectedIndex = -1
		msSelectedText = ""
		msSelectedRecordID = ""
		Me.Icon = My.Resources.ico101
		Me.lstSelect.Items.Clear()
		sTitle = ""
		Select Case sDisplay.ToUpper()
			Case "FAX"
				sTitle = "Fax Selection"
				' iPos0 advances for skipped entries too, so ItemData is the entry's position in
				' the contact's collection, not in the list. For example, phones [blank, A, B]
				' give A the value 1 and B the value 2.
				Dim iPos0 As Integer = 0
				For Each uItem As Contact.PhoneItem In uContact.Phones
					sItemText = ApiContactPhoneItem.FormatPhone(uItem, -1, False)
					If (sItemText.Length > 0) Then
						lstSelect.Items.Add(New AccListBoxItem(sItemText, iPos0, uItem.RecordID))
					End If
					iPos0 += 1
				Next
				' Without a usable default ID, the phone found by IndexOfFax searching for "FAX"
				' from position 0 becomes the default; if none is found, there is no default.
				If (AccGuidHelper.IsValidGuidAndNotNullGuid(sDefaultRecordID, "B") = False) Then
					Dim iFaxIndex As Integer = ApiContactPhoneItem.IndexOfFax(uContact.Phones, "FAX", 0)
					If (iFaxIndex >= 0) Then
						sDefaultRecordID = uContact.Phones(iFaxIndex).RecordID
					End If
				End If
			Case "EMAIL"
				sTitle = "Email Selection"
				Dim iPos0 As Integer = 0
				For Each uItem As Contact.EmailItem In uContact.Emails
					sItemText = ApiContactEmailItem.FormatEmail(uItem)
					If (sItemText.Length > 0) Then
						lstSelect.Items.Add(New AccListBoxItem(sItemText, iPos0, uItem.RecordID))
					End If
					iPos0 += 1
				Next
			Case "EMAILADDRESS"
				sTitle = "Email Selection"
				Dim iPos0 As Integer = 0
				For Each uItem As Contact.EmailItem In uContact.Emails
					' Unlike EMAIL, this shows the raw trimmed address and drops any address
					' without "@".
					If (String.IsNullOrWhiteSpace(uItem.Address) = False) Then
						sItemText = uItem.Address.Trim()
						If (sItemText.Contains("@") = True) Then
							lstSelect.Items.Add(New AccListBoxItem(sItemText, iPos0, uItem.RecordID))
						End If
					End If
					iPos0 += 1
				Next
			Case "WEB"
				sTitle = "Website Selection"
				Dim iPos0 As Integer = 0
				For Each uItem As Contact.WebItem In uContact.Webs
					sItemText = ApiContactWebItem.FormatWeb(uItem)
					If (sItemText.Length > 0) Then
						lstSelect.Items.Add(New AccListBoxItem(sItemText, iPos0, uItem.RecordID))
					End If
					iPos0 += 1
				Next
			Case "URL"
				sTitle = "Website Selection"
				Dim iPos0 As Integer = 0
				For Each uItem As Contact.WebItem In uContact.Webs
					' Any non-blank address is kept, with no format check.
					If (String.IsNullOrWhiteSpace(uItem.Address) = False) Then
						sItemText = uItem.Address.Trim()
						lstSelect.Items.Add(New AccListBoxItem(sItemText, iPos0, uItem.RecordID))
					End If
					iPos0 += 1
				Next
			Case Else
				sTitle = "Phone Selection"
				Dim iPos0 As Integer = 0
				For Each uItem As Contact.PhoneItem In uContact.Phones
					sItemText = ApiContactPhoneItem.FormatPhone(uItem, -1, False)
					If (sItemText.Length > 0) Then
						lstSelect.Items.Add(New AccListBoxItem(sItemText, iPos0, uItem.RecordID))
					End If
					iPos0 += 1
				Next
		End Select
		' The item whose ItemKey equals the default ID is preselected, otherwise the first item.
		' An empty list stays unselected.
		If (lstSelect.Items.Count > 0) Then
			If (AccGuidHelper.IsValidGuidAndNotNullGuid(sDefaultRecordID, "B") = True) Then
				For Each uItem As AccListBoxItem In lstSelect.Items
					If (uItem.ItemKey.Equals(sDefaultRecordID) = True) Then
						lstSelect.SelectedItem = uItem
						Exit For
					End If
				Next
			End If
			If (lstSelect.SelectedIndex < 0) Then
				lstSelect.SelectedIndex = 0
			End If
		End If
		' Captures the initial selection so the result properties are filled even before the user
		' acts.
		myGetSelected()
		lblHeading.Text = sTitle
		Me.Text = lblHeading.Text
		If (lstSelect.Items.Count = 0) Then
			lblDirections.Text = "The selected contact has no items available."
		ElseIf (lstSelect.Items.Count = 1) Then
			lblDirections.Text = "The selected contact has only one item available.  Please verify the selection below."
		Else
			lblDirections.Text = "The selected contact has more than one item.  Please select the one you would like to use below."
		End If
UI_ExitHandler:
		On Error Resume Next
		Exit Function
UI_ErrorHandler:
		msErrorDescription = "Unable to load the selection form: " & Err.Description
		' This error code is what callers see in place of the normal zero result.
		SetupFormWithContact = -933
		Resume UI_ExitHandler
	End Function
	''' <summary>
	''' Copies the selected item's text, key and source position into the result fields. With
	''' nothing selected, it resets them to -1 and empty strings.
	''' </summary>
	Private Sub myGetSelected()
		On Error Resume Next
		Dim iPos As Integer
		iPos = lstSelect.SelectedIndex
		If (iPos >= 0) Then
			Dim uItem As AccListBoxItem
			msSelectedText = lstSelect.Text
			uItem = lstSelect.SelectedItem
			msSelectedRecordID = uItem.ItemKey
			miSelectedIndex = uItem.ItemData
		Else
			miSelectedIndex = -1
			msSelectedText = ""
			msSelectedRecordID = ""
		End If
	End Sub
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		' The selection fields keep their last values; callers must check IsOK before using them.
		mbIsOK = False
		Me.Hide()
	End Sub
	Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
		On Error Resume Next
		' Re-reads the selection because the user may have changed it since setup.
		myGetSelected()
		mbIsOK = True
		Me.Hide()
	End Sub

End Class
End Namespace
