' A dialog that lists the return addresses held in a ReturnAddressEx object, shows the chosen
' entry's description and address, and lets the user add, edit or delete entries and optionally
' pick one. SetupForm must be called before the form is shown: it stores the object, resets the
' selection results and fills the list through myLoadValues. Each add, edit or delete calls
' myLoadValues again. Add and edit go through frmRetAddr2Api, while delete removes the entry
' locally and then saves the whole list with SaveList. IsOK and the Selected properties hold the
' outcome once OK succeeds.
Imports OaApiClient.ListItems
Imports DorvaZa.ListItems
Namespace QUAVABEX
Public Class frmRetAddr1Api

	'Variables
	Private msErrorDescription As String
	Public ReadOnly Property ErrorDescription() As String
		Get
			Return msErrorDescription
		End Get
	End Property

	'Read-only variables
	Private mReturnAddress As ReturnAddressEx
	Private mbSelectionRequired As Boolean
	Private mbIsOK As Boolean
	Private miSelectedIndex As Integer
	Private msSelectedDescription As String
	Private msSelectedReturnAddress As String

	'Read-only properties
	Public ReadOnly Property SelectedIndex() As Integer
		Get
			Return miSelectedIndex
		End Get
	End Property
	Public ReadOnly Property SelectedDescription() As String
		Get
			Return msSelectedDescription
		End Get
	End Property
	Public ReadOnly Property SelectedReturnAddress() As String
		Get
			Return msSelectedReturnAddress
		End Get
	End Property

	Public ReadOnly Property IsOK() As Boolean
		Get
			Return mbIsOK
		End Get
	End Property

	''' <summary>
	''' Returns 0 on success, passed through from myLoadValues. It returns -101 when the object is
	''' null and -432 on an exception, and sets msErrorDescription for both failures.
	''' </summary>
	Public Function SetupForm(ByVal uReturnAddress As ReturnAddressEx, _
			ByVal iDefaultIndex As Integer, _
			ByVal bSelectionRequired As Boolean) As Integer
		Try

			Me.Icon = My.Resources.ico101

			If uReturnAddress Is Nothing Then
				SetupForm = -101
				msErrorDescription = "ReturnAddress object is null"
				Exit Function
			End If
			mReturnAddress = uReturnAddress
			' A null Selection becomes an empty list, so the later Count reads in the loader and
			' handlers do not fail.
			If mReturnAddress.Selection Is Nothing Then mReturnAddress.Selection = New List(Of String)

			' This flag also decides whether OK is shown. Without OK the form can only be left
			' through Close, which leaves IsOK False.
			mbSelectionRequired = bSelectionRequired
			miSelectedIndex = -1
			msSelectedDescription = ""
			msSelectedReturnAddress = ""

			'Button
			btnOK.Visible = mbSelectionRequired

			Return myLoadValues(iDefaultIndex)

		Catch ex As System.Exception
			msErrorDescription = ex.ToString
			SetupForm = -432
		End Try
	End Function

	Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
		Dim sMsg As String = ""
		Try
			Using frm As New frmRetAddr2Api
				With frm
					.SetupFormForNew(mReturnAddress)
					.ShowDialog(Me)
					If Not .Saved Then Exit Sub
					' Reloading with Count - 1 selects whatever entry is last in Selection after
					' the save.
					If myLoadValues(mReturnAddress.Selection.Count - 1) <> 0 Then sMsg = msErrorDescription
				End With
			End Using

		Catch ex As System.Exception
			sMsg = ex.ToString
		Finally
			If Not String.IsNullOrWhiteSpace(sMsg) Then oaMsgBox(Me, sMsg, "")
		End Try
	End Sub

	''' <summary>
	''' Rebuilds the list box with one item per Selection entry, each carrying its index as
	''' ItemData. Returns 0, the default, on success and -166 on an exception. A default outside the
	''' range falls back to the first item; for example, 5 with three entries selects index 0. An
	''' empty list leaves nothing selected.
	''' </summary>
	Private Function myLoadValues(ByVal iDefaultIndex As Integer) As Integer
		Try
			' Cleared first so that an empty list leaves no stale address showing.
			txtReturnAddress.Text = ""
			With ListBox1.Items
				.Clear()
				Dim i As Integer
				For i = 0 To mReturnAddress.Selection.Count - 1
					.Add(New AccListBoxItem(mReturnAddress(i), i, i.ToString))
				Next
			End With
			If ListBox1.Items.Count > 0 Then
				If iDefaultIndex < 0 OrElse iDefaultIndex >= ListBox1.Items.Count Then
					ListBox1.SetSelected(0, True)
				Else
					' ItemData equals the item's position, so this finds the item at
					' iDefaultIndex.
					For Each item As AccListBoxItem In ListBox1.Items
						If item.ItemData = iDefaultIndex Then
							ListBox1.SelectedItem = item
							Exit For
						End If
					Next
				End If
			End If
		Catch ex As System.Exception
			myLoadValues = -166
			msErrorDescription = "Unable to load the return address values" & ex.ToString
		End Try
	End Function

	Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
		Dim sMsg As String = ""
		Try
			Dim sReturnAddress As String = ""
			If ListBox1.SelectedItem IsNot Nothing Then
				Dim iIndex As Integer = DirectCast(ListBox1.SelectedItem, AccListBoxItem).ItemData
				If iIndex >= 0 And iIndex < mReturnAddress.Selection.Count Then
					' The description is shown in brackets, with the address text on the next
					' line.
					sReturnAddress = "[" & mReturnAddress(iIndex) & "]" & Environment.NewLine & mReturnAddress.SelectionAddress(iIndex)
				End If
			End If
			txtReturnAddress.Text = sReturnAddress

		Catch ex As System.Exception
			sMsg = ex.ToString
		Finally
			If Not String.IsNullOrWhiteSpace(sMsg) Then oaMsgBox(Me, sMsg, "")
		End Try
	End Sub

	Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
		Dim sMsg As String = ""
		Try
			'Which one is selected?
			If ListBox1.SelectedItem Is Nothing Then Exit Sub
			Dim iIndex As Integer = DirectCast(ListBox1.SelectedItem, AccListBoxItem).ItemData
			' The index is checked against Selection, not just the list box, before it is handed
			' to the edit form.
			If iIndex < 0 OrElse iIndex >= mReturnAddress.Selection.Count Then Exit Sub

			Using frm As New frmRetAddr2Api
				With frm
					.SetupFormForEdit(mReturnAddress, iIndex)
					.ShowDialog(Me)
					If Not .Saved Then Exit Sub
					' Reloading with the same index keeps the edited entry selected.
					If myLoadValues(iIndex) <> 0 Then sMsg = msErrorDescription
				End With
			End Using
		Catch ex As System.Exception
			sMsg = ex.ToString
		Finally
			If Not String.IsNullOrWhiteSpace(sMsg) Then oaMsgBox(Me, sMsg, "")
		End Try
	End Sub

	Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		Dim sMsg As String = ""
		Try
			'Which one is selected?
			If ListBox1.SelectedItem Is Nothing Then Exit Sub
			Dim iSelIndex As Integer = DirectCast(ListBox1.SelectedItem, AccListBoxItem).ItemData
			If iSelIndex < 0 OrElse iSelIndex >= mReturnAddress.Selection.Count Then Exit Sub

			If Not oaMsgBoxYesNo(Me, "Delete the selected return address?", "", False, False) Then Exit Sub
			' The entry is removed from mReturnAddress before the save. On a failed save the
			' list box is still reloaded from the remaining entries.
			mReturnAddress.SelectionDelete(iSelIndex)

			' The whole remaining Selection list is sent, keyed by gApiUid and the ReturnAddress
			' list type, together with the session and time zone values.
			Dim uReq As New SaveListRequest
			With uReq
				.aid = gApiAid
				.sid = gApiSid
				.tzid = TimeZoneInfo.Local.Id
				.Key = New ListKey With {.UserID = gApiUid, .ListType = ListKey.ListType_Enum.ReturnAddress}
				.Selection = mReturnAddress.Selection
			End With
			Dim uCallApi As New SaveList(gApiHttpClient)
			' A nonzero result means the save failed. The HTTP error message is shown, and the
			' list is still reloaded from the local entries.
			If uCallApi.DoAction(uReq) <> 0 Then
				sMsg = "Unable to save the list." & Environment.NewLine & Environment.NewLine & _
					uCallApi.HttpError.Message
				myLoadValues(0)
				Exit Sub
			End If
			' After a delete the first remaining entry is selected.
			If myLoadValues(0) <> 0 Then sMsg = msErrorDescription
		Catch ex As System.Exception
			sMsg = ex.ToString
			myLoadValues(0)
		Finally
			If Not String.IsNullOrWhiteSpace(sMsg) Then oaMsgBox(Me, sMsg, "")
		End Try
	End Sub

	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		' Closing this way always reports no selection.
		mbIsOK = False
		Me.Close()
	End Sub

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		Dim sMsg As String = ""
		Try
			'Assume failure
			miSelectedIndex = -1
			msSelectedDescription = ""
			msSelectedReturnAddress = ""

			'Which one is selected?
			If ListBox1.SelectedItem IsNot Nothing Then
				Dim iIndex As Integer = DirectCast(ListBox1.SelectedItem, AccListBoxItem).ItemData
				If iIndex >= 0 And iIndex < mReturnAddress.Selection.Count Then
					miSelectedIndex = iIndex
					msSelectedDescription = mReturnAddress(iIndex)
					msSelectedReturnAddress = mReturnAddress.SelectionAddress(iIndex)
					mbIsOK = True
				End If
			End If

			'Bad?
			If Not mbIsOK And mbSelectionRequired Then
				' When selection is not required, OK closes the form even with nothing valid
				' chosen.
				sMsg = "Please select a return address."
				Exit Sub
			End If

		Catch ex As System.Exception
			sMsg = ex.ToString
		Finally
			' The form closes only when no message was set, so a validation or error message keeps
			' the dialog open.
			If Not String.IsNullOrWhiteSpace(sMsg) Then
				oaMsgBox(Me, sMsg, "")
			Else : Me.Close()
			End If
		End Try
	End Sub
End Class
End Namespace
