' Lets the user change only the end of an existing repeat series, either its stop date or its
' occurrence count. EditStopDate fetches the stored pattern, wraps it in a form model set for
' end-date editing and shows CalRepeatPatternForm modally. It then decides whether anything
' changed, and SaveModel checks the dates and posts the new end. Fetch failures return -101 to
' -104. SaveModel reports errors by throwing, and EditStopDate's handler turns them into -511.
Option Explicit On
Option Strict On

Namespace QUAVABEX
Public Class CalRepeatApptEditStopDateHelper
	Public Property ErrorDescription As String
	Public Property IsSaved As Boolean
	Public Property StartDate As Date
	Public Property NewStopDate As Date

	Public Function EditStopDate(
					ByVal uParentForm As Form,
					ByVal sRepeatID As String,
					Optional bStartOnMonday As Boolean = False) As Integer

		Dim iRC As Integer
		Try
			ErrorDescription = ""
			IsSaved = False

			Dim uApiRepeatPattern As DorvaZa.CalRepeat.RepeatPattern = Nothing

			Dim uGetRequest = New DorvaZa.CalRepeat.GetPatternRequest() _
					With {.aid = ApiCredentials.gApiAid,
					.sid = ApiCredentials.gApiSid,
					.tzid = TimeZoneInfo.Local.Id,
					.RepeatID = sRepeatID}
			Dim uGetClient = New OaApiClient.CalRepeat.GetPattern(ApiHttpClient.gApiHttpClient)
			' Each fetch failure sets its own code from -101 to -104 and leaves the pattern
			' Nothing, so the form step below is skipped.
			If uGetClient.DoAction(uGetRequest) <> 0 Then
				ErrorDescription = "Unable to get the repeat pattern." &
						Environment.NewLine &
						Environment.NewLine &
						uGetClient.HttpError.Message
				iRC = -101
			Else
				Dim uGetResult = uGetClient.ResultObject
				If uGetResult Is Nothing Then
					ErrorDescription = "Unable to get the repeat pattern." &
							Environment.NewLine &
							Environment.NewLine &
							"Result object is nothing"
					iRC = -102
				ElseIf uGetResult.PermissionDenied Then
					ErrorDescription = "Unable to get the repeat pattern." &
							Environment.NewLine &
							Environment.NewLine &
							"Permission denied"
					iRC = -103
				ElseIf uGetResult.Pattern Is Nothing Then
					ErrorDescription = "Unable to get the repeat pattern." &
							Environment.NewLine &
							Environment.NewLine &
							"Result.Pattern is nothing"
					iRC = -104
				Else
					uApiRepeatPattern = uGetResult.Pattern
				End If
			End If

			Dim bChanged As Boolean

			'-----------------------------------------------
			'Display the form
			Dim uFormModel As FormModels.CalRepeatPattern = Nothing
			If iRC = 0 Then
				uFormModel = New FormModels.CalRepeatPattern(uApiRepeatPattern)
				' The copy leaves RepeatCountMax at 0; the count box needs the same limit as a new repeat.
				uFormModel.RepeatCountMax = 366
				uFormModel.Setting_UpdateEndDateOnly = True
				uFormModel.Setting_EnableReminderOption = False
				uFormModel.Setting_StartOnMonday = bStartOnMonday

				Using uForm As New CalRepeatPatternForm
					iRC = uForm.SetupForm(uFormModel)
					If iRC <> 0 Then
						ErrorDescription = uForm.ErrorDescription
					Else
						uForm.ShowDialog(uParentForm)
						If uForm.IsSaved Then
							' A count-based series counts as changed when the count differs, for
							' example 10 to 12. A date-based series switched to a count always
							' counts as changed. Otherwise only a different stop date counts. An
							' unchanged or cancelled form skips the save and returns 0 with
							' IsSaved false.
							If uApiRepeatPattern.OccurCount > 0 Then
								bChanged = uApiRepeatPattern.OccurCount <> uFormModel.OccurCount
							ElseIf uFormModel.OccurCount > 0 Then
								bChanged = True
							Else
								bChanged = uApiRepeatPattern.StopDate <> uFormModel.StopDate
							End If
						End If
					End If
				End Using
			End If

			If iRC = 0 Then
				If bChanged Then
					SaveModel(uFormModel, sRepeatID)
				End If
			End If

		Catch ex As Exception
			iRC = -511
			ErrorDescription = "Error: " & ex.ToString
		End Try

		Return iRC
	End Function

	Private Sub SaveModel(
					ByVal model As FormModels.CalRepeatPattern,
					ByVal sRepeatID As String)
		'------------------------------------
		'Get change list
		Dim uCalc As New FormModels.CalRepeatPatternCalculator()
		' Recomputes the instances from the edited pattern and refuses results of one or zero
		' instances, since those would not repeat. The thrown message reaches the caller through
		' EditStopDate's catch as -511.
		If uCalc.CalculateDates(model) <> 0 Then
			Throw New Exception("Unable to calculate the repeat event dates." &
					Environment.NewLine &
					uCalc.ErrorDescription)
		End If
		If uCalc.RepeatCount = 1 Then
			Throw New Exception("Your selections result in only one instance of the item. It does not repeat.")
		ElseIf uCalc.RepeatCount < 1 Then
			Throw New Exception("Your selections result in no instances being made.")
		End If
		uCalc = Nothing

		' NoStopDate is always false here. The request carries both the occurrence count and the
		' stop date, and the stop date passes through NoTimezoneDateOnly first.
		Dim uSaveRequest = New DorvaZa.CalRepeat.EditStopDateRequest() _
				With {.aid = ApiCredentials.gApiAid,
					.sid = ApiCredentials.gApiSid,
					.tzid = TimeZoneInfo.Local.Id,
					.RepeatID = sRepeatID,
					.NoStopDate = False,
					.NewOccurCount = model.OccurCount,
					.NewStopDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(model.StopDate)}

		Dim uSaveClient As New OaApiClient.CalRepeat.EditStopDate(ApiHttpClient.gApiHttpClient)
		If uSaveClient.DoAction(uSaveRequest) <> 0 Then
			Throw New Exception("Unable to make the change." &
					Environment.NewLine &
					Environment.NewLine &
					uSaveClient.HttpError.Message)
		End If

		Dim uResult = uSaveClient.ResultObject
		If uResult Is Nothing Then
			Throw New Exception("Unable to make the change." &
					Environment.NewLine &
					Environment.NewLine &
					"Result object is nothing")
		ElseIf uResult.PermissionDenied Then
			Throw New Exception("Unable to make the change." &
					Environment.NewLine &
					Environment.NewLine &
					"Permission denied")
		End If
		' StartDate and NewStopDate are taken from the server result rather than from the form
		' model.
		StartDate = uResult.StartDate
		NewStopDate = uResult.NewStopDate
		IsSaved = uResult.IsSaved
	End Sub

End Class

End Namespace
