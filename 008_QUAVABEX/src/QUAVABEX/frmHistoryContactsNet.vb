' Shows a list of history contacts in two list boxes and reports which entry the user picked. The
' caller passes its list to SetupForm, shows the form, and after the form hides reads
' sLookupEntryID or sEditEntryID. At most one of the two is non-empty, and both are empty after
' cancel or after the list is emptied. The form keeps the caller's list object, so removals made
' here change that list directly. The option buttons decide which of the two list boxes is
' visible, and every command reads its selection from the visible one.
Imports DorvaZa

Namespace QUAVABEX
Public Class frmHistoryContactsNet

	Public sLookupEntryID As String
	Public sEditEntryID As String

	''' <summary>
	''' Same object the caller passed in, not a copy.
	''' </summary>
	Dim mHistoryContacts As List(Of AccPBHistoryContact)

	Public Sub SetupForm(ByRef uHistoryContacts As List(Of AccPBHistoryContact))

		On Error Resume Next

		Me.Icon = My.Resources.ico101

		mHistoryContacts = uHistoryContacts

		Call LoadLists()

	End Sub

	''' <summary>
	''' lstByDate is filled with Insert(0), so it shows the entries in reverse stored order, while
	''' lstByName keeps the stored order. Both boxes carry the same titles and EntryID keys.
	''' </summary>
	Private Sub LoadLists()

		On Error Resume Next

		Dim sTitle As String
		Dim sString As String

		lstByDate.Items.Clear()
		lstByName.Items.Clear()

		For Each mContact As AccPBHistoryContact In mHistoryContacts
			If mContact.IsNew Then
				sString = " (New: "
			Else
				sString = " (Edited: "
			End If
			' A 60-character description keeps its first 50 characters, followed by " (Edited: "
			' or " (New: ", the access date, and ")".
			If mContact.Description.Length > 50 Then
				sTitle = "" : sTitle = mContact.Description.Substring(0, 50) & sString & mContact.AccessDate.ToString & ")"
			Else
				sTitle = "" : sTitle = mContact.Description & sString & mContact.AccessDate.ToString & ")"
			End If
			lstByDate.Items.Insert(0, New AccListBoxItem(sTitle, mContact.EntryID))
			lstByName.Items.Add(New AccListBoxItem(sTitle, mContact.EntryID))
		Next

		' On an empty list this assignment raises an error, and On Error Resume Next skips past
		' it.
		lstByDate.SelectedIndex = 0
		lstByName.SelectedIndex = 0

		If optSort0.Checked Then
			lstByDate.Visible = True
			lstByName.Visible = False
		Else
			lstByDate.Visible = False
			lstByName.Visible = True
		End If

	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

		On Error Resume Next

		sEditEntryID = ""
		sLookupEntryID = ""
		Me.Hide()

	End Sub

	Private Sub cmdLookup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLookup.Click

		On Error Resume Next

		If lstByDate.Visible Then
			lstByDate.Focus()
		Else
			lstByName.Focus()
		End If

		Dim sKey As String
		sKey = SelectedKey()

		If Not String.IsNullOrWhiteSpace(sKey) Then
			sLookupEntryID = sKey
			sEditEntryID = ""
			Me.Hide()
		Else
			oaMsgBox(Me, "You must select an item in the list.", "")
		End If

	End Sub

	Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click

		On Error Resume Next

		If lstByDate.Visible Then
			lstByDate.Focus()
		Else
			lstByName.Focus()
		End If

		Dim sKey As String
		sKey = SelectedKey()

		If Not String.IsNullOrWhiteSpace(sKey) Then
			sEditEntryID = sKey
			sLookupEntryID = ""
			Me.Hide()
		Else
			oaMsgBox(Me, "You must select an item in the list.", "")
		End If

	End Sub

	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click

		On Error Resume Next

		If lstByDate.Visible Then
			lstByDate.Focus()
		Else
			lstByName.Focus()
		End If

		Dim sKey As String
		sKey = SelectedKey()

		' The contact is removed only after the user confirms. The boxes are rebuilt only while
		' entries remain, and the form closes with no result once the list is empty.
		If Not String.IsNullOrEmpty(sKey) Then
			If oaMsgBoxYesNo(Me, "Remove the item from the list?", "", False, False) Then

				Dim mContact As AccPBHistoryContact
				mContact = FindItem(sKey)
				If mContact IsNot Nothing Then
					Call mHistoryContacts.Remove(mContact)
				End If

				If mHistoryContacts.Count > 0 Then
					Call LoadLists()
				Else
					sEditEntryID = ""
					sLookupEntryID = ""
					Me.Hide()
				End If
			End If
		Else
			oaMsgBox(Me, "You must select an item in the list.", "")
		End If

	End Sub

	''' <summary>
	''' Returns the first contact with a matching EntryID, or Nothing if there is none.
	''' </summary>
	Private Function FindItem(ByVal sEntryID As String) As AccPBHistoryContact

		Return mHistoryContacts.Find(Function(p) p.EntryID = sEntryID)

	End Function

	Private Sub cmdClearAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAll.Click

		On Error Resume Next

		If oaMsgBoxYesNo(Me, "Remove ALL items from the list?", "", False, False) Then
			' Empties the caller's list as well.
			mHistoryContacts.Clear()
			sEditEntryID = ""
			sLookupEntryID = ""
			Me.Hide()
		Else
			If lstByDate.Visible Then
				lstByDate.Focus()
			Else
				lstByName.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' Reads the key from whichever box is visible. Returns an empty string when nothing valid is
	''' selected.
	''' </summary>
	Private Function SelectedKey() As String

		On Error Resume Next

		Dim sKey As String = ""
		Dim mBox As ListBox
		Dim mItem As AccListBoxItem

		If lstByDate.Visible Then
			mBox = lstByDate
		Else
			mBox = lstByName
		End If

		With mBox
			If (.SelectedIndex >= 0) AndAlso (.SelectedIndex < .Items.Count) Then
				mItem = .SelectedItem
				sKey = mItem.ItemKey
			End If
		End With

		Return sKey

	End Function

	Private Sub optSort0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSort0.CheckedChanged
		' Unchecking the other button also raises CheckedChanged, so each handler acts only on the
		' newly checked button and DoOptSort runs once per switch.
		If optSort0.Checked Then DoOptSort()
	End Sub

	Private Sub optSort1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSort1.CheckedChanged
		If optSort1.Checked Then DoOptSort()
	End Sub

	Private Sub DoOptSort()

		On Error Resume Next

		If optSort0.Checked Then
			lstByDate.Visible = True
			lstByName.Visible = False
			lstByDate.Focus()
		Else
			lstByDate.Visible = False
			lstByName.Visible = True
			lstByName.Focus()
		End If

	End Sub

End Class
End Namespace
