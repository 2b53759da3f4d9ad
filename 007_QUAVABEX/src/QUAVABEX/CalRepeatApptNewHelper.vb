' Turns a single existing appointment into a repeating series. NewRepeatAppt loads the appointment
' and rejects it if access is denied or it already repeats. It then seeds a daily pattern from the
' appointment's start date and shows CalRepeatPatternForm modally. SaveModel checks the calculated
' instances and sends an Add request, which returns the new RepeatID. Lookup failures return -101
' to -103, and any thrown error, including SaveModel's checks, becomes -511.
Option Explicit On
Option Strict On

Namespace QUAVABEX
Public Class CalRepeatApptNewHelper
	Public Property ErrorDescription As String
	Public Property IsSaved As Boolean
	Public Property RepeatID As String

	Public Function NewRepeatAppt(
					ByVal uParentForm As Form,
					ByVal sApptID As String,
					Optional bStartOnMonday As Boolean = False) As Integer

		Dim iRC As Integer
		Try
			ErrorDescription = ""
			IsSaved = False
			RepeatID = ""

			'---------------------------------
			'Get the appointment

			Dim uApptModel As DorvaZa.CalEdit.CalEditAppt = Nothing
			Dim uApptResult As DorvaZa.CalEdit.EditApptGetResult = ApiCalEditApptEdit.GetEditApptApi(
				sApptID, False, False, True, ErrorDescription)
			If uApptResult Is Nothing Then
				iRC = -101

			ElseIf uApptResult.PermissionDenied Then
				ErrorDescription = "Permission denied"
				iRC = -102

			ElseIf uApptResult.Item.IsRepeating Then
				ErrorDescription = "The appointment already repeats."
				iRC = -103

			Else
				uApptModel = uApptResult.Item
			End If


			Dim bChanged As Boolean

			'-----------------------------------------------
			'Display the form
			Dim uFormModel As FormModels.CalRepeatPattern = Nothing
			If iRC = 0 Then
				' The seeded pattern repeats every day from the appointment's date with 10
				' occurrences. Its stop date starts out equal to the start date.
				uFormModel = New FormModels.CalRepeatPattern()
				uFormModel.SetFrequency_Daily()
				uFormModel.Interval = 1
				uFormModel.StartDate = uApptModel.StartDate.Date
				uFormModel.StopDate = uFormModel.StartDate
				uFormModel.OccurCount = 10
				uFormModel.RepeatCountMax = 366
				uFormModel.Setting_UpdateEndDateOnly = False
				' The reminder option is offered only when the appointment has reminders; a null
				' ReminderList makes the test false.
				If uApptModel.ReminderList?.Count > 0 Then
					uFormModel.Setting_EnableReminderOption = True
				Else
					uFormModel.Setting_EnableReminderOption = False
				End If
				uFormModel.Setting_StartOnMonday = bStartOnMonday

				Using uForm As New CalRepeatPatternForm
					iRC = uForm.SetupForm(uFormModel)
					If iRC <> 0 Then
						ErrorDescription = uForm.ErrorDescription
					Else
						uForm.ShowDialog(uParentForm)
						' Only a saved dialog triggers SaveModel. A cancel returns 0 with IsSaved
						' false and RepeatID empty.
						bChanged = uForm.IsSaved
					End If
				End Using
			End If

			If iRC = 0 Then
				If bChanged Then
					SaveModel(uFormModel, sApptID)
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
					ByVal sApptID As String)
		'------------------------------------
		'Get change list
		Dim uCalc As New FormModels.CalRepeatPatternCalculator()
		If uCalc.CalculateDates(model) <> 0 Then
			Throw New Exception("Unable to calculate the repeat event dates." &
					Environment.NewLine &
					uCalc.ErrorDescription)
		End If
		' One or zero calculated instances would not form a series, so both are rejected.
		' NewRepeatAppt's catch reports either case as -511 with the message in ErrorDescription.
		If uCalc.RepeatCount = 1 Then
			Throw New Exception("Your selections result in only one instance of the item. It does not repeat.")
		ElseIf uCalc.RepeatCount < 1 Then
			Throw New Exception("Your selections result in no instances being made.")
		End If
		uCalc = Nothing

		' Option Strict On allows this assignment only as a widening conversion from the form
		' model to the API pattern type.
		Dim uApiModel As DorvaZa.CalRepeat.RepeatPattern = model

		Dim uSaveRequest = New DorvaZa.CalRepeat.AddRequest() _
				With {.aid = ApiCredentials.gApiAid,
					.sid = ApiCredentials.gApiSid,
					.tzid = TimeZoneInfo.Local.Id,
					.ApptID = sApptID,
					.Pattern = uApiModel}

		Dim uSaveClient As New OaApiClient.CalRepeat.Add(ApiHttpClient.gApiHttpClient)
		If uSaveClient.DoAction(uSaveRequest) <> 0 Then
			Throw New Exception("Unable to repeat the event." &
					Environment.NewLine &
					Environment.NewLine &
					uSaveClient.HttpError.Message)
		End If

		Dim uResult = uSaveClient.ResultObject
		If uResult Is Nothing Then
			Throw New Exception("Unable to repeat the event." &
					Environment.NewLine &
					Environment.NewLine &
					"Result is null")
		ElseIf uResult.PermissionDenied Then
			Throw New Exception("Unable to repeat the event." &
					Environment.NewLine &
					Environment.NewLine &
					"Permission denied")
		Else
			RepeatID = uResult.RepeatID
			IsSaved = uResult.IsSaved
		End If
	End Sub

End Class

End Namespace
