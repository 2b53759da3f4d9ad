' Shows a dialog where the user picks key folders from the main form's folder cache: personal
' folders on one tab, and firm-wide folders on a second tab that exists only for users with the
' firm-management right. SetupForm must run first; it stores the main form, fills both trees from
' its cache and snapshots the checked IDs. Save compares the current checks with those snapshots,
' calls the web service only for lists that changed, then updates the cache. It sets the Updated
' flags, which the caller can read after the dialog hides.
Namespace QUAVABEX
Partial Public Class frmKeyFolderOptionsNet
#Region "Form Vars"
	''' <summary>
	''' Reset to False by SetupForm and set True only after the server accepts a changed personal
	''' list.
	''' </summary>
	Public Property UpdatedUserFolders As Boolean

	Public Property UpdatedCompanyFolders As Boolean

	''' <summary>
	''' Checked IDs captured right after loading; the save step compares against this to decide
	''' whether a service call is needed.
	''' </summary>
	Private mOldUserFolderIDs As List(Of String)

	Private mOldCompanyFolderIDs As List(Of String)

	Private mMainForm As DbmainFrm

	''' <summary>
	''' Controls both whether the firm tab is kept and whether firm folders are loaded and saved.
	''' </summary>
	Private mbCanManageFirm As Boolean
#End Region

	Public Function SetupForm(mainform As DbmainFrm) As Integer
		' Any error here returns -44; the two loaders trap their own errors and report -45 or -46
		' instead.
		On Error GoTo L1
		Dim iReturn As Integer

		UpdatedUserFolders = False
		UpdatedCompanyFolders = False

		Me.Icon = My.Resources.Resources.ico101

		mMainForm = mainform

		mbCanManageFirm = gPBUserRights.KeyFolders_ManageFirm
		If Not mbCanManageFirm Then
			' With the tab removed, rtvFirm is never filled and mOldCompanyFolderIDs stays
			' Nothing.
			TabControl1.TabPages.Remove(TabPageFirm)
		End If

		rtvMy.CheckboxIsFolderRed = True
		rtvFirm.CheckboxIsFolderBlue = True

		iReturn = LoadMyFolders()
		' Firm folders load only when the personal load returned 0.
		If iReturn = 0 Then
			If mbCanManageFirm Then
				iReturn = LoadFirmFolders()
			End If
		End If

L0:
		On Error Resume Next

		Return iReturn

L1:
		iReturn = -44
		Resume L0
	End Function

	Private Function LoadMyFolders() As Integer
		Dim iReturn As Integer
		On Error GoTo L1

		rtvMy.Nodes.Clear()

		For Each oTopItem As DorvaZa.FolderCache.RootItem In mMainForm.mFolderCacheNet.Roots
			' The all-contacts root is skipped, and so is a root whose Folders is Nothing or
			' empty, since Nothing > 0 tests False.
			If Not oTopItem.IsAllContacts Then
				If oTopItem.Folders?.Count > 0 Then
					Dim uid = oTopItem.UniqueID
					Dim name = oTopItem.Name
					For Each oChild As DorvaZa.FolderCache.FolderItem In oTopItem.Folders
						With oChild
							Dim childname = .Name
							' A child is marked inactive when either it or its root is inactive.
							If oTopItem.IsInactive OrElse .IsInactive Then
								childname &= " (inactive)"
							End If
							rtvMy.AddCheckbox(name, uid, childname, .UniqueID, .IsKeyFolderUser)
						End With
					Next
				End If
			End If
		Next

		' When ExpandFolders returns 0, the first folder is expanded instead.
		If rtvMy.ExpandFolders(True, False, False) = 0 Then
			rtvMy.ExpandFirstFolder()
		End If

		mOldUserFolderIDs = rtvMy.GetKeyList(True)

L0:
		On Error Resume Next
		Return iReturn

L1:
		iReturn = -45
		Resume L0
	End Function

	Private Function LoadFirmFolders() As Integer
		Dim iReturn As Integer
		On Error GoTo L1

		rtvFirm.Nodes.Clear()

		For Each oTopItem As DorvaZa.FolderCache.RootItem In mMainForm.mFolderCacheNet.Roots
			' Unlike the personal tab, shared-folder roots are also left out here.
			If Not oTopItem.IsAllContacts AndAlso Not oTopItem.IsSharedFolders Then
				If oTopItem.Folders?.Count > 0 Then
					Dim uid = oTopItem.UniqueID
					Dim name = oTopItem.Name
					For Each oChild As DorvaZa.FolderCache.FolderItem In oTopItem.Folders
						With oChild
							Dim childname = .Name
							If oTopItem.IsInactive OrElse .IsInactive Then
								childname &= " (inactive)"
							End If
							' Initial check state comes from the firm flag rather than the user
							' flag.
							rtvFirm.AddCheckbox(name, uid, childname, .UniqueID, .IsKeyFolderCompany)
						End With
					Next
				End If
			End If
		Next

		If rtvFirm.ExpandFolders(True, False, False) = 0 Then
			rtvFirm.ExpandFirstFolder()
		End If

		mOldCompanyFolderIDs = rtvFirm.GetKeyList(True)

L0:
		On Error Resume Next
		Return iReturn

L1:
		iReturn = -46
		Resume L0
	End Function

	''' <summary>
	''' Hides without saving, so the Updated flags keep whatever SetupForm or an earlier save left.
	''' </summary>
	Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
		On Error Resume Next

		Me.Hide()
	End Sub

	Private Sub cmdSave_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSave.Click
		Try
			Dim iReturn As Integer
			iReturn = SaveMyFolders()
			If iReturn = 0 Then
				' The firm list is saved only if the personal save succeeded; any nonzero result
				' keeps the dialog open.
				If mbCanManageFirm Then
					iReturn = SaveFirmFolders()
				End If
			End If
			If iReturn = 0 Then
				Me.Hide()
			End If
		Catch ex As Exception
			oaMsgBox(Me, ex.ToString(), "")
		End Try
	End Sub

	Private Function SaveMyFolders() As Integer
		Dim iReturn As Integer = 0
		Try
			Dim newUserFolderIDs = rtvMy.GetKeyList(True)
			' When nothing changed, no call is made and 0 is returned.
			If StringListHelper.IsListChanged(newUserFolderIDs, mOldUserFolderIDs) Then
				'Call WS to save
				Dim request As DorvaZa.ItemList.KeyFoldersSaveRequest
				request = New DorvaZa.ItemList.KeyFoldersSaveRequest()
				request.aid = ApiCredentials.gApiAid
				request.sid = ApiCredentials.gApiSid
				request.tzid = TimeZoneInfo.Local.Id
				request.IsCompanyFolders = False
				request.UniqueFolderIDs = newUserFolderIDs
				Dim oClient As OaApiClient.ItemList.KeyFoldersSave
				oClient = New OaApiClient.ItemList.KeyFoldersSave(ApiHttpClient.gApiHttpClient)
				' A nonzero DoAction result and a permission refusal both give -101; exceptions
				' give -102.
				If oClient.DoAction(request) <> 0 Then
					oaMsgBox(Me, oClient.HttpError.Message, "")
					iReturn = -101
				ElseIf oClient.ResultObject.PermissionDenied Then
					iReturn = -101
					oaMsgBox(Me, "Permission denied", "")
				Else
					' The cache is changed only after the server accepts, so it matches what was
					' saved.
					QUAVABEX.Api.ModelsEx.FolderCacheKeyFoldersEx.SetIsKeyFolderUser(mMainForm.mFolderCacheNet, newUserFolderIDs)
					UpdatedUserFolders = True
				End If
			End If
		Catch ex As Exception
			iReturn = -102
			oaMsgBox(Me, ex.ToString(), "")
		End Try
		Return iReturn
	End Function

	Private Function SaveFirmFolders() As Integer
		' Starts at the default 0, so an unchanged list counts as success.
		Dim iReturn As Integer
		Try
			Dim newCompanyFolderIDs = rtvFirm.GetKeyList(True)
			If StringListHelper.IsListChanged(newCompanyFolderIDs, mOldCompanyFolderIDs) Then
				'Call WS to save
				Dim request As DorvaZa.ItemList.KeyFoldersUpdateRequest
				request = New DorvaZa.ItemList.KeyFoldersUpdateRequest()
				request.aid = ApiCredentials.gApiAid
				request.sid = ApiCredentials.gApiSid
				request.tzid = TimeZoneInfo.Local.Id
				request.IsCompanyFolders = True
				' The whole old list is sent for removal and the whole new list for addition, not
				' a diff; old {A,B} and new {B,C} send remove {A,B} and add {B,C}.
				request.RemoveUniqueFolderIDs = mOldCompanyFolderIDs
				request.AddUniqueFolderIDs = newCompanyFolderIDs
				Dim oClient As OaApiClient.ItemList.KeyFoldersUpdate
				oClient = New OaApiClient.ItemList.KeyFoldersUpdate(ApiHttpClient.gApiHttpClient)
				If oClient.DoAction(request) <> 0 Then
					oaMsgBox(Me, oClient.HttpError.Message, "")
					iReturn = -101
				ElseIf oClient.ResultObject.PermissionDenied Then
					iReturn = -101
					oaMsgBox(Me, "Permission denied", "")
				Else
					QUAVABEX.Api.ModelsEx.FolderCacheKeyFoldersEx.SetIsKeyFolderCompany(mMainForm.mFolderCacheNet, newCompanyFolderIDs)
					UpdatedCompanyFolders = True
				End If
			End If
		Catch ex As Exception
			iReturn = -102
			oaMsgBox(Me, ex.ToString(), "")
		End Try
		Return iReturn
	End Function

End Class
End Namespace
