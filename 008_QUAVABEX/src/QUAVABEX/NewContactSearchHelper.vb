' Guides the search that comes before creating a contact. A first dialog collects a first name,
' last name and company. A search looks for existing matches through the API, capped at 50. A
' second dialog then lists the matches, and the user's choice becomes output flags: create new
' with the typed names, copy, edit or find the selected entry. The private helpers throw on
' failure, and NewContactSearch turns any exception into -512 with ErrorDescription.
Namespace QUAVABEX
Public Class NewContactSearchHelper

	Public Property ErrorDescription As String
	Public Property DoNewContact As Boolean
	Public Property DoNewCopyContact As Boolean
	Public Property NewFirstName As String
	Public Property NewLastName As String
	Public Property NewCompany As String
	Public Property DoFindSelected As Boolean
	Public Property DoEditSelected As Boolean
	Public Property SelectedEntryID As String

	''' <summary>
	''' Kept so that SelectContact can parent its results dialog to the same form.
	''' </summary>
	Private mParentForm As Form

	Public Function NewContactSearch(uParentForm As Form) As Integer
		Dim iRtn As Integer

		Try
			ErrorDescription = ""
			Cursor.Current = Cursors.WaitCursor
			mParentForm = uParentForm
			DoNewContact = False
			DoNewCopyContact = False
			NewFirstName = ""
			NewLastName = ""
			NewCompany = ""
			DoEditSelected = False
			DoFindSelected = False
			SelectedEntryID = ""

			Dim model As New QUAVABEX.FormModels.NewContactSearch

			Using oForm As New NewContactSearchForm
				iRtn = oForm.SetupForm(model)
				If iRtn <> 0 Then
					ErrorDescription = oForm.ErrorDescription
				Else
					Windows.Forms.Cursor.Current = Cursors.Default
					oForm.ShowDialog(uParentForm)
				End If
			End Using

			' Both results are checked on their own; when the search runs, SearchForContact may
			' overwrite DoNewContact.
			If iRtn = 0 AndAlso model.Result_DoNewContact Then
				DoNewContact = True
			End If

			If iRtn = 0 AndAlso model.Result_DoSearch Then
				SearchForContact(model.FirstName, model.LastName, model.Company)
			End If

		Catch ex As Exception
			iRtn = -512
			ErrorDescription = "SelectContact Error: " & ex.ToString()
		End Try

		Cursor.Current = Cursors.Default
		Return iRtn
	End Function


	Private Sub SearchForContact(sFirst As String, sLast As String, sCompany As String)

		Dim model2 As QUAVABEX.FormModels.NewContactSearchResult = CreateSearchModelApi(sFirst, sLast, sCompany)

		' When Contacts is Nothing, ?.Count yields Nothing and the comparison is not True, so a
		' missing list falls to the no-match branch.
		If model2.Contacts?.Count > 0 Then
			SelectContact(model2)
			' The choices are checked in the order new, copy, edit, find, and the first one set
			' wins. If none is set, the flags keep the false values given at the start.
			If model2.Result_DoNewContact Then
				DoFindSelected = False
				DoEditSelected = False
				DoNewContact = True
				DoNewCopyContact = False
				NewFirstName = sFirst
				NewLastName = sLast
				NewCompany = sCompany
				Return
			End If

			If model2.Result_DoNewCopyContact Then
				DoFindSelected = False
				DoEditSelected = False
				DoNewContact = False
				DoNewCopyContact = True
				SelectedEntryID = model2.Result_SelectedEntryID
				Return
			End If

			If model2.Result_DoEditSelected Then
				DoNewContact = False
				DoNewCopyContact = False
				DoEditSelected = True
				DoFindSelected = False
				SelectedEntryID = model2.Result_SelectedEntryID
				Return
			End If

			If model2.Result_DoFindSelected Then
				DoNewContact = False
				DoNewCopyContact = False
				DoEditSelected = False
				DoFindSelected = True
				SelectedEntryID = model2.Result_SelectedEntryID
				Return
			End If
		Else
			' Result has no items. Could be 0 or empty search
			DoFindSelected = False
			DoEditSelected = False
			DoNewContact = True
			DoNewCopyContact = False
			NewFirstName = sFirst
			NewLastName = sLast
			NewCompany = sCompany
			Return
		End If
	End Sub

	Private Sub SelectContact(model As QUAVABEX.FormModels.NewContactSearchResult)
		Using oForm As New NewContactSearchResultForm

			If oForm.SetupForm(model) <> 0 Then
				' Thrown so that NewContactSearch reports the setup failure as -512.
				Throw New Exception(oForm.ErrorDescription)
			End If

			oForm.ShowDialog(mParentForm)
		End Using
	End Sub


	Private Function CreateSearchModelApi(sFirst As String, sLast As String, sCompany As String) As QUAVABEX.FormModels.NewContactSearchResult
		Dim model As New QUAVABEX.FormModels.NewContactSearchResult

		Dim oApiRequest As New DorvaZa.PBSearch.SearchDupRequest
		oApiRequest.aid = ApiCredentials.gApiAid
		oApiRequest.sid = ApiCredentials.gApiSid
		oApiRequest.tzid = TimeZoneInfo.Local.Id

		' At most 50 possible duplicates are requested.
		oApiRequest.MaxCount = 50
		oApiRequest.FirstName = sFirst
		oApiRequest.LastName = sLast
		oApiRequest.Company = sCompany

		Dim oApi As New OaApiClient.PBSearch.SearchDup(ApiHttpClient.gApiHttpClient)
		If oApi.DoAction(oApiRequest) <> 0 Then
			Throw New Exception(oApi.HttpError.Message)
		End If

		Dim oApiResult As DorvaZa.PBSearch.SearchDupResult = oApi.ResultObject
		If oApiResult.PermissionDenied Then
			Throw New Exception("Permission denied")
		End If

		' Contacts is always a list, empty when the server returns none, so callers can read Count
		' directly.
		model.Contacts = New List(Of FormModels.NewContactSearchResultItem)

		If oApiResult.Contacts?.Count > 0 Then
			For Each itm In oApiResult.Contacts
				Dim i = New FormModels.NewContactSearchResultItem
				i.EntryID = itm.EntryID
				
				i.FirstName = itm.FirstName
				i.LastName = itm.LastName
				i.Company = itm.Company

				model.Contacts.Add(i)

			Next
		End If

		Return model
	End Function

End Class
End Namespace
