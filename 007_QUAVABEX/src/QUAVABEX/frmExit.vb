' Shows a modal exit prompt with a 15-second countdown and reports the user's choice through three
' public flags. ShowForm resets the count, starts a one-second timer and blocks in ShowDialog.
' Each button, the Y or N key, a title-bar close or the countdown reaching zero stops the timer,
' sets one flag true and the others false, and hides the form, which ends the dialog. The caller
' then reads the flags.
Option Strict Off
Option Explicit On

Namespace QUAVABEX
Public Class frmExit
	
	Public bExit As Boolean
	Public bMinimize As Boolean
	Public bCancel As Boolean
	
	''' <summary>
	''' Seconds left on the countdown, set to 15 by each ShowForm.
	''' </summary>
	Private mlSeconds As Integer
	
	Public Sub ShowForm()
		On Error Resume Next
		
		' The timer is stopped before the count is reset, so every showing starts from 15.
		Timer1.Enabled = False
		bCancel = False
		mlSeconds = 15
		SetTimeLeft()
		Timer1.Interval = 1000
		Timer1.Enabled = True
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
		Me.ShowDialog()
	End Sub
	
	
	Private Sub myFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		On Error Resume Next
		
		' A title-bar close is stopped and handled as Cancel; once bCancel is already set, a user
		' close goes through. Mono also raises this after a button has hidden the form, which is
		' not a title-bar close, so only a visible form counts.
		If (e.CloseReason = System.Windows.Forms.CloseReason.UserClosing And Not bCancel) AndAlso Me.Visible Then
			
			e.Cancel = True
			Timer1.Enabled = False
			bExit = False
			bMinimize = False
			bCancel = True
			Me.Hide()
			
		End If
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		
		Timer1.Enabled = False
		bExit = False
		bMinimize = False
		bCancel = True
		Me.Hide()
	End Sub
	
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		On Error Resume Next
		
		Timer1.Enabled = False
		bExit = True
		bMinimize = False
		bCancel = False
		Me.Hide()
	End Sub
	
	Private Sub cmdMinimize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMinimize.Click
		On Error Resume Next
		
		Timer1.Enabled = False
		bExit = False
		bMinimize = True
		bCancel = False
		Me.Hide()
	End Sub
	
	Private Sub frmExit_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		On Error Resume Next
		
		Select Case eventArgs.KeyChar
			' Y acts as Exit, N as Minimize, and any other key is ignored.
			Case "Y", "y"
				cmdExit_Click(cmdExit, New System.EventArgs())
			Case "N", "n"
				cmdMinimize_Click(cmdMinimize, New System.EventArgs())
		End Select
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		On Error Resume Next
		
		' The timer stays off while a tick is handled and restarts only while seconds remain; the
		' fifteenth tick from 15 reaches zero and acts as Exit.
		Timer1.Enabled = False
		
		mlSeconds = mlSeconds - 1
		SetTimeLeft()
		
		If mlSeconds > 0 Then
			Timer1.Interval = 1000
			Timer1.Enabled = True
		Else
			cmdExit_Click(cmdExit, New System.EventArgs())
		End If
	End Sub
	
	Private Sub SetTimeLeft()
		On Error Resume Next
		
		' Nine seconds left shows as "0:09".
		lblTimeLeft.Text = "0:" & mlSeconds.ToString("00")
		lblTimeLeft.Refresh()
	End Sub
End Class
End Namespace
