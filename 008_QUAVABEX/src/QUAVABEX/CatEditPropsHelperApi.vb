' Shows and saves a category's properties in three steps: fetch the current values from the API,
' copy them into a form model for a modal dialog, and, if the user chose to save, send an update.
' The update carries only the fields that differ from what was fetched and that the server allows
' to be edited. Results go back through the return code (0 success or cancel, -101 bad ID or HTTP
' failure, -102 permission denied, -512 exception, otherwise the form's setup code),
' ErrorDescription and IsSaved.
Namespace QUAVABEX
Public Class CatEditPropsHelperApi

	Public Property ErrorDescription As String
	Public Property IsSaved As Boolean

	Public Function DoEdit(uParentForm As Form, sCatID As String) As Integer
		Dim iRtn As Integer = 0

		Try
			' Reset the outputs so that a reused instance does not report the previous call's
			' outcome.
			IsSaved = False
			ErrorDescription = ""
			Cursor.Current = Cursors.WaitCursor

			' A rejected ID only records -101; the request is still built, and the check below
			' decides whether it is sent.
			If Not AccGuidHelper.IsValidGuid(sCatID,"B") Then
				ErrorDescription = "Invalid CatID"
				iRtn = -101
			End If

			Dim oRequest As New DorvaZa.Cat.PropertiesRequest
			oRequest.aid = ApiCredentials.gApiAid
			oRequest.sid = ApiCredentials.gApiSid
			oRequest.tzid = TimeZoneInfo.Local.Id
			
			oRequest.CatID = sCatID
			
			' oResult is set only when the fetch succeeds, and that is the only path on which iRtn
			' is still 0, so later reads of it are guarded by iRtn = 0.
			Dim oResult As DorvaZa.Cat.PropertiesResult = Nothing
			Dim oApi As New OaApiClient.Cat.Properties(ApiHttpClient.gApiHttpClient)
			If iRtn <> 0 Then
				' The ID was rejected above, so no request is sent.
			ElseIf oApi.DoAction(oRequest) <> 0 Then
				ErrorDescription = oApi.HttpError.Message
				iRtn = -101
			Else
				oResult = oApi.ResultObject
				If oResult.PermissionDenied Then
					iRtn = -102
					ErrorDescription = "Permission Denied."
					If Not String.IsNullOrWhiteSpace(oResult.ErrorMessage)  Then
						ErrorDescription = ErrorDescription & " " & oResult.ErrorMessage
					End If
				End If
			End If

			Dim model As QUAVABEX.FormModels.CatEditProps = Nothing
			If iRtn = 0 Then
				model = New QUAVABEX.FormModels.CatEditProps
				model.CatName = oResult.Name
				model.OwnerUid = oResult.OwnerUid
				model.OwnerUserName = oResult.OwnerName
				model.IsAccessEveryone = oResult.IsAccessPublic
				model.IsAccessOwner = oResult.IsAccessOwner
				model.IsAccessOwnerAndProxy = oResult.IsAccessProxy
				model.IsAccessReadOnly = oResult.IsAccessPublicReadOnly
				' The server's dates are UTC and are shown in local time.
				model.CreateDate = oResult.CreateUtcDate.ToLocalTime
				model.CreateUserName = oResult.CreateName
				model.EditDate = oResult.EditUtcDate.ToLocalTime
				model.EditUserName = oResult.EditName
				model.CanEditCatName = oResult.CanEditCatName
				model.CanEditAccess = oResult.CanEditAccess

				' The dialog edits model in place; Result_DoSave and the edited fields are read
				' from it after the form is disposed.
				Using oForm As New CatEditPropsForm
					iRtn = oForm.SetupForm(model)
					If iRtn <> 0 Then
						ErrorDescription = oForm.ErrorDescription
					Else
						Windows.Forms.Cursor.Current = Cursors.Default
						oForm.ShowDialog(uParentForm)
					End If
				End Using
			End If

			' model is non-Nothing here, because iRtn stays 0 only when the form was set up and
			' shown.
			If iRtn = 0 AndAlso model.Result_DoSave Then
				Dim bChange As Boolean = False
				Dim updRequest As New DorvaZa.Cat.UpdateRequest
				updRequest.aid = ApiCredentials.gApiAid
				updRequest.sid = ApiCredentials.gApiSid
				updRequest.tzid = TimeZoneInfo.Local.Id

				updRequest.CatID = oResult.CatID
				
				With updRequest
					' Each edit is compared with the fetched value, and its Update flag marks
					' which group the server should apply.
					If oResult.CanEditCatName Then
						If oResult.Name <> model.CatName Then
							.Name = model.CatName
							.UpdateName = True
							bChange = True
						End If
					End If
					
					If oResult.CanEditAccess Then
						If oResult.OwnerUid <> model.OwnerUid Then
							.OwnerUid = model.OwnerUid
							.UpdateOwner = True
							bChange = True
						End If
						' The access options are checked in this order, and only the first newly
						' chosen one is sent. For example, if Everyone is chosen but
						' IsAccessPublic was False, only IsAccessPublic = True goes out.
						If model.IsAccessEveryone AndAlso Not oResult.IsAccessPublic Then
							.IsAccessPublic = True
							.UpdateAccess = True
							bChange = True
						ElseIf model.IsAccessReadOnly AndAlso Not oResult.IsAccessPublicReadOnly Then
							.IsAccessPublicReadOnly = True
							.UpdateAccess = True
							bChange = True
						ElseIf model.IsAccessOwnerAndProxy AndAlso Not oResult.IsAccessProxy Then
							.IsAccessProxy = True
							.UpdateAccess = True
							bChange = True
						ElseIf model.IsAccessOwner AndAlso Not oResult.IsAccessOwner Then
							.IsAccessOwner = True
							.UpdateAccess = True
							bChange = True
						End If
					End If
				End With

				' When nothing changed, no request is sent and IsSaved stays False.
				If bChange Then
					Dim updApi As New OaApiClient.Cat.Update(ApiHttpClient.gApiHttpClient)
					If updApi.DoAction(updRequest) <> 0 Then
						ErrorDescription = updApi.HttpError.Message
						iRtn = -101
					Else
						Dim updResult As DorvaZa.Cat.UpdateResult = updApi.ResultObject
						' A denied update sets ErrorDescription without changing the return code,
						' so IsSaved is what shows whether the save happened.
						If updResult.PermissionDenied Then
							ErrorDescription = "Permission denied"
							If Not String.IsNullOrWhiteSpace(updResult.ErrorMessage)  Then
								ErrorDescription = ErrorDescription & " " & updResult.ErrorMessage
							End If
						Else
							IsSaved = updResult.IsSaved
						End If
					End If
				End If

			End If

		Catch ex As Exception
			iRtn = -512
			ErrorDescription = "SelectContact Error: " & ex.ToString()
		End Try

		' This runs after the Try block, so the cursor is reset on every path, including
		' exceptions.
		Cursor.Current = Cursors.Default
		Return iRtn
	End Function


End Class
End Namespace
