' Creates a new contact from a form model. The model is either one the caller passes in or a fresh
' one. It is shown in a modal dialog, or with bNoDialog it is saved as given. If the save is
' chosen, each field is copied into a NewContactRequest. The server's new entry ID and names go
' into the public properties, and the user's Find/Edit choice is passed on so the caller can
' follow up.
Namespace QUAVABEX
Public Class NewContactEditHelperApi
	Public Property ErrorDescription As String
	Public Property Saved As Boolean
	Public Property DoEdit As Boolean
	Public Property DoFind As Boolean
	Public Property NewEntryID As String
	Public Property NewLastName As String
	Public Property NewFirstName As String
	Public Property NewCompanyListing As String

	''' <summary>
	''' Holds the model for the current call; it is replaced on every call.
	''' </summary>
	Private mModel As New QUAVABEX.FormModels.NewContactEdit

	''' <summary>
	''' Returns 0 on success or when the user does not save, -101 on HTTP failure, -102 on
	''' permission denial, -512 on an exception, or the form's setup code.
	''' </summary>
	Public Function NewContactEdit(uParentForm As Form, Optional model As QUAVABEX.FormModels.NewContactEdit = Nothing, Optional bNoDialog As Boolean = False) As Integer
		' iRtn starts at zero, so the no-dialog path goes straight on to the save.
		Dim iRtn As Integer
		
		Try
			' All outputs are cleared first, so a failure or cancel never leaves a prior call's
			' results behind.
			ErrorDescription = ""
			Cursor.Current = Cursors.WaitCursor
			Saved = False
			DoEdit = False
			DoFind = False
			NewEntryID = ""
			NewLastName = ""
			NewFirstName = ""
			NewCompanyListing = ""

			If model Is Nothing Then
				mModel = New QUAVABEX.FormModels.NewContactEdit
			Else
				' The caller's model is used as given, so its prefilled fields are what the form
				' starts with or, with bNoDialog, what is saved.
				mModel = model
			End If

			If bNoDialog Then
				' A macro's new entry (pipe SAVEENTRY) is saved as given, without the dialog.
				mModel.Result_DoSave = True
			Else
			Using oForm As New NewContactEditFormEx
				iRtn = oForm.SetupForm(mModel)
				If iRtn <> 0 Then
					ErrorDescription = oForm.ErrorDescription
				Else
					Windows.Forms.Cursor.Current = Cursors.Default
					oForm.ShowDialog(uParentForm)
				End If
			End Using
			End If

			If iRtn = 0 AndAlso mModel.Result_DoSave Then

				Dim oApiRequest As New DorvaZa.Contact.NewContactRequest
				oApiRequest.aid = ApiCredentials.gApiAid
				oApiRequest.sid = ApiCredentials.gApiSid
				oApiRequest.tzid = TimeZoneInfo.Local.Id

				oApiRequest.AddToMyPB = mModel.AddToMyPB
				oApiRequest.Title = mModel.Title
				oApiRequest.FirstName = mModel.FirstName
				oApiRequest.MiddleName = mModel.MiddleName
				oApiRequest.LastName = mModel.LastName
				oApiRequest.PostName = mModel.PostName
				oApiRequest.Company = mModel.Company
				oApiRequest.PhoneMobile = mModel.PhoneMobile
				oApiRequest.PhoneBusiness = mModel.PhoneBusiness
				oApiRequest.PhoneHome = mModel.PhoneHome
				oApiRequest.PhoneOther = mModel.PhoneOther
				oApiRequest.Email = mModel.Email
				oApiRequest.Website = mModel.Website
				' The address type is sent as a single home-or-not flag.
				oApiRequest.IsHomeAddress = mModel.IsAddressType_Home()
				oApiRequest.Position = mModel.Position
				oApiRequest.Dept = mModel.Dept
				oApiRequest.StreetA = mModel.StreetA
				oApiRequest.StreetB = mModel.StreetB
				oApiRequest.City = mModel.City
				oApiRequest.State = mModel.State
				oApiRequest.Zip = mModel.Zip
				oApiRequest.County = mModel.County
				oApiRequest.Country = mModel.Country
				oApiRequest.Notes = mModel.Notes

				Dim oApi As New OaApiClient.Contact.NewContact(ApiHttpClient.gApiHttpClient)
				If oApi.DoAction(oApiRequest) <> 0 Then
					ErrorDescription = oApi.HttpError.Message
					iRtn = -101
				Else
					Dim oApiResult As DorvaZa.Contact.NewContactResult = oApi.ResultObject
					If oApiResult.PermissionDenied Then
						ErrorDescription = "Permission denied"
						iRtn = -102
					Else
						' The outputs are filled only when the save was not denied; otherwise they
						' keep their cleared values.
						Saved = oApiResult.IsSaved
						NewEntryID = oApiResult.NewEntryID
						NewFirstName = oApiResult.NewFirstName
						NewLastName = oApiResult.NewLastName
						NewCompanyListing = oApiResult.NewCompanyListing

						DoFind = mModel.Result_DoFind
						DoEdit = mModel.Result_DoEdit
					End If
				End If
			End If

		Catch ex As Exception
			iRtn = -512
			ErrorDescription = "NewContact Error: " & ex.ToString()
		End Try

		Cursor.Current = Cursors.Default
		Return iRtn
	End Function

End Class
End Namespace
