' Provides the same Stop-button progress dialog for printing, with the same StartModalSim,
' SetPercent, Stopped and StopModalSim flow around the bStop flag. It adds PauseUntil, which waits
' until a given time while pumping messages through Stopped, so a Stop click ends the wait early.
' It also adds IsPercentOn, which reports whether the bar is shown. ResetBar here also restarts
' the one-second redraw throttle that SetPercent uses.
Namespace QUAVABEX
Public Class frmStopPrint

	Public bStop As Boolean

	Private dLastUpdate As Date

    Private mParentForm As System.Windows.Forms.Form = Nothing

	Public Sub SetMessage(ByVal sMsg As String)
		On Error Resume Next
		lblMessage.Text = sMsg
		Application.DoEvents()
	End Sub

	Public Sub PauseUntil(ByVal dEnd As Date)

		' Busy-waits; returns at once if dEnd has already passed, and leaves early once bStop is
		' set.
		Do Until (dEnd <= Now)

			If Stopped() Then Exit Do
		Loop

	End Sub


	Public Sub SetPercent(ByVal fValue As Double, ByVal fScale As Double, ByVal bUpdateNow As Boolean)
		On Error Resume Next
		Dim lTicksNow As Integer

        ' One reading of Now serves both the throttle test and the new dLastUpdate, so the two
        ' agree.
        Dim dNow As Date = Now

		If Not bUpdateNow Then
            If System.Math.Abs(DateDiff(DateInterval.Second, dLastUpdate, dNow)) >= 1 Then
                bUpdateNow = True
            End If
		End If

		If bUpdateNow Then
			' Values above fScale fill the bar and zero or negative values empty it; otherwise the
			' width scales to the scale width less 4, e.g. 25 of 100 on a 204-pixel scale gives
			' 50.
			If fValue > fScale Then
				lblBar.Width = lblScale.Width - 4
			ElseIf fValue <= 0 Then 
				lblBar.Width = 0
			Else 
				lTicksNow = lblScale.Width - 4
				lblBar.Width = (fValue / fScale) * lTicksNow
			End If

			dLastUpdate = dNow
			Application.DoEvents()
		End If
	End Sub

	Public Sub SetPercentToZero()
		On Error Resume Next
        Dim bPercentOn As Boolean

		bPercentOn = lblBar.Visible
		lblBar.Visible = False
		ResetBar()
		lblBar.Visible = bPercentOn

		Application.DoEvents()
	End Sub

	Private Sub ResetBar()
		On Error Resume Next
		With lblBar
			.Left = lblScale.Left + 2
			.Top = lblScale.Top + 2
			.Height = lblScale.Height - 4
			.Width = 1
			.Width = 0
		End With

		' Because the reset stamps dLastUpdate, an unforced SetPercent right after PercentOn or
		' SetPercentToZero is skipped until a second has passed.
		dLastUpdate = Now
	End Sub

	Public Function IsPercentOn() As Boolean
		On Error Resume Next
		IsPercentOn = lblScale.Visible
	End Function

	Public Sub PercentOn()
		On Error Resume Next
		lblBar.Visible = False
		ResetBar()
		lblScale.Visible = True
		lblBar.Visible = True
		Application.DoEvents()
	End Sub

	Public Sub PercentOff()
		On Error Resume Next
		lblScale.Visible = False
		lblBar.Visible = False
		Application.DoEvents()
	End Sub

	Public Function Stopped() As Boolean
		On Error Resume Next

		Application.DoEvents()
		Application.DoEvents()
		Application.DoEvents()
		Application.DoEvents()
		Application.DoEvents()
		Application.DoEvents()
		Application.DoEvents()
		Application.DoEvents()
		Application.DoEvents()
		Application.DoEvents()
		Application.DoEvents()
		Application.DoEvents()
		Stopped = bStop
	End Function

	Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
		On Error Resume Next
		bStop = True
		Me.Hide()

	End Sub

	Private Sub frmStopPrint_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		On Error Resume Next
		ResetBar()

	End Sub

	Private Sub frmStopPrint_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Only a user close counts as a stop request here; closes made from code leave bStop
		' unchanged in this handler.
		If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
			On Error Resume Next
			bStop = True
		End If
	End Sub

	Public Sub StartModalSim(ByVal frmParent As System.Windows.Forms.Form)
		On Error Resume Next
		Me.Icon = My.Resources.ico101
		bStop = False
		mParentForm = frmParent
		ControlBox = False

        If mParentForm Is Nothing Then
            Me.Show()
        Else
            mParentForm.Enabled = False
            Me.Show(mParentForm)
        End If
	End Sub

    Public Sub StopModalSim()
        On Error Resume Next
        bStop = True
        Me.Hide()
        If mParentForm Is Nothing Then
            Me.Close()
        Else
            mParentForm.Enabled = True
            ' Turning TopMost on and then off brings the re-enabled parent to the front.
            mParentForm.TopMost = True
            mParentForm.Show()
            mParentForm.TopMost = False
            Me.Close()
            mParentForm = Nothing
        End If
    End Sub

End Class
End Namespace
