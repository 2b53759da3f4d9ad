Imports QUAVABEX.Api.ModelsEx

Namespace QUAVABEX
Module DbMainModFolders

	Public Sub RemoveSRFromFolderNet(mainform As DbmainFrm, Optional ByVal sUniqueID As String = "", Optional ByVal sFolderName As String = "")

		'Remove the current SR from a folder

		'NOTES: May prompt users to use the 'Selected' contacts
		'		shows in the status bar how many contacts were
		'		just removed from the folder

		'EXITS: if no 'Current' SR or no contacts available

		'20111010 - Created to replace myRemoveSELFromFolder
		'20170130 - Check param sUniqueID and sFolderName

		Dim bGBUSY As Boolean
		Dim bFolderIsSRScope As Boolean

		'Ensure we have a current search result container (if not then exit)

		On Error Resume Next
		Cursor.Current = Cursors.WaitCursor
		' The value returned is handed back to gBusyOff so the busy flag ends in the state it had
		' before.
		bGBUSY = gbBusyOn() 'SEE NOTES at gBusyOff below

		'If no folder name passed in, then assume we want to delete Sr from the current scope
		'Get the current SRScopeID and SRSCopeName's here, as exiting this routine might changes those values
		If sUniqueID.Length = 0 Then
			bFolderIsSRScope = True
			' The scope ID and name are read before anything else can change them. An empty scope
			' ID leads to one of the two messages below instead of a remove.
			sUniqueID = mainform.SRDisplay.SRScopeID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
			sFolderName = mainform.SRDisplay.SRScopeName(AccPBSRDisplay.SearchResultIndex_Enum.Current)
		Else
			' When the folder passed in is the current scope, the removed contacts must also
			' disappear from the visible search result.
			If (sUniqueID = mainform.SRDisplay.SRScopeID(AccPBSRDisplay.SearchResultIndex_Enum.Current)) Then
				bFolderIsSRScope = True
			End If
		End If

		'If we got a Folder name, then do a straight remove of this option
		If sUniqueID.Length > 0 Then

			'Remove the contacts from the folder
			myRemoveSRFromFolderOrListNet(mainform, sUniqueID, sFolderName, True, bFolderIsSRScope)


		ElseIf (mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) = 0) Then
			MAIN1.oaMsgBox(mainform, "The Current Search Result is empty.", "")


		Else
			MAIN1.oaMsgBox(mainform, "The Current Search Result does not list contacts in a specific folder or list.", "")

		End If

		' Focus goes back to the search result panel in every case.
		mainform.ActiveControl = mainform.panelSR
		gBusyOff(bGBUSY) 'APPLY ANY CHANGES TO THE BUSY FLAG AS APPROPRIATE (see notes at gBusyOff)
		Cursor.Current = Cursors.Default
	End Sub

	''' <summary>
	''' Removes the chosen contacts from a folder, list or root. Errors are shown to the user here,
	''' not by the caller.
	''' </summary>
	Private Function myRemoveSRFromFolderOrListNet(mainform As DbmainFrm,
											  ByVal sUniqueID As String,
											  ByVal sFolderName As String,
											  ByVal bVerifyFirst As Boolean,
											  bRemoveFromCurrentSR As Boolean) As Integer

		'Remove the contacts from the given Singular-ized folder/list name

		'NOTES: 
		'     'sUniqueID' = the UniqueID of the folder/List listed currently (and selected) in tvFolders

		'EXITS: 
		'       if no 'Current' SR or no contacts available

		Dim sError As String = ""
		Dim lRet As Integer
		Dim bEntryChanged As Boolean

		Try

			If (mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) <= 0) Then GoTo ExitFunction 'Should never get here

			Dim fc As DorvaZa.FolderCache.Cache = mainform.mFolderCacheNet
			Dim root As DorvaZa.FolderCache.RootItem = Nothing
			Dim folder As DorvaZa.FolderCache.FolderItem = Nothing
			Dim lst As DorvaZa.FolderCache.ListItem = Nothing
			Dim iEntriesCount As Integer
			Dim sEntryIDs() As String = Nothing
			Dim i As Integer
			Dim sPreviousEntryID As String = ""
			Dim sNewEntryID As String

			'To fix refresh that was not happening for Lists
			Dim bListEdited As Boolean

			lRet = CanEditLinks(fc, sUniqueID, root, folder, lst, sError)

			' When the ID resolved to a root that refuses edits, the root's own message (-186 or
			' -187) is kept. Only a failed lookup is reported as -199.
			If (lRet <> 0) AndAlso (root Is Nothing) Then
				lRet = -199
				sError = "The current search result is not part of a folder"
			End If

			'Determine which contacts to remove from the folder/List
			iEntriesCount = 0

			' GetFolderContacts returns 0 with iEntriesCount 0 when the user cancels, so nothing
			' below runs and no message is shown.
			If lRet = 0 Then lRet = GetFolderContacts(mainform, iEntriesCount, sEntryIDs, True, sFolderName, bVerifyFirst)

			'Remove 'm from the folder/list
			If (lRet = 0) AndAlso (iEntriesCount > 0) Then

				' The most specific match is used first: a list, then a folder. Otherwise the
				' root's own contact set is changed, addressed by root.UserID.
				If (Not lst Is Nothing) Then
					Dim request As New DorvaZa.ListLinks.DeleteRequest
					With request
						.aid = gApiAid
						.sid = gApiSid
						.tzid = TimeZoneInfo.Local.Id
						.ListID = lst.ListID
						.EntryIDs = sEntryIDs.ToList
					End With

					Dim httpAction As New OaApiClient.ListLinks.Delete(gApiHttpClient)
					If (httpAction.DoAction(request) <> 0) Then
						sError = httpAction.HttpError.Message
						lRet = -200
					Else
						' A successful HTTP call can still carry a permission refusal. Any text
						' returned here counts as failure with code -200.
						sError = PermissionDeniedEx.Message(httpAction.ResultObject)
						If (sError.Length > 0) Then
							lRet = -200
						Else
							bListEdited = folder.IsKeyFolderCompany OrElse folder.IsKeyFolderUser
						End If
					End If

				ElseIf (Not folder Is Nothing) Then
					Dim request As New DorvaZa.FolderLinks.DeleteRequest
					With request
						.aid = gApiAid
						.sid = gApiSid
						.tzid = TimeZoneInfo.Local.Id
						.FolderID = folder.FolderID
						.EntryIDs = sEntryIDs.ToList
					End With

					Dim httpAction As New OaApiClient.FolderLinks.Delete(gApiHttpClient)
					If (httpAction.DoAction(request) <> 0) Then
						sError = httpAction.HttpError.Message
						lRet = -200
					Else
						sError = PermissionDeniedEx.Message(httpAction.ResultObject)
						If (Not String.IsNullOrWhiteSpace(sError)) Then
							lRet = -200
						Else
							bListEdited = folder.IsKeyFolderCompany OrElse folder.IsKeyFolderUser
						End If
					End If

				Else
					Dim request As New DorvaZa.FolderLinks.MyPBDeleteRequest
					With request
						.aid = gApiAid
						.sid = gApiSid
						.tzid = TimeZoneInfo.Local.Id
						.UserID = root.UserID
						.EntryIDs = sEntryIDs.ToList
					End With

					Dim httpAction As New OaApiClient.FolderLinks.MyPBDelete(gApiHttpClient)
					If (httpAction.DoAction(request) <> 0) Then
						sError = httpAction.HttpError.Message
						lRet = -200
					Else
						sError = PermissionDeniedEx.Message(httpAction.ResultObject)
						If (Not String.IsNullOrWhiteSpace(sError)) Then
							lRet = -200
						End If
					End If
				End If

			End If

			If (lRet = 0) AndAlso (iEntriesCount > 0) Then
				mainform.SetStatusBar("Contacts removed from " & sFolderName & ": " & iEntriesCount.ToString, 4)
			End If

			If (lRet = 0) AndAlso (iEntriesCount > 0) Then

				' bRemoveFromCurrentSR is only True when the folder is the current scope. The
				' screen is redrawn once after the loop, not once per entry.
				If bRemoveFromCurrentSR Then
					For i = 0 To iEntriesCount - 1
						If mainform.SRDisplay.RemoveEntryByEntryID(sEntryIDs(i), False, AccPBSRDisplay.SearchResultIndex_Enum.Current) Then
							bEntryChanged = True
						End If
					Next i

					If bEntryChanged Then
						mainform.SRDisplay.RefreshCurrentScreen()
					End If
				End If

				'Refresh dashboard based on the Removed source
				'20160217 Do not change Dashboard when delete resulted in the same contact being selected to refresh
				sPreviousEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
				' The dashboard is refreshed only if the active contact was among those removed.
				' Example: active "E2" with removed {"E1","E2"} gives sNewEntryID "E2", so it
				' refreshes. With removed {"E1"} it does not.
				sNewEntryID = ""
				For i = 0 To iEntriesCount - 1
					If sPreviousEntryID = sEntryIDs(i) Then
						sNewEntryID = sPreviousEntryID
						Exit For
					End If
				Next i
				If sNewEntryID.Length > 0 Then
					RefreshPersonalDashboard(mainform, "")
				End If
			End If

			' Jumping out of Try still runs Finally, so any sError set above is shown before
			' returning.
			GoTo ExitFunction

		Catch ex As Exception
			lRet = -213
			sError = "Error in myRemoveSRFromFolderOrList: " & ex.ToString

		Finally

			If (Not sError.Length = 0) Then
				MAIN1.oaMsgBox(mainform, sError, "")
			End If

		End Try

ExitFunction:

		' Returns 0 on success or cancel; -111, -186 or -187 from CanEditLinks; -199 when the ID
		' is no folder; -200 for an HTTP or permission failure; -213 on an exception.
		Return lRet

	End Function

	''' <summary>
	''' Adds the chosen contacts to a folder, list or root, and with bDoMove also unlinks them from
	''' the current scope. Returns 0, a code from CanEditLinks, -200 for an HTTP or permission
	''' failure, or -214 on an exception.
	''' </summary>
	Public Function AddSRToFolderOrListNet(mainform As DbmainFrm,
								ByVal sUniqueID As String,
								ByVal sFolderName As String,
								Optional ByVal bVerifyFirst As Boolean = False,
								Optional ByVal bDoMove As Boolean = False) As Integer

		'************************************************************************************************
		'* AddSRToFolderOrListNet()
		'* 20171120 Created to replace AddSRToList and AddSRToFolder
		'*
		'* Add contacts to a given Singular-ized folder/List name
		'*
		'* NOTES: 
		'*     'sUniqueID' = the UniqueID of the list/folder listed in PBDatabox data
		'*     Optionally, we can move a contact to another folder if that folder wasn't allowed to accept links
		'*
		'* EXITS: 
		'*       if no 'Current' SR or no contacts available
		'************************************************************************************************

		Dim sError As String = ""
		Dim bEntryChanged As Boolean
		Dim bIsContained As Boolean
		Dim fc As DorvaZa.FolderCache.Cache
		Dim lRet As Integer

		Try

			fc = mainform.mFolderCacheNet
			If (mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) <= 0) Then GoTo ExitFunction 'Should never get here

			Cursor.Current = Cursors.WaitCursor

			Dim pbRoot As DorvaZa.FolderCache.RootItem = Nothing
			Dim pbFolder As DorvaZa.FolderCache.FolderItem = Nothing
			Dim pbList As DorvaZa.FolderCache.ListItem = Nothing

			' Unlike the remove path, any message from CanEditLinks is shown unchanged, including
			' the not-found case -111.
			lRet = CanEditLinks(fc, sUniqueID, pbRoot, pbFolder, pbList, sError)

			'Determine which contacts to be added to the folder/List
			Dim iEntryCount As Integer = 0
			Dim sEntryIDs() As String = Nothing
			If lRet = 0 Then lRet = GetFolderContacts(mainform, iEntryCount, sEntryIDs, False, sFolderName, bVerifyFirst)

			'Add 'm to the folder/list
			Dim bListEdited As Boolean

			If (lRet = 0) AndAlso (iEntryCount > 0) Then

				If (Not pbList Is Nothing) Then
					Dim request As New DorvaZa.ListLinks.AddRequest
					With request
						.aid = gApiAid
						.sid = gApiSid
						.tzid = TimeZoneInfo.Local.Id
						.ListID = pbList.ListID
						.EntryIDs = sEntryIDs.ToList
					End With

					Dim httpAction As New OaApiClient.ListLinks.Add(gApiHttpClient)
					If (httpAction.DoAction(request) <> 0) Then
						sError = httpAction.HttpError.Message
						lRet = -200
					Else
						sError = PermissionDeniedEx.Message(httpAction.ResultObject)
						If (Not String.IsNullOrWhiteSpace(sError)) Then
							lRet = -200
						Else
							bListEdited = pbFolder.IsKeyFolderCompany OrElse pbFolder.IsKeyFolderUser
						End If
					End If

				ElseIf (Not pbFolder Is Nothing) Then
					Dim request As New DorvaZa.FolderLinks.AddRequest
					With request
						.aid = gApiAid
						.sid = gApiSid
						.tzid = TimeZoneInfo.Local.Id
						.FolderID = pbFolder.FolderID
						.EntryIDs = sEntryIDs.ToList
					End With

					Dim httpAction As New OaApiClient.FolderLinks.Add(gApiHttpClient)
					If (httpAction.DoAction(request) <> 0) Then
						sError = httpAction.HttpError.Message
						lRet = -200
					Else
						sError = PermissionDeniedEx.Message(httpAction.ResultObject)
						If (Not String.IsNullOrWhiteSpace(sError)) Then
							lRet = -200
						Else
							bListEdited = pbFolder.IsKeyFolderCompany OrElse pbFolder.IsKeyFolderUser
						End If
					End If

				Else
					Dim request As New DorvaZa.FolderLinks.MyPBAddRequest
					With request
						.aid = gApiAid
						.sid = gApiSid
						.tzid = TimeZoneInfo.Local.Id
						.UserID = pbRoot.UserID
						.EntryIDs = sEntryIDs.ToList
					End With

					Dim httpAction As New OaApiClient.FolderLinks.MyPBAdd(gApiHttpClient)
					If (httpAction.DoAction(request) <> 0) Then
						sError = httpAction.HttpError.Message
						lRet = -200
					Else
						sError = PermissionDeniedEx.Message(httpAction.ResultObject)
						If (Not String.IsNullOrWhiteSpace(sError)) Then
							lRet = -200
						End If
					End If
				End If

			End If

			' IF WE GET THIS FAR,  MOVE THE CONTACT TO ACCOMMODATE THE DRAG AND DROP 
			If (lRet = 0) AndAlso (iEntryCount > 0) Then

				' A move is an add to the destination followed by a delete from the source. The
				' delete is only reached after the add succeeded, so a failed add never strips
				' contacts from where they came from.
				If bDoMove Then

					' The source is the folder scope of the current search result. When it equals
					' the destination (compared ignoring case), nothing is deleted, because that
					' would undo the add just made.
					Dim fromUniqueListID = mainform.SRDisplay.CurrentSearchResult.FolderScopeID
					If (Not fromUniqueListID.Equals(sUniqueID, StringComparison.OrdinalIgnoreCase)) Then

						Dim fromRoot As DorvaZa.FolderCache.RootItem = Nothing
						Dim fromFolder As DorvaZa.FolderCache.FolderItem = Nothing
						Dim fromList As DorvaZa.FolderCache.ListItem = Nothing

						' If the source cannot be found in the cache, the move silently becomes a
						' plain add. The contacts stay linked in both places and lRet stays 0.
						If (Not FolderCacheFindEx.FindUniqueID(fc, fromUniqueListID, fromRoot, fromFolder, fromList, sError)) Then
							bDoMove = False

						ElseIf (Not fromList Is Nothing) Then
							' The most specific item found decides whether links may be removed
							' from the source. A source without that right turns the move into a
							' copy.
							bDoMove = fromList.CanEditContactLinks

						ElseIf (Not fromFolder Is Nothing) Then
							bDoMove = fromFolder.CanEditContactLinks

						ElseIf (Not fromRoot Is Nothing) Then
							bDoMove = fromRoot.CanEditContactLinks

						Else
							bDoMove = False
						End If

						'Don't move when the source already contains the destination list
						If (bDoMove) AndAlso (Not pbList Is Nothing) Then
							' This check only runs when the destination is a list. A root source
							' leaves bIsContained False, so the move goes ahead.
							If (Not fromList Is Nothing) Then
								bIsContained = FolderCacheFindEx.IsParentOfUniqueListID(fc, sUniqueID, fromList.ListID)
							ElseIf (Not fromFolder Is Nothing) Then
								' Example: dragging from folder F onto a list inside F adds the
								' contacts to the list and keeps them in F, since the folder IDs
								' match.
								bIsContained = pbFolder.FolderID.Equals(fromFolder.FolderID, StringComparison.OrdinalIgnoreCase)
							End If
							bDoMove = Not bIsContained
						End If

						If bDoMove Then

							' Deletes from the source use the same list, then folder, then root
							' order as the add. The root case is keyed by fromRoot.UserID.
							If (Not fromList Is Nothing) Then
								Dim request As New DorvaZa.ListLinks.DeleteRequest
								With request
									.aid = gApiAid
									.sid = gApiSid
									.tzid = TimeZoneInfo.Local.Id
									.ListID = fromList.ListID
									.EntryIDs = sEntryIDs.ToList
								End With

								Dim httpAction As New OaApiClient.ListLinks.Delete(gApiHttpClient)
								If (httpAction.DoAction(request) <> 0) Then
									sError = httpAction.HttpError.Message
									lRet = -200
								Else
									sError = PermissionDeniedEx.Message(httpAction.ResultObject)
									If (Not String.IsNullOrWhiteSpace(sError)) Then
										lRet = -200
									Else
										' bListEdited is OR-ed in, so a key-folder change from
										' either the add or the delete triggers the color and
										' folder panel refresh below.
										bListEdited = bListEdited OrElse fromFolder.IsKeyFolderCompany OrElse fromFolder.IsKeyFolderUser
									End If
								End If

							ElseIf (Not fromFolder Is Nothing) Then
								Dim request As New DorvaZa.FolderLinks.DeleteRequest
								With request
									.aid = gApiAid
									.sid = gApiSid
									.tzid = TimeZoneInfo.Local.Id
									.FolderID = fromFolder.FolderID
									.EntryIDs = sEntryIDs.ToList
								End With

								Dim httpAction As New OaApiClient.FolderLinks.Delete(gApiHttpClient)
								If (httpAction.DoAction(request) <> 0) Then
									sError = httpAction.HttpError.Message
									lRet = -200
								Else
									sError = PermissionDeniedEx.Message(httpAction.ResultObject)
									If (Not String.IsNullOrWhiteSpace(sError)) Then
										lRet = -200
									Else
										bListEdited = bListEdited OrElse fromFolder.IsKeyFolderCompany OrElse fromFolder.IsKeyFolderUser
									End If
								End If

							Else
								Dim request As New DorvaZa.FolderLinks.MyPBDeleteRequest
								With request
									.aid = gApiAid
									.sid = gApiSid
									.tzid = TimeZoneInfo.Local.Id
									.UserID = fromRoot.UserID
									.EntryIDs = sEntryIDs.ToList
								End With

								Dim httpAction As New OaApiClient.FolderLinks.MyPBDelete(gApiHttpClient)
								If (httpAction.DoAction(request) <> 0) Then
									sError = httpAction.HttpError.Message
									lRet = -200
								Else
									sError = PermissionDeniedEx.Message(httpAction.ResultObject)
									If (Not String.IsNullOrWhiteSpace(sError)) Then
										lRet = -200
									End If
								End If
							End If

						End If

					End If

				End If
			End If

			'Refresh Current Entry if in dashboard panel1 
			If (lRet = 0) AndAlso (iEntryCount > 0) Then

				'Remove any contacts from the current SearchResult?
				If bDoMove Then

					' Entries are only dropped from the search result on a real move, because
					' after a move they no longer belong to the scope being shown. On a plain add
					' or a refused move they stay listed.
					For i As Integer = 0 To iEntryCount - 1
						If (mainform.SRDisplay.RemoveEntryByEntryID(sEntryIDs(i), False, AccPBSRDisplay.SearchResultIndex_Enum.Current)) Then
							bEntryChanged = True
						End If
					Next i

					If (bEntryChanged) Then
						mainform.SRDisplay.RefreshCurrentScreen()
					End If

				End If

				'Refresh dashboard based on the Removed source
				'20160217 Do not change Dashboard when delete resulted in the same contact being selected to refresh
				Dim sPreviousEntryID As String = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
				Dim sNewEntryID As String = ""
				For i As Integer = 0 To iEntryCount - 1

					If (sPreviousEntryID = sEntryIDs(i)) Then
						sNewEntryID = sPreviousEntryID
						Exit For
					End If
				Next i

				' When the active contact is among those added, only its color data is cleared.
				' Otherwise all cached color data is cleared.
				If (bListEdited) Then

					'20180103: Refresh the color data for the added contacts!
					'(This will be important when these contacts are added to a list that has decorating field linked properties)
					'THINGS THAT ARE SET BY A LINKED DECORATING FIELD (EG. CATEGORY)...
					'	- The Link Field Changes
					'	- One or more contacts are then Added/Removed
					'	- ColorDataLinked for added/removed contacts property been deleted
					'
					'Previously, we were clearing All ColorDataLinked data.  This is a poor design because it forces data to be re-read unneccesarily.
					'By just clearing the data for the added contacts we ensure the data is always up-to-date!

					If (sNewEntryID.Length > 0) Then
						mainform.SRDisplay.ClearEntryColorDataCacheAll(sNewEntryID)
					Else
						mainform.SRDisplay.ClearColorDataCacheAll()
					End If

					mainform.SRDisplay.DrawDisplay(-1)

					'Refresh the FolderPanel data
					myRefreshPersonalDashboardPanelFolders(mainform, sNewEntryID)

				End If

				If (sNewEntryID.Length > 0) Then
					RefreshPersonalDashboard(mainform, "")
				End If

			End If

			'Display Status Message
			If (lRet = 0) AndAlso (iEntryCount > 0) Then
				' The status text says "added" on a move as well, because the add step is what
				' always happened.
				mainform.SetStatusBar("Contacts added to " & sFolderName & ": " & iEntryCount.ToString, 4)
			End If

			GoTo ExitFunction

		Catch ex As Exception

			lRet = -214
			sError = "Error in AddSRToFolderOrList: " & ex.ToString

		Finally
			' This runs even on the early GoTo, because leaving a Try block still executes
			' Finally.
			Cursor.Current = Cursors.Default

			If (Not String.IsNullOrWhiteSpace(sError)) Then
				MAIN1.oaMsgBox(mainform, sError, "")
			End If

		End Try

ExitFunction:

		Return lRet

	End Function

	''' <summary>
	''' Resolves sUniqueID in the folder cache and checks whether contact links may be changed
	''' there. Returns 0 if allowed, -111 if not found, -186 for the all-contacts root, and -187
	''' otherwise.
	''' </summary>
	Private Function CanEditLinks(fc As DorvaZa.FolderCache.Cache,
											sUniqueID As String,
											ByRef root As DorvaZa.FolderCache.RootItem,
											ByRef folder As DorvaZa.FolderCache.FolderItem,
											ByRef lst As DorvaZa.FolderCache.ListItem,
											Optional ByRef sError As String = Nothing) As Integer

		' The outputs are cleared first so callers never act on items left from an earlier lookup.
		root = Nothing
		folder = Nothing
		lst = Nothing

		If Not FolderCacheFindEx.FindUniqueID(fc, sUniqueID, root, folder, lst, sError) Then
			Return -111

		ElseIf Not lst Is Nothing Then
			' A list or folder match decides by its own right only; the root's rights are not
			' consulted then.
			If Not lst.CanEditContactLinks Then
				sError = "You cannot add or remove the contacts in '" & lst.Name & "'."
				Return -187
			End If
			Return 0

		ElseIf Not folder Is Nothing Then
			If Not folder.CanEditContactLinks Then
				sError = "You cannot add or remove the contacts in '" & folder.Name & "'."
				Return -187
			End If
			Return 0

		ElseIf Not root.CanEditContactLinks Then
			' Every contact already belongs to the all-contacts root, so it gets its own message
			' and code instead of a permission error.
			If (root.IsAllContacts) Then
				sError = "Every contact is automatically in '" & root.Name & "'."
				Return -186
			Else
				sError = "You cannot add or remove contacts for '" & root.Name & "'."
				Return -187
			End If

		Else
			Return 0
		End If

	End Function

	Public Function UndeleteFolder(mainform As DbmainFrm) As Integer

		'--------------------------------------------------------------
		' Purpose: 
		'   Undelete a deleted Folder
		' Parameters:
		'   mainform as Form = Required.  Pointer to call form so that modal forms
		'                                  will be opened on top of it
		' Returns:
		'   0
		' History:
		'   20170804 Created 
		'--------------------------------------------------------------

		Dim sError As String = ""

		Cursor.Current = Cursors.WaitCursor
		Dim bGBUSY As Boolean = gbBusyOn()

		Try

			Dim bRestored As Boolean
			Using frm As New frmUndeleteFolder
				With frm

					.SetupForm()

					.ShowDialog(mainform)
					bRestored = .Restored

					frm.Close()
				End With
			End Using

			If (bRestored) Then
				' The dialog does the restore itself; only its Restored flag is read. The cache is
				' reloaded before the tree is rebuilt from it.
				mainform.LoadFolderCacheNet(Nothing)
				ReloadFoldersNet(mainform)
				' Dashboard data is only reloaded when panel1 shows folders or mailing lists.
				If (IsDashboardPanel1_Folders() OrElse IsDashboardPanel1_MailingLists()) Then
					Dashboard_LoadData(mainform, False, True, False, "")
				End If
			End If

		Catch ex As Exception
			sError = ex.ToString()

		End Try

		If sError.Length > 0 Then MAIN1.oaMsgBox(mainform, sError, "")

		gBusyOff(bGBUSY)
		Cursor.Current = Cursors.Default

		' Nothing converts to 0 for an Integer, so this always returns 0.
		Return Nothing

	End Function

	Public Function UndeleteList(mainform As DbmainFrm) As Integer

		'--------------------------------------------------------------
		' Purpose: 
		'   Undelete a deleted List
		' Parameters:
		'   mainform as Form = Required.  Pointer to call form so that modal forms
		'                                  will be opened on top of it
		' Returns:
		'   0
		' History:
		'   20170804 Created 
		'--------------------------------------------------------------

		Dim sError As String = ""

		Cursor.Current = Cursors.WaitCursor
		Dim bGBUSY As Boolean = gbBusyOn()

		Try

			Dim bRestored As Boolean
			Using frm As New frmUndeleteList
				With frm
					.SetupForm()

					.ShowDialog(mainform)
					bRestored = .Restored

					frm.Close()
				End With
			End Using

			If (bRestored) Then
				' Same order as for folders: reload the cache, then the tree.
				mainform.LoadFolderCacheNet(Nothing)
				ReloadFoldersNet(mainform)
				If (IsDashboardPanel1_Folders() OrElse IsDashboardPanel1_MailingLists()) Then
					Dashboard_LoadData(mainform, False, True, False, "")

				End If
			End If

		Catch ex As Exception
			sError = ex.ToString()

		End Try

		If sError.Length > 0 Then MAIN1.oaMsgBox(mainform, sError, "")

		gBusyOff(bGBUSY)
		Cursor.Current = Cursors.Default

		Return Nothing

	End Function

	Function DeleteFolderOrListNet(mainform As DbmainFrm,
								   ByVal sUniqueID As String,
								   ByVal sName As String) As Integer

		'Delete an item from Folders/Lists net

		'20170320 Reload the treeview after the delete

		Dim lRet As Integer
		Dim sError As String = ""

		Cursor.Current = Cursors.WaitCursor
		Dim bGBUSY As Boolean = gbBusyOn()

		Try

			'Setup for Dialog questions
			If sUniqueID.Length = 0 Then
				' The selected node's Name holds its unique ID and its Text the display name.
				sUniqueID = mainform.tvFolders.SelectedNode.Name
				sName = mainform.tvFolders.SelectedNode.Text
			End If

			Dim sFolderID As String = ""
			Dim sParentListID As String = ""
			Dim sListID As String = ""

			Dim bDoDeleteFolder As Boolean = False
			Dim bDoDeleteList As Boolean = False
			Dim bDoReload As Boolean = False

			' Roots are checked first because they can never be deleted.
			If (AccFolderUniqueID.IsRootUniqueID(sUniqueID)) Then

				'Don't allow deletions of root level items
				sError = "Root level folders can't be deleted."
				lRet = -101

			ElseIf (AccFolderUniqueID.IsFolderUniqueID(sUniqueID)) Then

				' Here the ID is a folder unique ID, passed to FindFolder as is.
				sParentListID = sUniqueID

				Dim pbRoot As DorvaZa.FolderCache.RootItem = Nothing
				Dim pbFolder As DorvaZa.FolderCache.FolderItem = FolderCacheFindEx.FindFolder(mainform.mFolderCacheNet, sParentListID, pbRoot)
				If (pbFolder Is Nothing) Then
					sError = "Unable to delete the folder."
					lRet = -102
				ElseIf (Not pbFolder.CanDelete) Then
					sError = "You do not have permission to delete the folder."
					lRet = -103
				ElseIf (MAIN1.oaMsgBoxYesNo(mainform, "Are you sure you want to delete the Folder below?" & Environment.NewLine & Environment.NewLine & sName, "", True, False)) Then
					bDoDeleteFolder = True
					sFolderID = pbFolder.FolderID
				End If

			ElseIf (AccFolderUniqueID.IsListUniqueID(sUniqueID)) Then

				'Verify that the List's parent folder
				If Not (AccFolderUniqueID.ParseListUniqueID(sUniqueID, sFolderID, sListID)) Then
					lRet = -114
					sError = "Invalid unique list id"
				Else

					Dim pbRoot As DorvaZa.FolderCache.RootItem = Nothing
					Dim pbFolder As DorvaZa.FolderCache.FolderItem = FolderCacheFindEx.FindFolder(mainform.mFolderCacheNet, sFolderID, pbRoot)
					If (pbFolder Is Nothing) Then
						lRet = -104
						sError = "Unable to find the list's folder."
					ElseIf (Not pbFolder.CanCreateLists) Then
						sError = "You do not have permission to delete the list."
						lRet = -105
					ElseIf (MAIN1.oaMsgBoxYesNo(mainform, "Are you sure you want to delete the List below?" & Environment.NewLine & Environment.NewLine & sName, "", True, False)) Then
						bDoDeleteList = True
					End If
				End If

			End If

			'Delete/Archive Folder
			If (bDoDeleteFolder) Then
				Dim request As New DorvaZa.Folder.DeleteRequest
				With request
					.aid = gApiAid
					.sid = gApiSid
					.tzid = TimeZoneInfo.Local.Id
					.FolderID = sFolderID
				End With

				Dim httpAction As New OaApiClient.Folder.Delete(gApiHttpClient)
				If (httpAction.DoAction(request) <> 0) Then
					sError = httpAction.HttpError.Message
					lRet = -200
				Else
					Dim result = httpAction.ResultObject
					' An item the server reports as already deleted counts as success, so the tree
					' is still reloaded and the stale node goes away.
					If (result.PermissionDenied AndAlso Not result.AlreadyDeleted) Then
						sError = "You do not have permission to delete the folder."
						lRet = -113
					Else
						bDoReload = True
					End If
				End If
			End If

			'Delete/Archive the List
			If (bDoDeleteList) Then
				Dim request As New DorvaZa.Lists.DeleteRequest
				With request
					.aid = gApiAid
					.sid = gApiSid
					.tzid = TimeZoneInfo.Local.Id
					.ListID = sListID
				End With

				Dim httpAction As New OaApiClient.Lists.Delete(gApiHttpClient)
				If (httpAction.DoAction(request) <> 0) Then
					sError = httpAction.HttpError.Message
					lRet = -101
				Else
					Dim result = httpAction.ResultObject
					If (result.PermissionDenied AndAlso Not result.AlreadyDeleted) Then
						sError = "You do not have permission to delete the list."
						lRet = -112
					Else
						bDoReload = True
					End If
				End If
			End If

			'If it made it this far, then we want to reload the treeview with same nodes
			If (bDoReload) Then
				' The cache must be reloaded before the tree, because the tree is built from
				' mFolderCacheNet.
				mainform.LoadFolderCacheNet(Nothing)
				ReloadFoldersNet(mainform)
			End If


		Catch ex As Exception
			sError = ex.ToString()

		End Try

		If sError.Length > 0 Then MAIN1.oaMsgBox(mainform, sError, "")

		gBusyOff(bGBUSY)
		Cursor.Current = Cursors.Default

		' Returns 0 when deleted or declined, a negative code otherwise. The message has already
		' been shown.
		Return lRet

	End Function

	Public Sub FolderOptionsNet(mainform As DbmainFrm)

		'Show Folder options
		'20170418
		'20170501 checking updated property of the form
		'20170514 add option to update keyfolder options

		On Error Resume Next
		' With On Error Resume Next, a failing step moves on, so gBusyOff at the end still runs.
		Dim bGBUSY As Boolean = gbBusyOn()

		Dim bShowKeyFolderOptions As Boolean
		Dim bUpdatedKeyFolders As Boolean
		Dim bUpdatedFoldersList As Boolean

		Using frm As New frmFoldersOptionsNet

			With frm

				.SetupForm(gPBUserSettings, mainform.mFolderCacheNet)
				' The normal pointer is restored before the modal dialog opens.
				Cursor.Current = Cursors.Default 'json2
				.ShowDialog(mainform)

				'20170511 Need to update how Key Folders are handled
				'20170512 Move options logic to form
				bShowKeyFolderOptions = .ShowKeyFolderOptions

				' ShowKeyFolderOptions is honoured even when the first dialog was not saved. The
				' key folder dialog opens only after this one is disposed.
				If .Saved Then
					bUpdatedFoldersList = .UpdatedFolderCache '20170426
				End If
			End With
			frm.Close()
		End Using

		If (bShowKeyFolderOptions) Then
			bUpdatedKeyFolders = myKeyFolderOptionsNet(mainform)
			' A change from either dialog triggers the reload below.
			bUpdatedFoldersList = bUpdatedFoldersList OrElse bUpdatedKeyFolders
		End If

		If bUpdatedFoldersList Then
			Dim Scope As String = ""

			' The selected node's key is taken before the reload rebuilds the nodes, then found
			' again at any depth.
			If mainform.tvFolders.SelectedNode IsNot Nothing Then
				Scope = mainform.tvFolders.SelectedNode.Name
			End If

			ReloadFoldersNet(mainform)
			If Scope.Length > 0 Then

				Dim nArray = mainform.tvFolders.Nodes.Find(Scope, True)
				If (Not nArray Is Nothing AndAlso nArray.Length > 0) Then
					mainform.tvFolders.SelectedNode = nArray(0)
				End If
			End If

			' Key folder changes can alter contact colors everywhere, so the whole color cache is
			' cleared.
			If (bUpdatedKeyFolders) Then

				mainform.SRDisplay.ClearColorDataCacheAll()
				mainform.SRDisplay.DrawDisplay(-1)
			End If

			'20180814
			'The codes above might cause the column "Key Folder" to change Yes/No
			'Unfortunately, the selection for the panel1 list does not redraw.
			'Make sure to call refresh to make the selection draw again.
			myRefreshPersonalDashboardPanelFolders(mainform, "")
		End If

		gBusyOff(bGBUSY)

	End Sub

	Private Function myKeyFolderOptionsNet(mainform As DbmainFrm) As Boolean

		'Show Key Folder options
		'20170418

		On Error Resume Next
		Dim bUpdated As Boolean
		Dim bGBUSY As Boolean = gbBusyOn()

		Using frm As New frmKeyFolderOptionsNet
			With frm
				' SetupForm returns 0 on success. Otherwise the user gets a message and the
				' function returns False.
				If (.SetupForm(mainform) = 0) Then
					Cursor.Current = Cursors.Default 'json2

					.ShowDialog(mainform)
					bUpdated = (.UpdatedCompanyFolders OrElse .UpdatedUserFolders)

				Else
					MAIN1.oaMsgBox(mainform, "Unable to show the Key Folder options.", "")

				End If
			End With
			frm.Close()
		End Using

		gBusyOff(bGBUSY)
		Return bUpdated

	End Function

	Public Sub NewFolderListNet(mainform As DbmainFrm, sParentUniqueID As String, sParentFullName As String)
		'
		'NOTES: 
		'     'sParentUniqueID' = the UniqueID of the parent list/folder
		'****************************************************************************************

		'20111109 Create
		'20170712 Updated to work with both Lists and Folders.

		Dim lRet As Integer
		Dim sError As String = ""

		On Error Resume Next
		Dim bGBUSY As Boolean = gbBusyOn()

		Cursor.Current = Cursors.WaitCursor

		'Get the UniqueID of the currently selected node (if selected)
		If (String.IsNullOrWhiteSpace(sParentUniqueID)) Then
			' Without a parent ID, the selected node is used, and its FullPath serves as the name
			' shown in the dialog.
			sParentUniqueID = mainform.tvFolders.SelectedNode.Name
			sParentFullName = mainform.tvFolders.SelectedNode.FullPath
		End If

		'PHASE 1: Determine a few things before we request a name...
		'		  Make sure the source folder is not a root 
		'		  Make sure (if source is a list) that it's parent allows us to create lists
		Dim bCanGoToPhase2 As Boolean = True
		If AccFolderUniqueID.IsRootUniqueID(sParentUniqueID) Then
			bCanGoToPhase2 = False
			sError = "You cannot create a list under a root folder."

		Else

			Dim sFolderID As String = Nothing
			' A list parent means the new list goes under that list's folder. myCreateNewListNet
			' parses the list ID again itself.
			If AccFolderUniqueID.IsListUniqueID(sParentUniqueID) Then
				Dim sListID As String = Nothing
				AccFolderUniqueID.ParseListUniqueID(sParentUniqueID, sFolderID, sListID)

			Else
				sFolderID = sParentUniqueID
			End If

			Dim pbRoot As DorvaZa.FolderCache.RootItem = Nothing
			Dim pbFolder As DorvaZa.FolderCache.FolderItem = FolderCacheFindEx.FindFolder(mainform.mFolderCacheNet, sFolderID, pbRoot)
			If (pbFolder Is Nothing) Then
				bCanGoToPhase2 = False
				sError = "Unable to find the folder for the list."

			ElseIf (Not pbFolder.CanCreateLists) Then
				bCanGoToPhase2 = False
				sError = "You are not allowed to create a list under the selected folder."

			End If
		End If

		'PHASE 2: (Only move to phase 2 if we a source item AND fall in security rule above)
		Dim sNewName As String = ""
		' Only after the location passes the checks above is the name asked for.
		If (bCanGoToPhase2) Then

			Using frm As New frmNewListNet
				With frm
					.SetupForm(sParentFullName)
					Cursor.Current = Cursors.Default  'Json2
					.ShowDialog(mainform)
					Cursor.Current = Cursors.WaitCursor  'Json2

					' Cancelling leaves sNewName empty, so nothing is created and no message is
					' shown.
					If .bContinue Then sNewName = .NewListName
				End With
				frm.Close()
			End Using

		End If

		'PHASE 3: If we go a List name, lets create it.  MyCreateNewList will add it to the correct area
		If (Not String.IsNullOrWhiteSpace(sNewName)) Then

			Dim sNewListID As String = ""
			Dim sNewUniqueID As String = ""
			lRet = myCreateNewListNet(sNewName, sParentUniqueID, sNewListID, sNewUniqueID, sError)

			If (lRet = 0) Then
				mainform.LoadFolderCacheNet(Nothing)
				ReloadFoldersNet(mainform)
				' The new node is found by the unique ID built in myCreateNewListNet.
				Dim nArray = mainform.tvFolders.Nodes.Find(sNewUniqueID, True)
				If (Not nArray Is Nothing AndAlso System.Linq.Enumerable.Count(nArray) > 0) Then
					nArray(0).EnsureVisible()
				End If
			End If
		End If

		If sError.Length > 0 Then MAIN1.oaMsgBox(mainform, sError, "")

		Cursor.Current = Cursors.Default
		gBusyOff(bGBUSY)

		Return

	End Sub

	'20170712
	Private Function myCreateNewListNet(sNewName As String,
											ByVal sUniqueID As String,
											ByRef sNewListID As String,
											ByRef sNewUniqueID As String,
											ByRef sError As String) As Integer

		'NOTES:
		'  sNewName = the name of the list
		'  sUniqueID = the UniqueID of the Parent (either a Folder UniqueID (ie U:0F:001) or a List UniqueID (ie U:0L:00F:001)
		'  sNewListID = The new List's ListID that is returned by this call.
		'  sNewUniqueID = The UniqueID of the new List

		Try

			'Reset these values
			sNewListID = ""
			' Creates a list under a folder or list and returns its list ID and unique ID. The
			' outputs are cleared first so failures never return stale IDs. Codes: -101 for a list
			' ID parse failure or an exception, -102 for any other failure.
			sNewUniqueID = ""
			sError = ""

			'Get the List Type (Public or MyPB)
			Dim sRootID As String = ""
			Dim iRootTypeID As Integer
			Dim sFolderID As String = ""
			Dim iFolderTypeID As Integer
			Dim sListID As String = ""
			Dim sFolderUniqueID As String = ""

			'Has to have a valid UniqueID to work...
			If AccFolderUniqueID.IsListUniqueID(sUniqueID) Then
				If Not AccFolderUniqueID.ParseListUniqueID(sUniqueID, sFolderUniqueID, sListID) Then
					sError = "Error parsing the ListID"
					Return -101
				End If

			Else
				' For a folder parent, sListID stays empty, which makes the new list a top-level
				' list in that folder.
				sFolderUniqueID = sUniqueID

			End If

			If Not AccFolderUniqueID.ParseFolderUniqueID(sFolderUniqueID, sRootID, iRootTypeID, sFolderID, iFolderTypeID) Then
				sError = "Error parsing the FolderID"
				Return -102
			End If

			' Every root type other than 2 goes through the personal list call.
			If iRootTypeID = DorvaZa.Constants.Folder.RootType_Enum.PublicRoot Then 'Public root

				Dim request As New DorvaZa.Lists.PublicCreateRequest
				With request
					.aid = gApiAid
					.sid = gApiSid
					.tzid = TimeZoneInfo.Local.Id

					.Name = sNewName
					.FolderID = sFolderID
					.ParentListID = sListID
				End With

				Dim httpAction As New OaApiClient.Lists.PublicCreate(gApiHttpClient)
				If (httpAction.DoAction(request) <> 0) Then
					sError = httpAction.HttpError.Message
					Return -102
				Else
					Dim result = httpAction.ResultObject
					If (result.PermissionDenied) Then
						sError = "You do not have permission to create the list."
						Return -102
					Else
						sNewListID = result.ListID
						' The new unique ID is built from the folder's unique ID, not from the
						' parent list's.
						sNewUniqueID = AccFolderUniqueID.ListUniqueID(sFolderUniqueID, sNewListID)
					End If
				End If

			Else

				Dim request As New DorvaZa.Lists.MyListCreateRequest
				With request
					.aid = gApiAid
					.sid = gApiSid
					.tzid = TimeZoneInfo.Local.Id

					.Name = sNewName
					.FolderID = sFolderID
					.ParentListID = sListID
				End With

				Dim httpAction As New OaApiClient.Lists.MyListCreate(gApiHttpClient)
				If (httpAction.DoAction(request) <> 0) Then
					sError = httpAction.HttpError.Message
					Return -102
				Else
					Dim result = httpAction.ResultObject
					If (result.PermissionDenied) Then
						sError = "You do not have permission to create the list."
						Return -102
					Else
						sNewListID = result.ListID
						sNewUniqueID = AccFolderUniqueID.ListUniqueID(sFolderUniqueID, sNewListID)
					End If
				End If

			End If

		Catch ex As Exception
			sError = ex.ToString()
			Return -101
		End Try

		Return 0

	End Function

	Public Sub FolderPropertiesNet(mainform As DbmainFrm,
											  ByVal sUniqueID As String)

		'Setup/Edit a Folder Options
		'20170426
		'20170515 updated to use new forms
		'20170515 updated to support edit list.

		Dim updated As Boolean

		On Error Resume Next
		Cursor.Current = Cursors.WaitCursor
		Dim bGBUSY As Boolean = gbBusyOn()

		' With no ID given, the selected tree node is edited.
		If (sUniqueID.Length = 0) Then sUniqueID = mainform.tvFolders.SelectedNode.Name

		If (AccFolderUniqueID.IsRootUniqueID(sUniqueID)) Then

			' Root properties never set updated, so the tree is not reloaded for them.
			EditRootPropertiesNet(mainform, sUniqueID)

		ElseIf (AccFolderUniqueID.IsFolderUniqueID(sUniqueID)) Then

			EditFolderPropertiesNet(mainform, sUniqueID, updated)

		ElseIf (AccFolderUniqueID.IsListUniqueID(sUniqueID)) Then

			EditListPropertiesNet(mainform, sUniqueID, updated)

		End If

		If (updated) Then

			mainform.LoadFolderCacheNet(Nothing)
			ReloadFoldersNet(mainform)

			'Search for the recently edited item
			Dim nArray = mainform.tvFolders.Nodes.Find(sUniqueID, True)
			' Find searches all levels, so the edited item is shown even when nested.
			If (Not nArray Is Nothing AndAlso nArray.Count > 0) Then
				nArray(0).EnsureVisible()
			End If
		End If

		' Focus returns to the tree whatever path was taken.
		mainform.tvFolders.Focus()

		gBusyOff(bGBUSY)

		Cursor.Current = Cursors.Default

	End Sub

	Private Sub EditRootPropertiesNet(mainform As DbmainFrm, sUniqueID As String)

		Dim sError As String = ""

		Try
			Dim fc As DorvaZa.FolderCache.Cache = mainform.mFolderCacheNet

			Dim sRootID As String = ""
			Dim iRootTypeID As Integer
			' Parsing only validates the ID; FindRoot is given the full unique ID.
			If Not AccFolderUniqueID.ParseRootUniqueID(sUniqueID, sRootID, iRootTypeID) Then
				sError = "Invalid RootID"
			Else
				'Get the item
				Using frm As New frmFolderRootPropsNet
					Dim pbRoot As DorvaZa.FolderCache.RootItem = FolderCacheFindEx.FindRoot(fc, sUniqueID)
					' SetupForm returns True when the root can be shown; nothing is saved from
					' this dialog.
					If (Not pbRoot Is Nothing) AndAlso (frm.SetupForm(pbRoot) = True) Then
						frm.ShowDialog(mainform)
						frm.Close()
					Else
						sError = "Unable to setup properties"
					End If
				End Using

			End If

		Catch ex As Exception
			sError = ex.ToString

		End Try

		If sError.Length > 0 Then MAIN1.oaMsgBox(mainform, sError, "")

	End Sub

	Private Sub EditFolderPropertiesNet(mainform As DbmainFrm, sUniqueID As String, ByRef updated As Boolean)

		Dim sError As String = ""

		Try
			'Get the item
			Dim fc As DorvaZa.FolderCache.Cache = mainform.mFolderCacheNet

			Dim sRootID As String = ""
			Dim iRootTypeID As Integer
			Dim sFolderID As String = ""
			Dim iFolderTypeID As Integer
			If Not AccFolderUniqueID.ParseFolderUniqueID(sUniqueID, sRootID, iRootTypeID, sFolderID, iFolderTypeID) Then
				sError = "Invalid FolderID"
			Else

				' The root type in the folder ID picks the public or private edit call.
				If (iRootTypeID = DorvaZa.Constants.Folder.RootType_Enum.PublicRoot) Then 'Public root
					EditPublicFolder(mainform, sFolderID, updated, sError)
				Else
					EditMyFolder(mainform, sFolderID, updated, sError)
				End If

			End If

		Catch ex As Exception
			sError = ex.ToString()

		End Try

		If sError.Length > 0 Then MAIN1.oaMsgBox(mainform, sError, "")

	End Sub

	Private Function EditPublicFolder(mainform As DbmainFrm, sFolderID As String, ByRef Updated As Boolean, ByRef sError As String) As Integer

		Updated = False

		' The folder is read from the server, not the cache, so the dialog shows current values
		' and the current CanEdit.
		Dim pbFolder As DorvaZa.Folder.PublicEditGetResult = GetPublicFolder(sFolderID, sError)
		If (pbFolder Is Nothing) Then
			Return -111

		Else
			'-------------
			'Show the form
			Using frm As New frmFolderPublicPropsNet

				frm.SetupForm(pbFolder)
				frm.ShowDialog(mainform)

				' The dialog also opens for read-only users, but changes are only sent when
				' CanEdit is set.
				If (pbFolder.CanEdit) Then

					' Nothing is sent unless the name or the access changed.
					If (frm.UpdatedName OrElse frm.UpdatedAccess) Then

						'-------------
						'Update Properties
						Dim request As New DorvaZa.Folder.PublicEditUpdateRequest
						With request
							.aid = gApiAid
							.sid = gApiSid
							.tzid = TimeZoneInfo.Local.Id

							.FolderID = sFolderID
							.Name = frm.FolderName
							.UpdateAccess = frm.UpdatedAccess
							' Access fields are only filled when UpdateAccess is True, so
							' otherwise the server receives no access values.
							If .UpdateAccess Then
								.IsAccessReadOnly = frm.IsAccessReadOnly
								.AccessFullUserIDs = frm.AccessFullUserIDs
							End If
						End With

						Dim httpAction As New OaApiClient.Folder.PublicEditUpdate(gApiHttpClient)
						If (httpAction.DoAction(request) <> 0) Then
							sError = httpAction.HttpError.Message
							Return -112
						Else
							Dim result = httpAction.ResultObject
							If (result.PermissionDenied) Then
								If (result.AlreadyDeleted) Then
									sError = "The requested folder has already been deleted."
								ElseIf (result.NotFound) Then
									sError = "The requested folder could not be found."
								Else
									sError = "You do not have permission to delete the folder."
								End If
								Return -112
							End If
						End If

						' Updated is set only after the server accepted the change, which is what
						' triggers the reload in FolderPropertiesNet.
						Updated = True
					End If

				End If

			End Using

		End If

		' Returns 0 also when nothing was changed; -111 if the folder could not be read, -112 if
		' the update failed.
		Return 0

	End Function

	''' <summary>
	''' Returns Nothing with sError set when the call fails or is refused; AlreadyDeleted and
	''' NotFound arrive as refusals.
	''' </summary>
	Private Function GetPublicFolder(sFolderID As String, ByRef sError As String) As DorvaZa.Folder.PublicEditGetResult

		'Verify that the user has permissions to the folder
		Dim request As New DorvaZa.Folder.PublicEditGetRequest
		With request
			.aid = gApiAid
			.sid = gApiSid
			.tzid = TimeZoneInfo.Local.Id
			.FolderID = sFolderID
		End With

		Dim httpAction As New OaApiClient.Folder.PublicEditGet(gApiHttpClient)
		If (httpAction.DoAction(request) <> 0) Then
			sError = httpAction.HttpError.Message
			Return Nothing
		Else
			Dim result = httpAction.ResultObject
			If (result.PermissionDenied) Then
				If (result.AlreadyDeleted) Then
					sError = "The requested folder has already been deleted."
				ElseIf (result.NotFound) Then
					sError = "The requested folder could not be found."
				Else
					sError = "You do not have permission to delete the folder."
				End If
				Return Nothing
			Else
				Return result
			End If
		End If
	End Function

	Private Function EditMyFolder(mainform As DbmainFrm, sFolderID As String, ByRef Updated As Boolean, ByRef sError As String) As Integer

		Updated = False

		Dim pbFolder As DorvaZa.Folder.MyFolderEditGetResult = GetMyFolder(sFolderID, sError)
		If (pbFolder Is Nothing) Then
			Return -111

		Else
			'-------------
			'Show the form
			Using frm As New frmFolderPrivatePropsNet

				frm.SetupForm(pbFolder)
				frm.ShowDialog(mainform)

				If (pbFolder.CanEdit) Then

					If (frm.UpdatedName OrElse frm.UpdatedAccess) Then

						'-------------
						'Update Properties
						Dim request As New DorvaZa.Folder.MyFolderEditUpdateRequest
						With request
							.aid = gApiAid
							.sid = gApiSid
							.tzid = TimeZoneInfo.Local.Id

							.FolderID = sFolderID
							.Name = frm.FolderName
							.UpdateAccess = frm.UpdatedAccess
							' Private folders take three user ID sets, where public folders take a
							' read-only flag and full-access IDs.
							If .UpdateAccess Then
								.AccessFullUserIDs = frm.AccessFullUserIDs
								.AccessEditLinksOnlyUserIDs = frm.AccessEditLinksOnlyUserIDs
								.AccessReadOnlyUserIDs = frm.AccessReadOnlyUserIDs
							End If
						End With

						Dim httpAction As New OaApiClient.Folder.MyFolderEditUpdate(gApiHttpClient)
						If (httpAction.DoAction(request) <> 0) Then
							sError = httpAction.HttpError.Message
							Return -112
						Else
							Dim result = httpAction.ResultObject
							If (result.PermissionDenied) Then
								If (result.AlreadyDeleted) Then
									sError = "The requested folder has already been deleted."
								ElseIf (result.NotFound) Then
									sError = "The requested folder could not be found."
								Else
									sError = "You do not have permission to delete the folder."
								End If
								Return -112
							End If
						End If

						Updated = True
					End If

				End If

			End Using

		End If

		Return 0

	End Function

	Private Function GetMyFolder(sFolderID As String, ByRef sError As String) As DorvaZa.Folder.MyFolderEditGetResult

		'Verify that the user has permissions to the folder
		Dim request As New DorvaZa.Folder.MyFolderEditGetRequest
		With request
			.aid = gApiAid
			.sid = gApiSid
			.tzid = TimeZoneInfo.Local.Id
			.FolderID = sFolderID
		End With

		Dim httpAction As New OaApiClient.Folder.MyFolderEditGet(gApiHttpClient)
		If (httpAction.DoAction(request) <> 0) Then
			sError = httpAction.HttpError.Message
			Return Nothing
		Else
			Dim result = httpAction.ResultObject
			If (result.PermissionDenied) Then
				If (result.AlreadyDeleted) Then
					sError = "The requested folder has already been deleted."
				ElseIf (result.NotFound) Then
					sError = "The requested folder could not be found."
				Else
					sError = "You do not have permission to delete the folder."
				End If
				Return Nothing
			Else
				Return result
			End If
		End If
	End Function

	Private Sub EditListPropertiesNet(mainform As DbmainFrm, sUniqueID As String, ByRef updated As Boolean)

		Dim fc As DorvaZa.FolderCache.Cache
		Dim sError As String = ""

		Try
			fc = mainform.mFolderCacheNet

			Dim sRootID As String = ""
			Dim iRootTypeID As Integer
			Dim sFolderID As String = ""
			Dim iFolderTypeID As Integer
			Dim sListID As String = ""
			' This overload also returns the root type, which picks the public or private call.
			If Not AccFolderUniqueID.ParseListUniqueID(sUniqueID, sRootID, iRootTypeID, sFolderID, iFolderTypeID, sListID) Then
				sError = "Invalid ListID"
			Else

				If (iRootTypeID = DorvaZa.Constants.Folder.RootType_Enum.PublicRoot) Then 'Public root
					EditPublicList(mainform, sListID, updated, sError)
				Else
					EditMyList(mainform, sListID, updated, sError)
				End If

			End If


		Catch ex As Exception
			sError = ex.ToString

		End Try

		If sError.Length > 0 Then MAIN1.oaMsgBox(mainform, sError, "")

	End Sub

	Private Function EditPublicList(mainform As DbmainFrm, sListID As String, ByRef Updated As Boolean, ByRef sError As String) As Integer

		Updated = False

		Dim pbFolder As DorvaZa.Lists.PublicEditGetResult = GetPublicList(sListID, sError)
		If (pbFolder Is Nothing) Then
			Return -111

		Else
			'-------------
			'Show the form
			Using frm As New frmListPropsNet

				frm.SetupForm(pbFolder)
				frm.ShowDialog(mainform)

				If (pbFolder.CanEdit) Then

					' Only the list name can be changed here.
					If (frm.UpdatedName) Then

						'-------------
						'Update Properties
						Dim request As New DorvaZa.Lists.PublicEditUpdateRequest
						With request
							.aid = gApiAid
							.sid = gApiSid
							.tzid = TimeZoneInfo.Local.Id

							.ListID = sListID
							.Name = frm.ListName
						End With

						Dim httpAction As New OaApiClient.Lists.PublicEditUpdate(gApiHttpClient)
						If (httpAction.DoAction(request) <> 0) Then
							sError = httpAction.HttpError.Message
							' An HTTP failure returns -122, a refusal -112, and a failed read
							' -111.
							Return -122
						Else
							Dim result = httpAction.ResultObject
							If (result.PermissionDenied) Then
								If (result.AlreadyDeleted) Then
									sError = "The requested list has already been deleted."
								ElseIf (result.NotFound) Then
									sError = "The requested list could not be found."
								Else
									sError = "You do not have permission to delete the list."
								End If
								Return -112
							End If
						End If

						Updated = True
					End If

				End If

			End Using

		End If

		Return 0

	End Function

	Private Function GetPublicList(sListID As String, ByRef sError As String) As DorvaZa.Lists.PublicEditGetResult

		'Verify that the user has permissions to the list
		Dim request As New DorvaZa.Lists.PublicEditGetRequest
		With request
			.aid = gApiAid
			.sid = gApiSid
			.tzid = TimeZoneInfo.Local.Id
			.ListID = sListID
		End With

		Dim httpAction As New OaApiClient.Lists.PublicEditGet(gApiHttpClient)
		If (httpAction.DoAction(request) <> 0) Then
			sError = httpAction.HttpError.Message
			Return Nothing
		Else
			Dim result = httpAction.ResultObject
			If (result.PermissionDenied) Then
				If (result.AlreadyDeleted) Then
					sError = "The requested List has already been deleted."
				ElseIf (result.NotFound) Then
					sError = "The requested List could not be found."
				Else
					sError = "You do not have permission to delete the List."
				End If
				Return Nothing
			Else
				Return result
			End If
		End If
	End Function

	Private Function EditMyList(mainform As DbmainFrm, sListID As String, ByRef Updated As Boolean, ByRef sError As String) As Integer

		Updated = False

		Dim pbList As DorvaZa.Lists.MyListEditGetResult = GetMyList(sListID, sError)
		If (pbList Is Nothing) Then
			Return -111

		Else
			'-------------
			'Show the form
			Using frm As New frmListPropsNet

				frm.SetupForm(pbList)
				frm.ShowDialog(mainform)

				If (pbList.CanEdit) Then

					If (frm.UpdatedName) Then

						'-------------
						'Update Properties
						Dim request As New DorvaZa.Lists.MyListEditUpdateRequest
						With request
							.aid = gApiAid
							.sid = gApiSid
							.tzid = TimeZoneInfo.Local.Id

							.ListID = sListID
							.Name = frm.ListName
						End With

						Dim httpAction As New OaApiClient.Lists.MyListEditUpdate(gApiHttpClient)
						If (httpAction.DoAction(request) <> 0) Then
							sError = httpAction.HttpError.Message
							Return -122
						Else
							Dim result = httpAction.ResultObject
							If (result.PermissionDenied) Then
								If (result.AlreadyDeleted) Then
									sError = "The requested list has already been deleted."
								ElseIf (result.NotFound) Then
									sError = "The requested list could not be found."
								Else
									sError = "You do not have permission to delete the list."
								End If
								Return -112
							End If
						End If

						Updated = True
					End If

				End If

			End Using

		End If

		Return 0

	End Function

	Private Function GetMyList(sListID As String, ByRef sError As String) As DorvaZa.Lists.MyListEditGetResult

		'Verify that the user has permissions to the list
		Dim request As New DorvaZa.Lists.MyListEditGetRequest
		With request
			.aid = gApiAid
			.sid = gApiSid
			.tzid = TimeZoneInfo.Local.Id
			.ListID = sListID
		End With

		Dim httpAction As New OaApiClient.Lists.MyListEditGet(gApiHttpClient)
		If (httpAction.DoAction(request) <> 0) Then
			sError = httpAction.HttpError.Message
			Return Nothing
		Else
			Dim result = httpAction.ResultObject
			If (result.PermissionDenied) Then
				If (result.AlreadyDeleted) Then
					sError = "The requested List has already been deleted."
				ElseIf (result.NotFound) Then
					sError = "The requested List could not be found."
				Else
					sError = "You do not have permission to delete the List."
				End If
				Return Nothing
			Else
				Return result
			End If
		End If
	End Function

	Public Sub NewFolderNet(mainform As DbmainFrm)

		'Create a New Folder
		'20170512 Updated to put folder in the proper location

		On Error Resume Next
		' With On Error Resume Next, errors skip ahead, so the message and gBusyOff still run.
		Dim sError As String = ""
		Dim bGBUSY As Boolean = gbBusyOn()

		Cursor.Current = Cursors.WaitCursor


		'Step 1: Get Type and Name
		'			NOTE: If PERSONAL, Private Folder (1) else Public Folder (2)
		Dim sRootFolderID As String = ""
		Dim iRootFolderType As Integer
		Dim sNewFolderName As String = ""

		Using frm As New frmNewFolderNet
			' SetupForm returns 0 on success; otherwise its ErrorDescription is shown.
			If (frm.SetupForm(mainform.mFolderCacheNet, mainform.imlFolderIcons) = 0) Then
				Cursor.Current = Cursors.Default 'json2

				frm.ShowDialog(mainform)

				Cursor.Current = Cursors.WaitCursor  'json2
				' Cancelling leaves sNewFolderName empty, so no folder is created.
				If (frm.bContinue) Then
					sRootFolderID = frm.RootFolderID
					iRootFolderType = frm.RootFolderType
					sNewFolderName = frm.NewFolderName
				End If

				frm.Close()
			Else
				sError = frm.ErrorDescription

			End If
		End Using

		'Step 2: 
		'NEW: Use new API function CreateFolder()
		'	NOTE: If 'ID' = 0 then we created a new object, else return the new ID of the object)
		If (sNewFolderName.Length > 0) Then
			Dim sNewFolderID As String = ""

			Dim lRet As Integer = myCreateNewFolderNet(sNewFolderName, sRootFolderID, iRootFolderType, sNewFolderID, sError)
			If (lRet = 0) Then

				mainform.LoadFolderCacheNet(Nothing)
				ReloadFoldersNet(mainform)
				' The new folder's unique ID is built here from the root ID, root type and new
				' folder ID, so its node can be found in the rebuilt tree.
				Dim sNewFoldeRUniqueID = AccFolderUniqueID.UserDefinedFolderUniqueID(sRootFolderID, iRootFolderType, sNewFolderID)
				Dim nArray = mainform.tvFolders.Nodes.Find(sNewFoldeRUniqueID, True)
				If (Not nArray Is Nothing AndAlso System.Linq.Enumerable.Count(nArray) > 0) Then
					nArray(0).EnsureVisible()
				End If
			End If
		End If


		If sError.Length > 0 Then MAIN1.oaMsgBox(mainform, sError, "")

		Cursor.Current = Cursors.Default
		gBusyOff(bGBUSY)

		Return

	End Sub

	''' <summary>
	''' Creates a public folder when iRootType is 2, otherwise a personal folder owned by sRootID.
	''' Codes: -200 for HTTP, -102 if refused, -101 on an exception.
	''' </summary>
	Private Function myCreateNewFolderNet(sNewFolderName As String, sRootID As String, iRootType As Integer, ByRef sNewFolderID As String, ByRef sError As String) As Integer

		Try
			sNewFolderID = ""
			sError = ""

			' The public request carries no root ID; only the name is sent.
			If (iRootType = DorvaZa.Constants.Folder.RootType_Enum.PublicRoot) Then
				'Create New Public SubFolder
				Dim request As New DorvaZa.Folder.PublicCreateRequest
				With request
					.aid = gApiAid
					.sid = gApiSid
					.tzid = TimeZoneInfo.Local.Id
					.Name = sNewFolderName
				End With

				Dim httpAction As New OaApiClient.Folder.PublicCreate(gApiHttpClient)
				If (httpAction.DoAction(request) <> 0) Then
					sError = httpAction.HttpError.Message
					Return -200
				Else
					Dim result = httpAction.ResultObject
					If (result.PermissionDenied) Then
						sError = "You do not have permission to create the folder."
						Return -102
					Else
						sNewFolderID = result.FolderID
					End If
				End If

			Else
				'Create New MyPB SubFolder

				Dim request As New DorvaZa.Folder.MyFolderCreateRequest
				With request
					.aid = gApiAid
					.sid = gApiSid
					.tzid = TimeZoneInfo.Local.Id

					.UserID = sRootID
					.Name = sNewFolderName
				End With

				Dim httpAction As New OaApiClient.Folder.MyFolderCreate(gApiHttpClient)
				If (httpAction.DoAction(request) <> 0) Then
					sError = httpAction.HttpError.Message
					Return -200
				Else
					Dim result = httpAction.ResultObject
					If (result.PermissionDenied) Then
						sError = "You do not have permission to create the folder."
						Return -102
					Else
						sNewFolderID = result.FolderID
					End If
				End If

			End If

		Catch ex As Exception
			sError = ex.ToString()
			Return -101
		End Try

		Return 0

	End Function

	Public Sub ReloadFoldersNet(mainform As DbmainFrm)

		On Error Resume Next

		' Reloading keeps the view the user chose in cboFolders.
		Dim clsOptions As New FolderCacheNetLoadOptions
		clsOptions.Folders = CurrentTreeviewFolders(mainform)
		clsOptions.RemoveEmptyRootsWithNoDrop = True

		FolderCacheNet.LoadFolderCacheTV(mainform.mFolderCacheNet,
												   mainform.tvFolders,
												   clsOptions)

	End Sub

	Public Sub RefreshFolderTreeviewNet(mainform As DbmainFrm)
		'
		'NOTES: Does not collapse or expand the treeview.
		'	     Could just called DisplayFolderlistNet instead, but too many users are used to
		'		 the way that this worked.
		'20110309 Call the LoadFolderCache(), before reloading the treeview.
		'20170124 build a list of FolderUniqueIDs to Expand, then apply after rebuilding the Treeview

		On Error Resume Next   'If missing mainform or tvFolders
		Dim sCurrentScopeID As String = ""
		Dim bGBusy As Boolean

		Dim sUniqueIDs() As String = Nothing
		Dim iUniqueNameCount As Integer
		Dim bSuccess As Boolean
		Dim i As Integer

		Dim sWorkUniqueID As String = ""
		Dim sRootID As String = ""

		Cursor.Current = Cursors.WaitCursor
		bGBusy = gbBusyOn() 'SEE NOTES in gBusyOff below
		' The scope is read before the reload, which may drop its node.
		sCurrentScopeID = mainform.SRDisplay.FolderScopeID

		sWorkUniqueID = sCurrentScopeID

		' The walk goes from a list up through its parents and stops at a folder or a root. It
		' stops after 25 list levels.
		While (Not AccFolderUniqueID.IsRootUniqueID(sWorkUniqueID)) AndAlso (i < 25)

			If AccFolderUniqueID.IsFolderUniqueID(sWorkUniqueID) Then
				Dim sFolderID As String = ""
				AccFolderUniqueID.ParseFolderUniqueID(sWorkUniqueID, sRootID, sFolderID)

				ReDim Preserve sUniqueIDs(iUniqueNameCount)
				sUniqueIDs(iUniqueNameCount) = sRootID
				iUniqueNameCount += 1
				Exit While
			End If

			If AccFolderUniqueID.IsListUniqueID(sWorkUniqueID) Then
				' ContainsKey and the key indexer look only at the top-level nodes of tvFolders.
				If mainform.tvFolders.Nodes.ContainsKey(sWorkUniqueID) Then
					sWorkUniqueID = mainform.tvFolders.Nodes(sWorkUniqueID).Parent.Name

					ReDim Preserve sUniqueIDs(iUniqueNameCount)
					sUniqueIDs(iUniqueNameCount) = sWorkUniqueID
					iUniqueNameCount += 1

					i += 1
					Continue While

				Else
					iUniqueNameCount = 0

				End If
			Else
				iUniqueNameCount = 0
			End If
			Exit While
		End While

		'5/6/2013 Call the refresh folder cache method added to support refresh
		mainform.LoadFolderCacheNet(Nothing)
		' The cache is reloaded before the tree is rebuilt from it.
		ReloadFoldersNet(mainform)


		'Ensure that we select the same Path
		'20170124 After rebuilding the treeview, we need to reselect the current path
		'					This can cause problems where the ScopeID is no longer in the treeview
		Dim nArray = mainform.tvFolders.Nodes.Find(sCurrentScopeID, True)
		' Find searches all levels for the old scope; if it is found, that node is selected again.
		If nArray IsNot Nothing AndAlso nArray.Length > 0 Then

			nArray(0).EnsureVisible()
			mainform.tvFolders.SelectedNode = nArray(0)

			bSuccess = True
		End If

		'20170124 If case doesn't exist just fail back to tvFolders.SelectedNode
		If Not bSuccess Then
			' If the old scope is gone, the search result scope takes the node selected after the
			' reload.
			mainform.SRDisplay.FolderScopeID = mainform.tvFolders.SelectedNode.Name
			mainform.SRDisplay.FolderScopeName = mainform.tvFolders.SelectedNode.Text
		End If

		mainform.ActiveControl = mainform.panelSR
		gBusyOff(bGBusy) 'APPLY ANY CHANGES TO THE BUSY FLAG AS APPROPRIATE (see notes at gBusyOff)
		Cursor.Current = Cursors.Default

	End Sub

	Public Function CurrentTreeviewFolders(mainform As DbmainFrm) As AccPBTreeView2.accPBLoadTreeviewFolders_Enum

		'
		'***********************************************************************************************
		'** Return an Enum that represents the folders currently displayed in the treeview
		' This is used to call LoadFolderCacheNet()
		'***********************************************************************************************

		'HISTORY: 20170403  Created because we need to reload folders before reloading TV in a few places.
		'			 20170405  Remove ambiguous call to ReloadFolders and make sure that we always
		'										reload the treeview with the user choice, instead of defaulting.

		On Error Resume Next

		' The match is on the exact combo text; any other text, including empty, means all
		' folders.
		Select Case mainform.cboFolders.Text

			Case "Show My Folders"
				Return AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_MyPhoneBook

			Case "Show My Proxy Folders"
				Return AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_ProxyPhoneBook

			Case "Show 'All Contacts' Folder Only"
				Return AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_AllContacts

			Case Else
				Return AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_All

		End Select

	End Function

	''' <summary>
	''' Picks the entry IDs to add or remove and asks the user when needed. It shows its own errors,
	''' and returns -213 on an exception.
	''' </summary>
	Public Function GetFolderContacts(mainform As DbmainFrm,
											 ByRef iEntryCount As Integer,
											 ByRef sEntryIDs() As String,
											 ByVal bIsRemove As Boolean,
											 ByVal sFolderName As String,
											 Optional ByVal bVerifyFirst As Boolean = False) As Integer

		'NOTES
		'    NOTE: When we return from this routine, lRet can be a success (even if no contacts added regarding bVerifyFirst)
		'    NOTE: If we have a problem, this function will display a message as confirmation
		'    NOTE: The function will also generate an Error Message if it fails on the message
		'    NOTE: If cancel, we handles it as well!  If return code is 0 and iEntryCount = 0, then we canceled.
		Dim sError As String = ""
		Dim lRet As Integer
		Dim lChoice As Integer

		Try
			' iEntryCount is reset so every early exit reports no contacts.
			iEntryCount = 0

			If (mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) <= 0) Then GoTo ExitFunction 'Should never get here
			' lRet is still 0 here, so this block always runs.
			If (lRet = 0) Then

				'20181105 Add question whether to drop the Checked contacts or Highlighted contact when removing or adding contacts to folder
				Dim sTimeLinePrompt As String
				Dim sSharePrompt1 As String

				If (bIsRemove) Then
					sTimeLinePrompt = "Which contacts do you want to remove from"
					sSharePrompt1 = "Remove the contact from"
				Else
					sTimeLinePrompt = "Which contacts do you want to add to"
					sSharePrompt1 = "Add the contact to"
				End If

				'Determine whether more than 1 contact is checked or different from active contact
				Dim iCheckedCount As Integer = mainform.SRDisplay.CheckedCount(AccPBSRDisplay.SearchResultIndex_Enum.Current)
				' The question is asked when more than one contact is checked, or when the single
				' checked contact is not the active one. Example: checked {E5} with active E3
				' asks; checked {E3} with active E3 does not.
				Dim bMultiContacts As Boolean = False
				If (iCheckedCount > 1) Then
					bMultiContacts = True
				ElseIf (iCheckedCount = 1) _
					AndAlso (mainform.SRDisplay.CheckedEntryID(0, AccPBSRDisplay.SearchResultIndex_Enum.Current) <> mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)) Then
					bMultiContacts = True
				End If

				If (bMultiContacts) Then

					' With NoDropPrompt set, all checked contacts are used without asking.
					If (gPBUserSettings.NoDropPrompt) Then
						lChoice = 2
					Else
						' The wait cursor is remembered so it can be restored after the modal
						' question, which needs the normal pointer.
						Dim bWasWaitCursor = Cursor.Current = Cursors.WaitCursor
						Dim frmQ As New frmQuestion
						frmQ.SetupForm("Folder Contacts", sTimeLinePrompt & Environment.NewLine & "'" & sFolderName & "'?", "&Highlighted Contact Only", "&All Checked Contacts", "")
						Cursor.Current = Cursors.Default  'Json2
						frmQ.ShowDialog(mainform)
						lChoice = frmQ.lChoice
						frmQ = Nothing

						If bWasWaitCursor Then

							Cursor.Current = Cursors.WaitCursor
						End If
						If (mainform.Visible) Then mainform.Refresh() 'Remove Menu blackouts and text boxes
					End If

					' Any choice other than 1 or 2, such as closing the dialog, leaves iEntryCount
					' 0 with lRet 0, which callers treat as a cancel. bVerifyFirst is not
					' consulted on this path.
					If (lChoice = 1) Then

						'Single
						ReDim sEntryIDs(0)
						sEntryIDs(0) = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
						iEntryCount = 1

					ElseIf (lChoice = 2) Then

						'All
						Dim CurrentSR As AccPBSearchResult = mainform.SRDisplay.CurrentSearchResult
						iEntryCount = CurrentSR.CheckedCount()
						' Fills sEntryIDs with checked entries 0 to iEntryCount-1. On a non-zero
						' return, the search result's own error text is shown.
						lRet = CurrentSR.GetCheckedEntryIDs(0, iEntryCount - 1, sEntryIDs)
						If lRet <> 0 Then
							sError = CurrentSR.ErrorDescription
						End If
						CurrentSR = Nothing
					End If

				Else

					'Only 1 contact will be added/removed as determined by this 
					If (Not bVerifyFirst _
						 OrElse (MAIN1.oaMsgBoxYesNo(mainform, sSharePrompt1 & " '" & sFolderName & "'?", "", False, False) = True)) Then

						' This is reached only without bVerifyFirst or after a Yes. A No leaves
						' iEntryCount 0 and lRet 0.
						ReDim sEntryIDs(0)
						sEntryIDs(0) = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
						iEntryCount = 1

					End If

				End If
			End If

		Catch ex As Exception
			lRet = -213
			sError = "Error in GetFolderContacts: " & ex.ToString

		Finally

			If (Not sError.Length = 0) Then
				MAIN1.oaMsgBox(mainform, sError, "")
			End If

		End Try


ExitFunction:

		Return lRet

	End Function

End Module
End Namespace
