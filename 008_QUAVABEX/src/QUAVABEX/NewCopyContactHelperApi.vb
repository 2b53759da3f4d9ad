' Creates a new contact as a copy of an existing entry. A modal dialog edits the name fields and
' the copy options in the model. If the user chose to save, the source CopyEntryID, the edited
' names and each Copy option go in a CopyContactRequest. The new entry's ID and names, plus the
' Find/Edit choice, are returned through the public properties. The return codes are the same as
' for the other helpers: 0, -101, -102, -512, or the form's setup code.
Namespace QUAVABEX
Public Class NewCopyContactHelperApi
	Public Property ErrorDescription As String
	Public Property Saved As Boolean
	Public Property DoEdit As Boolean
	Public Property DoFind As Boolean
	Public Property NewEntryID As String
	Public Property NewLastName As String
	Public Property NewFirstName As String
	Public Property NewCompanyListing As String

	Private mModel As New QUAVABEX.FormModels.NewCopyContact

	Public Function NewCopyContact(uParentForm As Form, Optional model As QUAVABEX.FormModels.NewCopyContact = Nothing) As Integer
		Dim iRtn As Integer
		
		Try
			' Clear the outputs so that cancels and failures report nothing from an earlier call.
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
				mModel = New QUAVABEX.FormModels.NewCopyContact
			Else
				' A caller-supplied model is used as is, so whatever it presets, such as
				' CopyEntryID, reaches the form and the request.
				mModel = model
			End If

			Using oForm As New NewCopyContactForm
				iRtn = oForm.SetupForm(mModel)
				If iRtn <> 0 Then
					ErrorDescription = oForm.ErrorDescription
				Else
					Windows.Forms.Cursor.Current = Cursors.Default
					oForm.ShowDialog(uParentForm)
				End If
			End Using

			If iRtn = 0 AndAlso mModel.Result_DoSave Then

				Dim oApiRequest As New DorvaZa.Contact.CopyContactRequest
				oApiRequest.aid = ApiCredentials.gApiAid
				oApiRequest.sid = ApiCredentials.gApiSid
				oApiRequest.tzid = TimeZoneInfo.Local.Id

				' Names the existing entry that the server copies from.
				oApiRequest.CopyEntryID = mModel.CopyEntryID

				oApiRequest.AddToMyPB = mModel.AddToMyPB
				oApiRequest.Title = mModel.Title
				oApiRequest.FirstName = mModel.FirstName
				oApiRequest.MiddleName = mModel.MiddleName
				oApiRequest.LastName = mModel.LastName
				oApiRequest.PostName = mModel.PostName
				oApiRequest.Company = mModel.Company
				oApiRequest.Notes = mModel.Notes

				' These options are passed through from the model as chosen in the dialog.
				oApiRequest.CopyAddress = mModel.CopyAddress
				oApiRequest.CopyPhone = mModel.CopyPhone
				oApiRequest.CopyEmail = mModel.CopyEmail
				oApiRequest.CopyWeb = mModel.CopyWeb
				oApiRequest.CopyCustom = mModel.CopyCustom
				oApiRequest.CopyFolders = mModel.CopyFolders
				oApiRequest.CopyCats = mModel.CopyCats

				Dim oApi As New OaApiClient.Contact.CopyContact(ApiHttpClient.gApiHttpClient)
				If oApi.DoAction(oApiRequest) <> 0 Then
					ErrorDescription = oApi.HttpError.Message
					iRtn = -101
				Else
					Dim oApiResult As DorvaZa.Contact.CopyContactResult = oApi.ResultObject
					If oApiResult.PermissionDenied Then
						ErrorDescription = "Permission denied"
						iRtn = -102
					Else
						' The outputs are filled only when the copy was not denied.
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

		' The cursor is reset after the Try block, so it is reset whether the call succeeds, fails
		' or throws.
		Cursor.Current = Cursors.Default
		Return iRtn
	End Function

End Class
End Namespace
