Namespace QUAVABEX
''' <summary>
''' Picks the user whose My Phone Book is searched, and the users whose My Phone Books the found
''' contacts must not be in (ExcludeUserIDs).
''' </summary>
Partial Public Class frmSearchByMyPBNet
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Search is set True only at the end of mySearch, once a user is selected. SetupForm and
	''' Cancel set it to False, so a caller should read UserName, UserID and ExcludeUserIDs only
	''' when Search is True.
	''' </summary>
	Public Property Search As Boolean
	Public Property UserName As String
	Public Property UserID As String
	Public Property ExcludeUserIDs As List(Of String)

	Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
		Call mySearch()
	End Sub

	Private Sub mySearch()
		On Error Resume Next

		' This is cleared before any check, so the Exit Sub taken when no user is selected leaves
		' the search off.
		Search = False

		If lstUsers.SelectedItem Is Nothing Then
			MAIN1.oaMsgBox(Me, "Please select a user from the list.", "")
			Call lstUsers.Focus()
			Exit Sub
		End If

		' Both lists are filled with AccListBoxItem entries in SetupForm, which is why the
		' selected item can be cast this way.
		With CType(lstUsers.SelectedItem, AccListBoxItem)
			UserName = .ItemString
			UserID = .ItemKey
		End With

		' The searched user's own book is never excluded.
		ExcludeUserIDs = New List(Of String)
		For Each oItem As AccListBoxItem In lstExclude.CheckedItems
			If oItem.ItemKey <> UserID Then ExcludeUserIDs.Add(oItem.ItemKey)
		Next

		Search = True
		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		Search = False
		Me.Close()
	End Sub

	''' <summary>
	''' Both lists get the same users, those whose IsQuavabexUser is False, in cache order. Each
	''' list gets its own item objects, and clearing both first keeps repeated calls from stacking
	''' entries.
	''' </summary>
	Public Sub SetupForm(ByVal uUserCache As AccNetCacheUsersNet)
		On Error Resume Next

		Dim oneUser As AccNetCacheUser
		Search = False
		ExcludeUserIDs = New List(Of String)
		Icon = My.Resources.Resources.ico101
		lstUsers.Items.Clear()
		lstExclude.Items.Clear()
		For Each oneUser In uUserCache
			If oneUser.IsQuavabexUser = False Then
				lstUsers.Items.Add(New AccListBoxItem(oneUser.GetFirstLast(True), oneUser.UserID))
				lstExclude.Items.Add(New AccListBoxItem(oneUser.GetFirstLast(True), oneUser.UserID))
			End If
		Next oneUser

	End Sub
End Class
End Namespace
