' Deletes every contact in the main form's Current Search Result through the contact delete API,
' one Entry ID at a time. GroupDelete checks the user's rights and that the result is not empty,
' then asks for confirmation twice. It then shows a stoppable progress form while looping over a
' snapshot of Entry IDs. Each contact that is deleted, or already deleted, is also removed from
' the search result display. Counters for each outcome feed a closing summary message, and the
' busy state taken at the start is released at the end.
Namespace QUAVABEX
Module DbMainModGroupDeleteApi

	Public Sub GroupDelete(ByVal mainform As DbmainFrm)

		'----------------------------------------------------------------------------------------
		' This sub will delete all of the contacts in the Current Search Result.
		'----------------------------------------------------------------------------------------

		On Error Resume Next

		Dim bStopped As Boolean
		Dim iCount As Integer
		Dim iCountDeleted As Integer
		Dim iCountNotDeleted As Integer
		Dim iCountPermDenied As Integer
		Dim bActionOn As Boolean
		Dim bOkToGo As Boolean
		Dim ssMsg As String

		' The returned flag is passed back to gBusyOff at the end, so these two calls must stay
		' paired on every path through the sub.
		bActionOn = gbBusyOn()

		'---------------------------------------------------------------------
		' verify that the owner wishes to delete all of the addresses
		'  in the Search Result. If not get out.  
		'---------------------------------------------------------------------

		With mainform

			'--------------------
			' rights check
			'--------------------
			If Not gPBUserRights.Contact_GroupDelete Then
				' Rights are checked in order: first the group-delete right, then at least one of
				' the two contact-delete rights. Only when both pass and the result is non-empty
				' does bOkToGo become True.
				oaMsgBox(mainform, "You do not have permission to use this feature." & Environment.NewLine &
							 "Contact your network administrator for more information.", "")
			ElseIf Not gPBUserRights.ContactDelete_OwnerOrProxy AndAlso Not gPBUserRights.ContactDelete_AnyOwner Then
				oaMsgBox(mainform, "You do not have permission to delete contacts.", "")
			ElseIf (.SRDisplay().ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) = 0) Then
				oaMsgBox(mainform, "The Current Search Result is empty." &
									Environment.NewLine & Environment.NewLine &
									"This option allows all contacts in the Current Search Result to be deleted.", "")
			Else
				bOkToGo = True
			End If

			If bOkToGo Then
				' Two separate Yes/No prompts must both be answered Yes. A No on the first prompt
				' skips the second.
				bOkToGo = oaMsgBoxYesNo(mainform,
					"Are you sure you want to DELETE all contacts in the Current Search Result?" &
						Environment.NewLine & Environment.NewLine &
						"You may want to use the 'Remove Contacts from Folder or List' option under the 'Folders' menu instead.", "", True, False)

				If bOkToGo Then
					bOkToGo = oaMsgBoxYesNo(mainform,
						"Last chance to change your mind." & Environment.NewLine & Environment.NewLine &
							"Are you sure you want to DELETE all contacts in the Current Search Result?", "", True, False)
				End If

				If bOkToGo Then
					Using frm = New frmStopPercent

						frm.Text = "Delete Contacts"
						frm.SetMessage("")
						frm.PercentOn()

						frm.StartModalSim(mainform)

						iCountDeleted = 0

						' iCount drives both the progress bar and the summary comparisons, and it
						' is taken from the display count rather than from eidlist.Count.
						iCount = .SRDisplay().ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current)

						'---------------------------------
						' Create a string array containing the Entry IDs of all of the contacts to be deleted.
						'   We do this to prevent problems that can occur when the contacts in the SR List
						'   change while we are using the SR List to delete the contacts.
						'---------------------------------
						Dim eidlist As List(Of String) = .CurrentSREidList()
						Dim tempcount As Integer = 0

						For Each eid In eidlist

							' Stopped is polled once per contact before its request is sent, so
							' the contact already in progress finishes and the remaining ones are
							' skipped.
							If frm.Stopped = True Then
								bStopped = True
								Exit For
							Else
								' Progress is reported before the increment, so the first contact
								' shows 0 of iCount and the last shows iCount-1.
								frm.SetPercent(tempcount, iCount, False)
								tempcount += 1
							End If

							' A new request and caller are built for each contact, carrying the
							' session credentials and the local time zone id.
							Dim apirequest As DorvaZa.Contact.DeleteRequest = New DorvaZa.Contact.DeleteRequest()
							apirequest.aid = ApiCredentials.gApiAid
							apirequest.sid = ApiCredentials.gApiSid
							apirequest.tzid = TimeZoneInfo.Local.Id
							apirequest.EntryID = eid

							Dim apicaller As OaApiClient.Contact.Delete =
								New OaApiClient.Contact.Delete(ApiHttpClient.gApiHttpClient)
							Dim status As Integer = apicaller.DoAction(apirequest)
							' A nonzero status or a missing result object counts as an error and
							' moves on to the next Entry ID without changing the display.
							If status <> 0 Then
								iCountNotDeleted = iCountNotDeleted + 1
								Continue For
							End If

							Dim result As DorvaZa.Contact.DeleteResult = apicaller.ResultObject

							If result Is Nothing Then
								iCountNotDeleted = iCountNotDeleted + 1
								Continue For
							End If

							' When PermissionDenied is set, NotFound counts as an error,
							' AlreadyDeleted counts as deleted and is removed from the display,
							' and any other case counts as no permission. When it is not set, the
							' delete succeeded.
							If result.PermissionDenied Then
								If result.NotFound Then
									iCountNotDeleted = iCountNotDeleted + 1
								ElseIf result.AlreadyDeleted Then
									iCountDeleted = iCountDeleted + 1
									.SRDisplay().RemoveEntryByEntryIDAll(eid, True)
								Else
									iCountPermDenied = iCountPermDenied + 1
								End If
							Else
								iCountDeleted = iCountDeleted + 1
								.SRDisplay().RemoveEntryByEntryIDAll(eid, True)
							End If
						Next

						frm.StopModalSim()

						frm.Close()
					End Using

					ssMsg = ""
					' The cancel message appears only when Stop was pressed before every contact
					' was deleted. Otherwise a shortfall gives a breakdown: for example, iCount 10
					' with 7 deleted, 2 denied and 1 error reports "7 out of 10", then 2 with no
					' delete permission and 1 with errors.
					If bStopped AndAlso iCountDeleted < iCount Then
						ssMsg = "Operation Canceled." & Environment.NewLine & Environment.NewLine
						If iCountDeleted = 0 Then
							ssMsg = ssMsg & "No contacts deleted."
						ElseIf iCountDeleted = 1 Then
							ssMsg = ssMsg & "1 contact already deleted."
						Else
							ssMsg = ssMsg & CStr(iCountDeleted) & " contacts already deleted."
						End If
					ElseIf iCountDeleted < iCount Then
						ssMsg = "Not all contacts were deleted." &
												Environment.NewLine & Environment.NewLine &
												CStr(iCountDeleted) & " out of " & CStr(iCount) & " were sucessfully deleted." &
												Environment.NewLine & Environment.NewLine
						If iCountPermDenied > 0 Then
							ssMsg = ssMsg & CStr(iCountPermDenied) & " with no delete permission" & Environment.NewLine
						End If
						If iCountNotDeleted > 0 Then
							ssMsg = ssMsg & CStr(iCountNotDeleted) & " with errors trying to delete"
						End If
					Else
						ssMsg = "Deleting Complete" & Environment.NewLine & Environment.NewLine
						If iCountDeleted = 1 Then
							ssMsg = ssMsg & "1 contact sucessfully deleted."
						Else
							ssMsg = ssMsg & CStr(iCountDeleted) & " contacts sucessfully deleted."
						End If
					End If

					oaMsgBox(mainform, ssMsg, "")
				End If
			End If

			' Focus returns to the search result panel on every path, including when rights are
			' missing or the prompts are declined.
			.ActiveControl = .panelSR

		End With 'mainform

		gBusyOff(bActionOn)

		' The cursor is reset to the default whatever the outcome.
		Cursor.Current = Cursors.Default

	End Sub

End Module
End Namespace
