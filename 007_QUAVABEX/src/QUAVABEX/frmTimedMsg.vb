' Shows a message that hides itself after a given number of seconds, capped at 65, or when OK is
' pressed; both paths go through the timer's tick handler.
Namespace QUAVABEX
Public Class frmTimedMsg


	Public Sub SetupForm(ByVal sMsg As String, _
	ByVal sCaption As String, _
	ByVal lSeconds As Integer)
		On Error Resume Next

		labMsg.Text = sMsg
        Text = sCaption

		' Capping at 65 keeps the interval at or below 65,000 ms.
		If lSeconds > 65 Then lSeconds = 65
		timerDone.Interval = 1000 * lSeconds
		timerDone.Enabled = True

	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		On Error Resume Next
		timerDone_Tick(timerDone, New System.EventArgs())
	End Sub

	Private Sub frmTimedMsg_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		On Error Resume Next
		' Stops the timer so it cannot tick after the form has closed.
		timerDone.Enabled = False
	End Sub

	Private Sub timerDone_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerDone.Tick
		On Error Resume Next
		timerDone.Enabled = False
		Me.Hide()
	End Sub

End Class
End Namespace
