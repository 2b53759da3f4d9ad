Option Strict On
Option Explicit On

Namespace QUAVABEX
Public Class frmPrefGeneralNet
	Private mUserSettings As AccPBUserSettingsNet


	''' <summary>
	''' Cancel only hides; form values reach the settings only through Save, so nothing is written
	''' here.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		'** Cancel erases any changes to settings variable
		On Error Resume Next

		Me.Hide()

	End Sub

	Public Function SetupForm(ByVal uUserSettings As AccPBUserSettingsNet, ByVal bCanEditContact As Boolean) As Integer
		'** Copy over the settings structure, and set the buttons accordingly
		On Error Resume Next

		Me.Icon = My.Resources.ico101
		mUserSettings = uUserSettings

		With mUserSettings
			'** Edit On Double Click - if cannot edit contact, then default to review
			If Not bCanEditContact Then
				' When contacts cannot be edited, Review is forced and Edit disabled, so Save then
				' always stores EditOnDblClick as False.
				optEditOnDblClick0.Checked = True
				optEditOnDblClick1.Enabled = False
			Else
				optEditOnDblClick1.Enabled = True
				If .EditOnDblClick = True Then
					optEditOnDblClick1.Checked = True
				Else
					optEditOnDblClick0.Checked = True
				End If
			End If

			'** Use Titles?
			chkUseTitle.Checked = .UseTitle

			'** Use Dates as Month/Date or Day/Month
			If .DateFormatIsDMY = True Then
				optDateFormatIsDMY1.Checked = True
			Else
				optDateFormatIsDMY0.Checked = True
			End If

			'** Quit confirmations
			chkPromptOnFileExit.Checked = .PromptOnFileExit
			chkPromptOnCloseForm.Checked = .PromptOnCloseForm

			'** Formatting parameters
			txtCSZFormat.Text = .CSZFormat
			txtCountry.Text = .LocalCountry

		End With

	End Function

	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		'** Take the information on the form and save it to the user settings
		On Error Resume Next
		System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
		myCopyFromForm(mUserSettings)
		Me.Hide()

	End Sub

	Private Sub myCopyFromForm(ByRef uUserSettings As AccPBUserSettingsNet)

		Try
			'** Copy data from the form into the user settings
			With uUserSettings
				.EditOnDblClick = optEditOnDblClick1.Checked
				.UseTitle = chkUseTitle.Checked
				.DateFormatIsDMY = optDateFormatIsDMY1.Checked
				.PromptOnFileExit = chkPromptOnFileExit.Checked
				.PromptOnCloseForm = chkPromptOnCloseForm.Checked
				' Trimmed on save, so whitespace-only input is stored as an empty string.
				.CSZFormat = (txtCSZFormat.Text).Trim
				.LocalCountry = (txtCountry.Text).Trim
			End With

		Catch
			' The caller runs under On Error Resume Next, so a failure partway leaves earlier
			' fields already written and the form still hides.
			Throw
		End Try

	End Sub

End Class
End Namespace
