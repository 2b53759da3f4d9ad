' Shows a dialog where the user picks one person and a record relationship, then exposes the
' choices through public properties. Call SetupForm first to fill the list from a user cache. The
' form hides instead of closing, so the caller can read the properties afterward, with Search
' telling whether they were confirmed.
Namespace QUAVABEX
Partial Public Class frmSearchByUserNet
	Inherits System.Windows.Forms.Form
	Public Property Search As Boolean
	Public Property AccessEveryoneOnly As Boolean
	Public Property AllContacts As Boolean
	Public Property UserName As String
	Public Property UserID As String
	Public Property WhereUserIsOwner As Boolean
	Public Property WhereUserIsCreatedBy As Boolean
	Public Property WhereUserIsLastEditedBy As Boolean
	
	Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
		
		Call mySearch()
	End Sub
	Private Sub mySearch()
		On Error Resume Next
		
		Search = False
		
        ' With no selection, Search stays False and the form stays open.
        If lstUsers.SelectedItem Is Nothing Then
            MAIN1.oaMsgBox(Me, "Please select a user from the list.", "")
			Call lstUsers.Focus()
			Exit Sub
		End If
		
        With CType(lstUsers.SelectedItem, AccListBoxItem)
            UserName = .ItemString
            UserID = .ItemKey
        End With

        WhereUserIsLastEditedBy = False
        WhereUserIsCreatedBy = False
        WhereUserIsOwner = False
        ' Exactly one flag ends True: optUser2 wins over optUser1, and owner is the fallback.
        If optUser2.Checked Then
            WhereUserIsLastEditedBy = True
        ElseIf optUser1.Checked Then
            WhereUserIsCreatedBy = True
        Else
            WhereUserIsOwner = True
        End If

        AccessEveryoneOnly = chkAccessEveryoneOnly.Checked
        AllContacts = chkAllContacts.Checked

        ' Set last, so Search is True only after every property is filled.
        Search = True
		
		Call Me.Hide()
	End Sub

	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		
		' Earlier selections are not cleared, so callers must check Search first.
		Search = False
		
		Call Me.Hide()
	End Sub
	
    Public Sub SetupForm(ByVal uUserCache As AccNetCacheUsersNet)
        On Error Resume Next

        Dim oneUser As AccNetCacheUser
        Search = False
        Icon = My.Resources.Resources.ico101
        lstUsers.Items.Clear()
        For Each oneUser In uUserCache
            ' Users flagged IsQuavabexUser are left out; each item keeps UserID as its key, read
            ' back in mySearch.
            If oneUser.IsQuavabexUser = False Then
                lstUsers.Items.Add(New AccListBoxItem(oneUser.GetFirstLast(True), oneUser.UserID))
            End If
        Next oneUser

    End Sub
End Class
End Namespace
