' Reassigns an existing appointment through a fetch, edit and save cycle against the CalEdit API.
' GetModel loads the current assignees and the selectable users into a form model. ReassignAppt
' may override the assignee, then shows CalReassignForm modally. SaveModel posts the new assignees
' together with the copy choice. Results land in the public properties, which are cleared at the
' start of each call, and ErrorDescription carries the message for any failure.
Option Explicit On
Option Strict On

Namespace QUAVABEX
Public Class CalReassignApptHelper
	Public Property ErrorDescription As String
	Public Property IsSaved As Boolean
	Public Property DoEdit As Boolean
	Public Property IsCopied As Boolean
	Public Property CopyApptID As String
	Public Property NewAssignedToUid As String
	Public Property NewAssignedByUid As String

	Public Function ReassignAppt(ByVal uParentForm As Form,
			ByVal sApptID As String,
			Optional ByVal sDefaultAssignedToUid As String = Nothing) As Integer

		Try
			ErrorDescription = ""
			IsSaved = False
			DoEdit = False
			IsCopied = False
			CopyApptID = ""
			NewAssignedToUid = ""
			NewAssignedByUid = ""

			'--------------------------------
			'Get form data
			Dim uFormModel As FormModels.CalReassign = GetModel(sApptID)
			If uFormModel Is Nothing Then
				Return -102
			End If

			Dim bModelChanged As Boolean
			' The default assignee is applied only when it is a valid, non-null GUID in the B
			' format and differs from the fetched one. When it is applied, bModelChanged forces a
			' save even if the user changes nothing in the form.
			If AccGuidHelper.IsValidGuidAndNotNullGuid(sDefaultAssignedToUid, "B") Then
				If Not uFormModel.AssignedToUid.Equals(sDefaultAssignedToUid) Then
					uFormModel.AssignedToUid = sDefaultAssignedToUid
					bModelChanged = True
				End If
			End If

			'-----------------------------------------------
			'Display the form
			Dim iRC As Integer
			Using uForm As New CalReassignForm
				iRC = uForm.SetupForm(uFormModel)
				If iRC <> 0 Then
					ErrorDescription = uForm.ErrorDescription
				Else
					uForm.ShowDialog(uParentForm)
					If uFormModel.Result_Save Then
						' Saving is skipped when neither the default override nor the user changed
						' anything, which leaves iRC at 0 and IsSaved false.
						If bModelChanged OrElse uFormModel.IsChanged Then
							iRC = SaveModel(uFormModel)
						End If
					End If

					' A cancelled or unchanged dialog also reaches this point with iRC 0, so
					' DoEdit follows the form's choice in those cases too.
					If iRC = 0 Then
						Me.DoEdit = uFormModel.Result_Edit
					End If
				End If
			End Using
			Return iRC

		Catch ex As Exception
			ErrorDescription = "ReassignAppt Error: " & ex.ToString
			Return -512
		End Try
	End Function

	''' <summary>
	''' Returns Nothing on an HTTP failure or a permission denial, with ErrorDescription saying
	''' which; ReassignAppt maps that to -102. A denial on a repeating instance gets its own
	''' message.
	''' </summary>
	Private Function GetModel(ByVal sApptID As String) As FormModels.CalReassign
		Dim uGetRequest = New DorvaZa.CalEdit.ReassignApptGetRequest() _
				With {.aid = ApiCredentials.gApiAid,
				.sid = ApiCredentials.gApiSid,
				.tzid = TimeZoneInfo.Local.Id,
				.ApptID = sApptID}
		Dim uGetClient As New OaApiClient.CalEdit.ReassignApptGet(ApiHttpClient.gApiHttpClient)
		If uGetClient.DoAction(uGetRequest) <> 0 Then
			ErrorDescription = "Unable to get the reassign information." &
					Environment.NewLine &
					Environment.NewLine &
					uGetClient.HttpError.Message
			Return Nothing
		End If

		Dim uGetResult As DorvaZa.CalEdit.ReassignApptGetResult = uGetClient.ResultObject
		If uGetResult.PermissionDenied Then
			If uGetResult.IsRepeatingInstance Then
				ErrorDescription = "Repeating events can't be reassigned."
			Else
				ErrorDescription = "Permission denied"
			End If
			Return Nothing
		End If

		Dim uModel As New FormModels.CalReassign()
		uModel.ItemID = uGetResult.ApptID
		uModel.AssignedToUid = uGetResult.AssignedToUid
		uModel.AssignedByUid = uGetResult.AssignedByUid
		uModel.UserNames = CopyUserNameList(uGetResult.UserNames)

		Return uModel
	End Function

	Private Function CopyUserNameList(
				ByVal lst As List(Of DorvaZa.UserName.UserNameItem)) As List(Of FormModels.UserNameItem)
		Dim result As New List(Of FormModels.UserNameItem)

		' A null or empty list from the API yields an empty list rather than Nothing.
		If lst?.Count > 0 Then
			For Each oItem In lst
				result.Add(New FormModels.UserNameItem() With {
				   .UserID = oItem.UserID,
				   .UserName = ApiUserNameItem.FirstAndLastName(oItem),
				   .IsDisabled = oItem.IsDisabled
			   })
			Next
		End If

		Return result
	End Function

	''' <summary>
	''' Returns -101 only for an HTTP failure and -512 for an exception. A missing result or a
	''' permission denial sets ErrorDescription but still returns 0 with IsSaved false, so callers
	''' must read IsSaved as well as the return code.
	''' </summary>
	Private Function SaveModel(ByVal model As FormModels.CalReassign) As Integer
		Try
			ErrorDescription = ""
			IsSaved = False

			'---------------------------------
			'Save to database
			Dim uSaveRequest = New DorvaZa.CalEdit.ReassignApptSaveRequest() _
					With {.aid = ApiCredentials.gApiAid,
						.sid = ApiCredentials.gApiSid,
						.tzid = TimeZoneInfo.Local.Id,
						.ApptID = model.ItemID,
						.DoCopy = model.Result_Copy,
						.NewAssignedToUid = model.NewAssignedToUid,
						.NewAssignedByUid = model.NewAssignedByUid}
			Dim uSaveClient As New OaApiClient.CalEdit.ReassignApptSave(ApiHttpClient.gApiHttpClient)
			If uSaveClient.DoAction(uSaveRequest) <> 0 Then
				ErrorDescription = uSaveClient.HttpError.Message
				Return -101
			End If

			Dim oResult = uSaveClient.ResultObject
			If oResult Is Nothing Then
				ErrorDescription = "Unable to reassign the item"

			ElseIf oResult.PermissionDenied Then
				If oResult.NotFound Then
					ErrorDescription = "The item could not be found."
				ElseIf oResult.AlreadyDeleted Then
					ErrorDescription = "The item is already deleted."
				ElseIf oResult.IsRepeatingInstance Then
					ErrorDescription = "Repeating events can't be reassigned."
				Else
					ErrorDescription = "You do not have access rights to the requested item."
				End If

			Else
				'success
				Me.IsSaved = oResult.IsSaved
				Me.IsCopied = oResult.IsCopied
				Me.CopyApptID = oResult.NewApptID
				' The new assignees reported back are the ones sent in the request, not values
				' read from the result.
				Me.NewAssignedToUid = uSaveRequest.NewAssignedToUid
				Me.NewAssignedByUid = uSaveRequest.NewAssignedByUid
			End If

			Return 0
		Catch ex As Exception
			ErrorDescription = "CalReassignAppt SaveModel Error: " & ex.ToString
			Return -512
		End Try
	End Function

End Class
End Namespace
