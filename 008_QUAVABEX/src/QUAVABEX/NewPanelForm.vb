Namespace QUAVABEX
''' <summary>
''' Asks the name of a new panel. PanelName is Nothing when the dialog is cancelled.
''' </summary>
Public Class NewPanelForm

	Public Sub SetupForm()
		PanelName = Nothing
		Icon = My.Resources.ico101
	End Sub

	Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
		On Error Resume Next

		PanelName = Nothing
		Me.Close()
	End Sub

	Private Sub cmdCreate_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCreate.Click
		On Error Resume Next
		Dim sTmp As String

		sTmp = txtPanelName.Text.Trim()
		If sTmp.Length = 0 Then
			MAIN1.oaMsgBox(Me, "You must enter a panel name.", "")
			Return
		End If
		PanelName = sTmp
		Me.Close()
	End Sub

	Public Property PanelName As String
End Class
End Namespace
