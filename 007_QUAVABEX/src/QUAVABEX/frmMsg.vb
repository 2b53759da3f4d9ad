' A reusable message dialog: a caller passes the text to SetupForm, may then apply one of the
' button-layout or styling setups, shows the form, and reads YesClicked and NoClicked after it
' closes. Each click handler sets both flags and closes the form. Yes gives True/False, No or
' Close gives False/True, and Cancel gives False/False. SetupForm must run before any button
' setup, because it resets the layout to a lone Close button.
Imports System.Runtime.InteropServices

Namespace QUAVABEX
Public Class frmMsg
	Public YesClicked As Boolean
	Public NoClicked As Boolean

	''' <summary>
	''' Called from txtMsg's focus handler so the message box shows no blinking caret when it gets
	''' focus.
	''' </summary>
	<DllImport("user32", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
	Private Shared Function HideCaret(hwnd As IntPtr) As Integer
	End Function

	''' <summary>
	''' Close and No share this handler, so the flags cannot tell them apart.
	''' </summary>
	Private Sub cmdClose_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdClose.Click, cmdNo.Click
		On Error Resume Next
		YesClicked = False
		NoClicked = True
		Me.Close()
	End Sub

	Private Sub cmdYes_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdYes.Click
		On Error Resume Next
		YesClicked = True
		NoClicked = False
		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		YesClicked = False
		NoClicked = False
		Me.Close()
	End Sub

	Public Sub SetupForm(sMsg As String, Optional sTitle As String = Nothing)
		On Error Resume Next
		YesClicked = False
		NoClicked = False

		If (String.IsNullOrWhiteSpace(sTitle)) Then
			Me.Text = My.Application.Info.ProductName
		Else
			Me.Text = sTitle.Trim()
		End If
		Me.Icon = My.Resources.ico101
		' Appends three line breaks and the current time in brackets, lower-cased, so the shown
		' and copied text records when the message was raised.
		txtMsg.Text = sMsg & vbCrLf & vbCrLf & vbCrLf & String.Format("[ {0} ]", DateTime.Now.ToString().ToLower())
		' Placing the caret at the start with zero length leaves no text selected.
		Me.txtMsg.SelectionStart = 0
		Me.txtMsg.SelectionLength = 0

		Me.cmdClose.Visible = True
		Me.cmdYes.Visible = False
		Me.cmdNo.Visible = False
		Me.cmdCancel.Visible = False
		Me.CancelButton = cmdClose
		Me.AcceptButton = Nothing
	End Sub

	''' <summary>
	''' Only YesClicked is reset here. Escape maps to No, and bDefaultNoButton picks which button
	''' Enter presses and which takes the first tab stop.
	''' </summary>
	Public Sub SetupYesNoButtons(bDefaultNoButton As Boolean)
		On Error Resume Next
		YesClicked = False
		Me.Text = My.Application.Info.ProductName
		Me.Icon = My.Resources.ico101
		Me.cmdClose.Visible = False
		Me.cmdYes.Visible = True
		Me.cmdNo.Visible = True
		Me.cmdCancel.Visible = False
		Me.CancelButton = Me.cmdNo
		If bDefaultNoButton Then
			Me.AcceptButton = Me.cmdNo
			Me.cmdNo.TabIndex = 0
			Me.cmdYes.TabIndex = 1
		Else
			Me.AcceptButton = Me.cmdYes
			Me.cmdYes.TabIndex = 0
			Me.cmdNo.TabIndex = 1
		End If
	End Sub

	Public Sub SetupYesNoCancelButtons(bDefaultNoButton As Boolean)
		On Error Resume Next
		YesClicked = False
		Me.Text = My.Application.Info.ProductName
		Me.Icon = My.Resources.ico101
		Me.cmdClose.Visible = False
		Me.cmdYes.Visible = True
		Me.cmdNo.Visible = True
		Me.cmdCancel.Visible = True
		Me.CancelButton = Me.cmdCancel
		If bDefaultNoButton Then
			Me.AcceptButton = Me.cmdNo
			Me.cmdNo.TabIndex = 0
			Me.cmdYes.TabIndex = 1
		Else
			Me.AcceptButton = Me.cmdYes
			Me.cmdYes.TabIndex = 0
			Me.cmdNo.TabIndex = 1
		End If
	End Sub

	Public Sub SetupOkCancelButtons(bDefaultCancelButton As Boolean)
		On Error Resume Next
		' Reuses the Yes/No layout and relabels it, so OK reports through YesClicked and Cancel
		' through NoClicked.
		SetupYesNoButtons(bDefaultCancelButton)
		Me.cmdYes.Text = "OK"
		Me.cmdNo.Text = "Cancel"
	End Sub

	Public Sub SetupWarningColors()
		On Error Resume Next
		Me.txtMsg.ForeColor = System.Drawing.Color.Black
		Me.txtMsg.BackColor = System.Drawing.Color.Yellow
	End Sub

	Public Sub SetupSmallFormSize()
		On Error Resume Next
		' Shrinks to the minimum height only when that minimum exceeds 100; otherwise the height
		' is unchanged.
		If Me.MinimumSize.Height > 100 Then
			Me.Height = Me.MinimumSize.Height
		End If
	End Sub

	Public Sub SetupHideCopyMessageButton()
		On Error Resume Next
		btnCopyAll.Visible = False
	End Sub

	Private Sub btnCopyAll_Click(sender As Object, e As EventArgs) Handles btnCopyAll.Click
		Try
			Dim s As String = txtMsg.Text
			' Clearing first means an empty or whitespace-only message leaves the clipboard empty
			' instead of holding older content.
			My.Computer.Clipboard.Clear()
			If Not String.IsNullOrWhiteSpace(s) Then
				My.Computer.Clipboard.SetText(s)
			End If
		Catch
		End Try
	End Sub

	Private Sub txtMsg_GotFocus(sender As Object, e As EventArgs) Handles txtMsg.GotFocus
		Try
			HideCaret(txtMsg.Handle)
		Catch
		End Try
	End Sub
End Class
End Namespace
