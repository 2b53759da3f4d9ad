' Offers a choice between a new appointment, a new all-day item and a new task, and reports the
' choice through the three result flags on the model passed to SetupForm. SetupForm must run
' before the form is shown, because the click handlers write into that stored model.
Namespace QUAVABEX
Public Class CalNewActionForm
    Public ErrorDescription As String
    Private mModel As FormModels.CalNewAction

    ''' <summary>
    ''' Returns 0 on success, because the function falls through without a Return, and -102 with
    ''' ErrorDescription set on a missing model or any exception.
    ''' </summary>
    Public Function SetupForm(ByVal model As FormModels.CalNewAction) As Integer
        Try
            ErrorDescription = ""
            If model Is Nothing Then
                ErrorDescription = "Model is not set"
                Return -102
            End If

            Me.Icon = My.Resources.ico101
            mModel = model

            ' Clears all three flags so that closing the form without clicking a button reads as
            ' no choice.
            mModel.Result_NewAllDay = False
            mModel.Result_NewAppt = False
            mModel.Result_NewTask = False

        Catch ex As Exception
            ErrorDescription = ex.ToString
            Return -102
        End Try
    End Function

    Private Sub btnAppt_Click(sender As Object, e As EventArgs) Handles btnAppt.Click
        mModel.Result_NewAllDay = False
        mModel.Result_NewAppt = True
        mModel.Result_NewTask = False
        ' Each handler sets exactly one flag and hides rather than closes, so the caller can still
        ' read the model once ShowDialog returns.
        Me.Hide()
    End Sub

    Private Sub btnAllDay_Click(sender As Object, e As EventArgs) Handles btnAllDay.Click
        mModel.Result_NewAllDay = True
        mModel.Result_NewAppt = False
        mModel.Result_NewTask = False
        Me.Hide()
    End Sub

    Private Sub btnTask_Click(sender As Object, e As EventArgs) Handles btnTask.Click
        mModel.Result_NewAllDay = False
        mModel.Result_NewAppt = False
        mModel.Result_NewTask = True
        Me.Hide()
    End Sub


End Class
End Namespace
