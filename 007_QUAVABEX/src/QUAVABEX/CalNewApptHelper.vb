' Runs the new-appointment dialog from start to finish. It gets a prefilled form model from
' ApiCalEditApptNew, copies the display settings onto it and shows CalNewApptForm modally. If the
' user chose save, it sends the model back through SaveNewAppt. NewAppt clears the public result
' properties on every call before filling them. It returns 0 on success or cancel, -101 when the
' model or the save result is missing, the form's setup code on setup failure, or -511 on an
' exception.
Option Explicit On
Option Strict On

Namespace QUAVABEX
Public Class CalNewApptHelper
	Public Property ErrorDescription As String
	Public Property IsSaved As Boolean
	Public Property DoEdit As Boolean
	Public Property ApptID As String
	Public Property StartDate As Date

	Public Function NewAppt(ByVal uParentForm As Form,
					  ByVal bIsAllDay As Boolean,
					  ByVal dStartDate As Date,
					  Optional ByVal sAssignedToUid As String = "",
					  Optional ByVal sSubject As String = "",
					  Optional ByVal sComment As String = "",
					  Optional ByVal sContactID As String = "",
					  Optional ByVal bShow24HourClock As Boolean = False,
					  Optional ByVal iDefaultApptDuration As Integer = 30,
					  Optional ByVal bNewApptStartTimeAlert As Boolean = False) As Integer

		Dim iRC As Integer
		Try
			ErrorDescription = ""
			IsSaved = False
			DoEdit = False
			ApptID = ""

			' Durations outside 15 to 120 minutes fall back to 30. For example, 10 or 150 becomes
			' 30 while 60 is kept, and the form model receives the adjusted value as its default.
			If iDefaultApptDuration < 15 OrElse iDefaultApptDuration > 120 Then
				iDefaultApptDuration = 30
			End If

			Dim uFormModel As FormModels.CalNewAppt = ApiCalEditApptNew.GetNewAppt(
				bIsAllDay, dStartDate, iDefaultApptDuration, sAssignedToUid, sSubject, sComment,
				sContactID, ErrorDescription)

			If uFormModel Is Nothing Then
				iRC = -101
			Else
				uFormModel.Setting_Show24HourClock = bShow24HourClock
				uFormModel.Setting_NewApptStartTimeAlert = bNewApptStartTimeAlert
				uFormModel.Setting_DefaultDuration = iDefaultApptDuration

				Using frm As New CalNewApptForm
					iRC = frm.SetupForm(uFormModel)
					If iRC <> 0 Then
						ErrorDescription = frm.ErrorDescription
					Else
						frm.ShowDialog(uParentForm)

						If uFormModel.Result_Save Then
							' A cancelled dialog leaves Result_Save false, so nothing is saved and
							' 0 is still returned with IsSaved false.
							iRC = SaveModel(uFormModel)
							If iRC = 0 Then
								Me.DoEdit = uFormModel.Result_Edit
							End If
						End If
					End If
				End Using
			End If

		Catch ex As Exception
			iRC = -511
			ErrorDescription = "Error: " & ex.ToString
		End Try

		Return iRC
	End Function

	''' <summary>
	''' Returns -101 when SaveNewAppt gives no result. Otherwise it records the new ID and start
	''' date and reaches the end without a Return, so the function yields Integer's default of 0.
	''' </summary>
	Private Function SaveModel(ByVal model As FormModels.CalNewAppt) As Integer
		Dim uResult As DorvaZa.CalEdit.NewApptSaveResult = ApiCalEditApptNew.SaveNewAppt(
		  model, ErrorDescription)

		If uResult Is Nothing Then
			Return -101
		Else
			IsSaved = True
			ApptID = uResult.ApptID
			StartDate = uResult.StartDate
		End If

	End Function


End Class
End Namespace
