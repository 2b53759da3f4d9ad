' Runs the calendar search flow. It shows an options dialog and, if a contact name or company was
' entered, turns it into contact IDs with a lookup call. It then sends a calendar-view search and
' shows the results dialog, whose selection can move to a day, open a task or appointment editor,
' or delete items in groups and reload. A Saved flag gates each stage and is cleared by any failed
' lookup, so later stages are skipped. Errors collect in one string that is shown at the single
' exit, which also re-enables the main form and restores the busy state captured at entry.
Option Explicit On
Option Infer Off
Option Strict On

Namespace QUAVABEX
Public Module FrmAccCalMainModSearch

	Public Sub SearchCal(ByVal mainform As frmAccCalMain)
		Dim Result As Integer
		Dim strError As String = ""
		Dim Saved As Boolean
		Dim lBusy As Boolean

		' Any unhandled exception, including the one thrown after a failed calendar search, lands
		' in hError. hError sets code -34 and resumes at LabelExit, so cleanup still runs.
		On Error GoTo hError

		' The busy state read here is handed back to CalBusyOff at exit.
		lBusy = mMainCal2.bCalBusyOn

		mainform.rbWebCat.Visible = False

		' The category IDs for the currently shown index become FilterByCalCatIDs in the search
		' request.
		Dim sCommaCalCatIDs As String = mainform.msShowCatID(mainform.DefaultShowIndex)

		' The search stages below read their criteria from this object after the dialog closes.
		Dim options As QUAVABEX.FormModels.CalSearchOptions = mainform.LastCalSearchOptions

		'user settings that CalSearchOptionsForm need
		options.Setting_StartOnMonday = AccCalGlobalsNet.gCalUserSettings.StartOnMonday

		Using form As New CalSearchOptionsForm
			Result = form.SetupForm(options)
			' A nonzero setup result skips the dialog and leaves Saved False, so no search runs
			' and only the error is shown.
			If Result = 0 Then
				Cursor.Current = Cursors.Default
				form.ShowDialog(mainform)
				Saved = form.Saved
			Else
				strError = form.ErrorDescription
			End If
		End Using

		Dim sCommaContactLinks As String = ""

		If Saved Then
			' A contact lookup runs only when at least one of the three fields is non-empty;
			' otherwise sCommaContactLinks stays empty and no contact filter applies.
			Dim nameSearch As Boolean = options.ContactFirstName.Length > 0 OrElse options.ContactLastName.Length > 0 OrElse options.ContactCompany.Length > 0

			If nameSearch Then
				mainform.Enabled = False

				mainform.MessageShow("Processing your request...")

				Dim LookupReq As New DorvaZa.PBSearch.SimpleRequest
				LookupReq.aid = ApiCredentials.gApiAid
				LookupReq.sid = ApiCredentials.gApiSid
				LookupReq.tzid = TimeZoneInfo.Local.Id
				LookupReq.FirstName = options.ContactFirstName
				LookupReq.LastName = options.ContactLastName
				LookupReq.Company = options.ContactCompany
				' This asks for one more than the accepted limit so that overflow can be detected.
				' If 101 come back, Count > 100 gives error -3; if exactly 100 come back, they are
				' all used.
				LookupReq.MaxCount = 101

				Dim LookupExec As New OaApiClient.PBSearch.Simple(ApiHttpClient.gApiHttpClient)
				' A failed lookup clears Saved, so the calendar search and result dialog are
				' skipped and the message is shown at exit.
				If LookupExec.DoAction(LookupReq) <> 0 Then
					strError = "Unable to do the search." & System.Environment.NewLine & System.Environment.NewLine & LookupExec.HttpError.Message
					Result = -101
					Saved = False
				Else
					Dim Contacts As List(Of DorvaZa.PBSearch.ContactItem) = Nothing
					Dim LookupResult As DorvaZa.PBSearch.SimpleResult = LookupExec.ResultObject
					If LookupResult IsNot Nothing Then
						Contacts = LookupResult.Contacts
					End If
					If Contacts Is Nothing OrElse Contacts.Count <= 0 Then
						'no contacts found
						strError = "No Matching Contacts Found"
						Result = -2
						Saved = False
					ElseIf Contacts.Count > 100 Then
						strError = "Too many matching contacts were found. Please try again and enter more contact information."
						Result = -3
						Saved = False
					Else
						' EntryIDs are joined with semicolons, e.g. IDs 12 and 40 give "12;40",
						' which becomes FilterByContactLinks.
						sCommaContactLinks = ""
						For Each oneContact As DorvaZa.PBSearch.ContactItem In Contacts
							If sCommaContactLinks.Length = 0 Then
								sCommaContactLinks = CStr(oneContact.EntryID)
							Else
								sCommaContactLinks &= ";" & CStr(oneContact.EntryID)
							End If
						Next
					End If
				End If
			End If
		End If

		Dim result1 As DorvaZa.CalView.SearchResult = Nothing

		If Saved Then
			mainform.Enabled = False

			mainform.MessageShow("Processing your request...")

			Dim calViewReq As New DorvaZa.CalView.SearchRequest
			With calViewReq
				.aid = ApiCredentials.gApiAid
				.sid = ApiCredentials.gApiSid
				.tzid = TimeZoneInfo.Local.Id
				.AssignedToUid = mainform.DefaultShowUid

				' Both dates are passed through NoTimezoneDateOnly before they go into the
				' request.
				.SearchDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(options.StartDate)
				.TotalDays = options.TotalDays

				.TodayDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(Date.Now)
				.SearchAppts = True
				.SearchTasks = True

				.GetItemIsDeleted = False
				.GetItemAssignedByMe = AccCalGlobalsNet.gCalUserSettings.ShowAssignedEvents
				.GetItemContactLinks = True
				.GetItemCatLinks = True
				.GetItemReminders = False

				.FilterByContactLinks = sCommaContactLinks
				.FilterByCalCatIDs = sCommaCalCatIDs

				.TextFilterByString = ""
				.TextFilterBy = DorvaZa.CalView.SearchRequest.TextFilterBy_Enum.None

				' Blank or whitespace text leaves the filter at None. Otherwise CommentOnly wins
				' over SubjectOnly, neither flag means subject-or-comment, and SearchExact picks
				' Exact over Contains.
				If String.IsNullOrWhiteSpace(options.SearchFor) = False Then
					.TextFilterByString = options.SearchFor
					If options.CommentOnly Then
						If options.SearchExact Then
							.TextFilterBy = DorvaZa.CalView.SearchRequest.TextFilterBy_Enum.CommentExact
						Else
							.TextFilterBy = DorvaZa.CalView.SearchRequest.TextFilterBy_Enum.CommentContains
						End If
					ElseIf options.SubjectOnly Then
						If options.SearchExact Then
							.TextFilterBy = DorvaZa.CalView.SearchRequest.TextFilterBy_Enum.SubjectExact
						Else
							.TextFilterBy = DorvaZa.CalView.SearchRequest.TextFilterBy_Enum.SubjectContains
						End If
					Else
						If options.SearchExact Then
							.TextFilterBy = DorvaZa.CalView.SearchRequest.TextFilterBy_Enum.SubjectOrCommentExact
						Else
							.TextFilterBy = DorvaZa.CalView.SearchRequest.TextFilterBy_Enum.SubjectOrCommentContains
						End If
					End If
				End If
			End With

			Dim calViewExec As New OaApiClient.CalView.Search(ApiHttpClient.gApiHttpClient)
			If calViewExec.DoAction(calViewReq) <> 0 Then
				' The throw goes to hError, so the user sees "Unexpected Error in SearchCal"
				' rather than the lookup-style message.
				Throw New Exception(calViewExec.HttpError.Message)
			End If

			result1 = calViewExec.ResultObject

		End If

		If Saved Then
			' The result form fills this object; the Do flags are read only after the dialog
			' closes.
			Dim uiSelect As New QUAVABEX.FormModels.CalSearchResult

			Using form As New CalSearchResultForm
				Result = form.SetupForm(result1, uiSelect)
				' The progress message is hidden before the result dialog is shown.
				mainform.MessageHide()
				If Result = 0 Then
					Cursor.Current = Cursors.Default
					form.ShowDialog(mainform)
				Else
					strError = form.ErrorDescription
				End If
			End Using

			If Result = 0 Then
				If uiSelect.DoGoToDay Then
					' The view switches to Day only when it is in none of Day, Week or Column
					' mode; those three keep their mode and just move focus.
					If Not mainform.IsShowMode_Day AndAlso Not mainform.IsShowMode_Week AndAlso Not mainform.IsShowMode_Column Then
						mainform.SetShowMode_Day()
					End If
					mainform.SetFocusDate(uiSelect.GoToDate, False)
				End If
			End If
			If Result = 0 Then
				If uiSelect.DoEditTask Then
					' The editor's return value replaces Result, so a nonzero edit result skips
					' the delete stage.
					Result = FrmAccCalMainModTaskNet.EditTaskNet(mainform, uiSelect.EditTaskID, -1)
				ElseIf uiSelect.DoEditAppt Then
					Result = FrmAccCalMainModApptNet.EditApptNet(mainform, uiSelect.EditApptID, -1)
				End If
			End If
			If Result = 0 Then
				If uiSelect.DoDelete Then
					If uiSelect.DeleteTaskIDs?.Count > 0 OrElse uiSelect.DeleteApptIDs?.Count > 0 Then
						' Tasks are deleted before appointments. Appointments are deleted only if
						' the task delete returned 0, and data reloads only if both succeeded.
						Result = GroupDeleteTaskIDs(uiSelect.DeleteTaskIDs, strError)
						If Result = 0 Then
							Result = GroupDeleteApptIDs(uiSelect.DeleteApptIDs, strError)
						End If

						If Result = 0 Then
							Dim idate As Date = mainform.calTrio.FocusDate
							' The reload keeps the current focus date.
							mainform.LoadData(idate, True, False, False, False, False, False, False, False, False, False, False, False)
						End If
					End If
				End If
			End If
		End If

