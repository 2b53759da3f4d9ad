' Shows a progress bar with a Stop button for long work that runs on the UI thread. The caller
' opens it with StartModalSim, which disables the parent form. The caller then calls SetMessage
' and SetPercent and polls Stopped. A Stop click or a user close sets the bStop flag that Stopped
' returns, and StopModalSim re-enables the parent and closes the form. Each public method pumps
' pending window messages, so the display and clicks are handled while the caller's loop keeps
' running.
Namespace QUAVABEX
Public Class frmStopPercent

    ''' <summary>
    ''' Set by a Stop click, a user close or StopModalSim; only StartModalSim clears it.
    ''' </summary>
    Public bStop As Boolean
    Dim dLastUpdate As Date
    Dim mParentForm As System.Windows.Forms.Form = Nothing


	Public Sub SetStopButton(ByVal bVisible As Boolean, ByVal bEnabled As Boolean)
		On Error Resume Next
		cmdStop.Visible = bVisible
		cmdStop.Enabled = bEnabled
        Application.DoEvents()
	End Sub

	Public Sub SetMessage(ByVal sMsg As String)
		On Error Resume Next
		lblMessage.Text = sMsg
		Application.DoEvents()
	End Sub

	Public Sub SetPercent(ByVal fValue As Double, ByVal fScale As Double, ByVal bUpdateNow As Boolean)
		On Error Resume Next
		Dim lTicksNow As Integer

		If Not bUpdateNow Then
            ' Unforced updates are throttled to one redraw per second; dLastUpdate starts at the
            ' default Date, so the first call draws.
            If System.Math.Abs(DateDiff(DateInterval.Second, dLastUpdate, Now)) >= 1 Then
                bUpdateNow = True
            End If
		End If

		If bUpdateNow Then
			If fValue > fScale Then
				lblBar.Width = lblScale.Width - 4
			ElseIf fValue <= 0 Then 
				lblBar.Width = 0
			Else 
				lTicksNow = lblScale.Width - 4
				lblBar.Width = (fValue / fScale) * lTicksNow
			End If

			dLastUpdate = Now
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
	End Sub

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

        ' Pumps pending messages so a Stop click or a close can set bStop before the flag is read.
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

    Public Sub StartModalSim(ByVal frmParent As System.Windows.Forms.Form)
		On Error Resume Next
		Me.Icon = My.Resources.ico101
		bStop = False
		mParentForm = frmParent
		ControlBox = False

        If mParentForm Is Nothing Then
            Me.Show()
        Else
            ' Disabling the parent while showing this form non-modally acts like a modal dialog
            ' but returns at once, so the caller's loop keeps running; StopModalSim must follow to
            ' re-enable the parent.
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
			mParentForm.TopMost = True
			mParentForm.Show()
			mParentForm.TopMost = False
			Me.Close()
			mParentForm = Nothing
		End If
	End Sub

	Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
		On Error Resume Next
		bStop = True
		Me.Hide()
	End Sub

	Private Sub frmStopPercent_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		On Error Resume Next
        
		ResetBar()

	End Sub

    Private Sub frmStopPercent_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            On Error Resume Next
            bStop = True
        End If
    End Sub
End Class
End Namespace
