' Runs a login dialog that collects an account name, user name and password, plus optional save
' choices, and leaves the results in public fields for the caller to read once the form hides. The
' caller calls SetupForm before showing it. Login, Cancel, the forgot link and the title-bar close
' all hide the form rather than dispose it, unless ForceClose is set. The same client area doubles
' as a message panel: ShowMessage lays out txtMessage, cmdOK and cmdLink and swaps to them through
' SetVisible(False), and cmdOK swaps back to the login controls.
Option Strict Off
Option Explicit On

Namespace QUAVABEX
Public Class frmLogin4
	
	Public ForgotLoginClicked As Boolean
	Public LoginClicked As Boolean
	Public LoginAccountName As String
	Public LoginUserName As String
	Public LoginUserPassword As String
	Public SaveAccountName As Boolean
	Public SaveUserName As Boolean
	Public SaveUserPassword As Boolean
	Public ForceClose As Boolean
	
	Private mbShowSaveOptions As Boolean
	Private msTitle As String
	''' <summary>
	''' Set by each ShowMessage call. When True, OK hides the whole form after restoring the login
	''' view; validation and About messages pass False so the user stays on the form.
	''' </summary>
	Private mbHideFormOnOK As Boolean
	
	
	''' <summary>
	''' Resets the outcome flags for a new round. An empty title gives the caption a default but
	''' leaves msTitle empty, and that is what About receives. Save checkboxes are only touched when
	''' the options are shown.
	''' </summary>
	Public Sub SetupForm(ByVal sAccountName As String, ByVal sUserName As String, ByVal sUserPassword As String, ByVal bShowSaveOptions As Boolean, ByVal bSaveAccountName As Boolean, ByVal bSaveUserName As Boolean, ByVal bSaveUserPassword As Boolean, ByVal sTitle As String)
		On Error Resume Next
		ForgotLoginClicked = False
		LoginClicked = False
		ForceClose = False
		msTitle = ""
		
		If sTitle.Length = 0 Then
			sTitle = "Office Accelerator Login"
		Else
			msTitle = sTitle
		End If
		Me.Text = sTitle
		
		txtAccountName.Text = sAccountName.Trim
		txtUserName.Text = sUserName.Trim
		txtUserPassword.Text = sUserPassword.Trim
		
		mbShowSaveOptions = bShowSaveOptions
		If mbShowSaveOptions Then
			chkAccountName.Checked = bSaveAccountName
			chkUserName.Checked = bSaveUserName
			chkUserPassword.Checked = bSaveUserPassword
		End If
		
		SetEnabled(True)
		SetVisible(True)
	End Sub
	
	Private Sub cmdAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbout.Click
		On Error Resume Next
		' The About text goes through the message panel with bHideFormOnOK False, so OK returns to
		' the login fields.
		ShowMessage(mHelpAbout.accHelpAboutText(msTitle, System.Environment.NewLine), "", False)
		cmdOK.Focus()
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		LoginClicked = False
		Hide()
	End Sub
	
	''' <summary>
	''' Returns False by default whenever validation fails.
	''' </summary>
	Public Function ClickLogin() As Boolean
		On Error Resume Next
		' Spaces are stripped anywhere in the names, e.g. " ab c " becomes "abc", but the password
		' is only trimmed.
		LoginAccountName = txtAccountName.Text.Trim.Replace(" ", "")
		LoginUserName = txtUserName.Text.Trim.Replace(" ", "")
		LoginUserPassword = txtUserPassword.Text.Trim
		' Fields are checked in order; only the first empty one is reported and focused.
		If LoginAccountName.Length = 0 Then
			ShowMessage("You must enter the Account Name.", "", False)
			txtAccountName.Focus()
		ElseIf LoginUserName.Length = 0 Then 
			ShowMessage("You must enter the User Name.", "", False)
			txtUserName.Focus()
		ElseIf LoginUserPassword.Length = 0 Then 
			ShowMessage("You must enter the User Password.", "", False)
			txtUserPassword.Focus()
		Else
			' Save flags are cleared first, so hidden checkboxes never report a stale tick.
			SaveAccountName = False
			SaveUserName = False
			SaveUserPassword = False
			If mbShowSaveOptions Then
				SaveAccountName = chkAccountName.Checked
				SaveUserName = chkUserName.Checked
				SaveUserPassword = chkUserPassword.Checked
			End If
			LoginClicked = True
			Hide()
			ClickLogin = True
		End If
	End Function
	
	Private Sub cmdLink_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLink.Click
		On Error Resume Next
		' The target is the link passed to ShowMessage, stored as cmdLink's tooltip.
		System.Diagnostics.Process.Start(ToolTip1.GetToolTip(cmdLink))
		
	End Sub
	
	Private Sub cmdLogin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLogin.Click
		On Error Resume Next
		ClickLogin()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		On Error Resume Next
		SetVisible(True)
		If mbHideFormOnOK Then
			Hide()
		End If
	End Sub
	
	Private Sub frmLogin4_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		On Error Resume Next
		' Focuses the first empty field, or the account name when all are filled.
		If txtAccountName.Text.Length = 0 Then
			txtAccountName.Focus()
		ElseIf txtUserName.Text.Length = 0 Then
			txtUserName.Focus()
		ElseIf txtUserPassword.Text.Length = 0 Then 
			txtUserPassword.Focus()
		Else
			txtAccountName.Focus()
		End If
	End Sub
	
	Public Sub SetEnabled(ByVal bEnabled As Boolean)
		On Error Resume Next
		txtAccountName.Enabled = bEnabled
		txtUserName.Enabled = bEnabled
		txtUserPassword.Enabled = bEnabled
		chkAccountName.Enabled = bEnabled
		chkUserName.Enabled = bEnabled
		chkUserPassword.Enabled = bEnabled
		cmdLogin.Enabled = bEnabled
		cmdCancel.Enabled = bEnabled
		cmdAbout.Enabled = bEnabled
		' The form itself is disabled too, not just its controls.
		Me.Enabled = bEnabled
	End Sub
	
	Private Sub SetVisible(ByVal bVisible As Boolean)
		On Error Resume Next
		txtAccountName.Visible = bVisible
		txtUserName.Visible = bVisible
		txtUserPassword.Visible = bVisible
		' Checkboxes appear only when the login view is shown and save options were requested.
		chkAccountName.Visible = bVisible And mbShowSaveOptions
		chkUserName.Visible = bVisible And mbShowSaveOptions
		chkUserPassword.Visible = bVisible And mbShowSaveOptions
		lblAccountName.Visible = bVisible
		lblUserName.Visible = bVisible
		lblUserPassword.Visible = bVisible
		cmdLogin.Visible = bVisible
		cmdCancel.Visible = bVisible
		cmdAbout.Visible = bVisible
		linkForgot.Visible = bVisible
		txtMessage.Visible = Not bVisible
		cmdOK.Visible = Not bVisible
		' Enter triggers Login in the login view and OK in the message view; the swap to OK
		' happens only if Login currently holds AcceptButton.
		If bVisible Then
			Me.AcceptButton = cmdLogin
		ElseIf Me.AcceptButton Is cmdLogin Then 
			Me.AcceptButton = cmdOK
		End If
		' The link button appears only in the message view and only when a link was given.
		If ToolTip1.GetToolTip(cmdLink).Length = 0 Then
			cmdLink.Visible = False
		Else
			cmdLink.Visible = Not bVisible
		End If
	End Sub
	
	Public Sub ShowMessage(ByVal sMessage As String, Optional ByVal sLink As String = "", Optional ByVal bHideFormOnOK As Boolean = True)
		On Error Resume Next
		mbHideFormOnOK = bHideFormOnOK
		txtMessage.Text = sMessage
		' Fills the client area with 8-px margins and leaves room for OK below, e.g. client
		' 400x300 with OK 23 high gives a 384x253 box and OK top at 269.
		txtMessage.SetBounds(8, 8, Me.ClientRectangle.Width - 16, Me.ClientRectangle.Height - 24 - cmdOK.Height)
		' Centres OK horizontally; only X and Y are applied, so the button keeps its size.
		cmdOK.SetBounds((Me.ClientRectangle.Width - cmdOK.Width) \ 2, txtMessage.Top + txtMessage.Height + 8, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		cmdLink.SetBounds(cmdOK.Left + cmdOK.Width + 8, cmdOK.Top, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		ToolTip1.SetToolTip(cmdLink, sLink)
		SetVisible(False)
		' Re-enables the form so a message stays usable after SetEnabled(False).
		Me.Enabled = True
	End Sub
	
	Private Sub txtAccountName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountName.Enter
		On Error Resume Next
		HighlightText(txtAccountName)
	End Sub
	
	Private Sub txtUserName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserName.Enter
		On Error Resume Next
		HighlightText(txtUserName)
	End Sub
	
	Private Sub txtUserPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserPassword.Enter
		On Error Resume Next
		HighlightText(txtUserPassword)
	End Sub
	
	Private Sub HighlightText(ByRef txt As System.Windows.Forms.TextBox)
		On Error Resume Next
		txt.SelectionStart = 0
		txt.SelectionLength = txt.Text.Length
	End Sub
	
	Private Sub myFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		On Error Resume Next
		' A user close becomes a hide unless ForceClose is set; closes for other reasons proceed.
		If e.CloseReason = CloseReason.UserClosing And ForceClose = False Then
			e.Cancel = True
			Hide()
		End If
	End Sub

	Private Sub linkForgot_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkForgot.LinkClicked
		On Error Resume Next
		ForgotLoginClicked = True
		LoginClicked = False
		Hide()
	End Sub
End Class
End Namespace