LabelExit:

		' Resume Next here stops a failing cleanup step from jumping back into hError.
		On Error Resume Next

		mainform.MessageHide()

		If strError.Length > 0 Then
			mMainCal2.oaMsgBox(mainform, strError)
		End If

		' The form is re-enabled on every path, including those that never disabled it.
		mainform.Enabled = True

		mMainCal2.CalBusyOff(lBusy)

		Exit Sub

hError:
		strError = "Unexpected Error in SearchCal:" & System.Environment.NewLine & Err.Description
		Result = -34

		Resume LabelExit

	End Sub

	''' <summary>
	''' Sends all task IDs in one delete-list request. It returns 0 when the list is null or empty
	''' or the delete succeeded. On failure it sets sError and returns -101 for an HTTP failure,
	''' -102 for a null result and -103 for permission denied.
	''' </summary>
	Private Function GroupDeleteTaskIDs(IDs As List(Of String), ByRef sError As String) As Integer

		If IDs?.Count > 0 Then
			'their deletions
			Dim listReq As New DorvaZa.CalItemTask.DeleteListRequest
			listReq.aid = ApiCredentials.gApiAid
			listReq.sid = ApiCredentials.gApiSid
			listReq.tzid = TimeZoneInfo.Local.Id
			listReq.TaskIDs = IDs


			Dim listExec As New OaApiClient.CalItemTask.DeleteList(ApiHttpClient.gApiHttpClient)
			If listExec.DoAction(listReq) <> 0 Then
				sError = "Unable to do the delete." & System.Environment.NewLine & System.Environment.NewLine & listExec.HttpError.Message
				Return -101
			End If

			Dim listResult As DorvaZa.CalItemTask.DeleteListResult = listExec.ResultObject
			If listResult Is Nothing Then
				sError = "Unable to do the delete." & System.Environment.NewLine & System.Environment.NewLine & "Result object is null"
				Return -102
			End If
			If listResult.PermissionDenied Then
				sError = "Unable to do the delete." & System.Environment.NewLine & System.Environment.NewLine & "Permission denied"
				Return -103
			End If


		End If


		Return 0
	End Function

	''' <summary>
	''' Mirrors GroupDeleteTaskIDs for appointment IDs, with the same return codes and the same skip
	''' on a null or empty list.
	''' </summary>
	Private Function GroupDeleteApptIDs(IDs As List(Of String), ByRef sError As String) As Integer

		If IDs?.Count > 0 Then
			'their deletions
			Dim listReq As New DorvaZa.CalItemAppt.DeleteListRequest
			listReq.aid = ApiCredentials.gApiAid
			listReq.sid = ApiCredentials.gApiSid
			listReq.tzid = TimeZoneInfo.Local.Id
			listReq.ApptIDs = IDs


			Dim listExec As New OaApiClient.CalItemAppt.DeleteList(ApiHttpClient.gApiHttpClient)
			If listExec.DoAction(listReq) <> 0 Then
				sError = "Unable to do the delete." & System.Environment.NewLine & System.Environment.NewLine & listExec.HttpError.Message
				Return -101
			End If

			Dim listResult As DorvaZa.CalItemAppt.DeleteListResult = listExec.ResultObject
			If listResult Is Nothing Then
				sError = "Unable to do the delete." & System.Environment.NewLine & System.Environment.NewLine & "Result object is null"
				Return -102
			End If
			If listResult.PermissionDenied Then
				sError = "Unable to do the delete." & System.Environment.NewLine & System.Environment.NewLine & "Permission denied"
				Return -103
			End If


		End If


		Return 0
	End Function


End Module
End Namespace
