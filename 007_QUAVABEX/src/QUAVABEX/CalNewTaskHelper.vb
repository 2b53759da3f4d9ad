' Follows the new-appointment pattern for tasks. It gets a prefilled model from ApiCalEditTaskNew,
' shows CalNewTaskForm modally, and saves through SaveNewTask only when the dialog set
' Result_Save. Result properties are reset on each call and filled by SaveModel. It returns 0 on
' success or cancel, -101 for a missing model or save result, the form's setup code, or -511 on an
' exception.
Option Explicit On
Option Strict On

Namespace QUAVABEX
Public Class CalNewTaskHelper
	Public Property ErrorDescription As String
	Public Property IsSaved As Boolean
	Public Property DoEdit As Boolean
	Public Property TaskID As String
	Public Property StartDate As Date

	Public Function NewTask(ByVal uParentForm As Form,
					ByVal dStartDate As Date,
					Optional ByVal sAssignedToUid As String = "",
					Optional ByVal sSubject As String = "",
					Optional ByVal sComment As String = "",
					Optional ByVal sContactID As String = "") As Integer

		Dim iRC As Integer
		Try
			ErrorDescription = ""
			IsSaved = False
			DoEdit = False
			TaskID = ""

			Dim uFormModel As FormModels.CalNewTask = ApiCalEditTaskNew.GetNewTask(
					dStartDate, sAssignedToUid, sSubject, sComment, sContactID, ErrorDescription)

			If uFormModel Is Nothing Then
				iRC = -101
			Else

				Using frm As New CalNewTaskForm
					iRC = frm.SetupForm(uFormModel)
					If iRC <> 0 Then
						ErrorDescription = frm.ErrorDescription
					Else
						frm.ShowDialog(uParentForm)

						If uFormModel.Result_Save Then
							iRC = SaveModel(uFormModel)
							If iRC = 0 Then
								' DoEdit is taken from the form only after a successful save, so a
								' failed save leaves it false.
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
	''' On success there is no explicit Return, so the function yields 0, which NewTask treats as
	''' saved.
	''' </summary>
	Private Function SaveModel(ByVal model As FormModels.CalNewTask) As Integer
		Dim uResult As DorvaZa.CalEdit.NewTaskSaveResult = ApiCalEditTaskNew.SaveNewTask(
		  model, ErrorDescription)

		If uResult Is Nothing Then
			Return -101
		Else
			IsSaved = True
			TaskID = uResult.TaskID
			StartDate = uResult.StartDate
		End If

	End Function


End Class
End Namespace
