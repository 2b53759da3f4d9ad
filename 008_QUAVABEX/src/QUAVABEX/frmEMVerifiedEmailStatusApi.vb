' Shows one verified email record in a dialog and lets the user change its verified status through
' the API. The caller must call SetupForm first and check its result: 0 means the fields are
' filled, and a negative code means ErrorDescription explains why. The Save button runs mySave,
' which builds a SetVerify request from the form and the API credentials and sends it. After a
' successful save, mySave updates the same item object in place and sets Saved, so the caller can
' read the new values. When the form loads, it resizes to fit the screen.
Imports OaApiClient
Imports DorvaZa

Namespace QUAVABEX
Public Class frmEMVerifiedEmailStatusApi
	Private msErrorDescription As String
	Private mbSaved As Boolean
	''' <summary>
	''' Holds the item given to SetupForm, or Nothing if setup failed. mySave reads this item and,
	''' after a confirmed save, writes the new name and status back into it.
	''' </summary>
	Private mVerifiedEmail As DorvaZa.EVerifiedEmail.ConsoleItem

	Public ReadOnly Property ErrorDescription() As String
		Get
			' Callers get an empty string instead of Nothing when no error has been recorded.
			If msErrorDescription Is Nothing Then msErrorDescription = ""
			Return msErrorDescription
		End Get
	End Property

	Public ReadOnly Property Saved() As Boolean
		Get
			Return mbSaved
		End Get
	End Property

	Public Function SetupForm(ByVal uVerifiedEmail As DorvaZa.EVerifiedEmail.ConsoleItem) As Integer
		Try
			'------------------------------------------------------------------------
			Me.Icon = My.Resources.ico101
			mbSaved = False
			mVerifiedEmail = Nothing
			'------------------------------------------------------------------------
			'check for userType permission
			If uVerifiedEmail Is Nothing Then
				SetupForm = -812
				msErrorDescription = "Unable to setup the form. VerifiedEmail object is not set."
			ElseIf gCurrentUser.IsUserType_QUAVABEX = False Then
				SetupForm = -814
				msErrorDescription = "You do not have permission to use this feature."
			Else
				mVerifiedEmail = uVerifiedEmail
			End If

			'------------------------------------------------------------------------
			'setup form data
			If SetupForm = 0 Then
				' SetupForm still holds its default of 0 only when neither check above assigned an
				' error code. So the fields are filled only for a non-null item and a permitted
				' user.
				With mVerifiedEmail
					txtName.Text = .EmailName
					txtAddress.Text = .EmailAddress
					txtUser.Text = .AssignedToName
					radYes.Checked = .IsVerified
					' Sets No explicitly so that exactly one of the two radio buttons shows the
					' stored state.
					radNo.Checked = Not radYes.Checked
				End With
			End If
			'------------------------------------------------------------------------
		Catch ex As Exception
			SetupForm = -135
			msErrorDescription = "Unable to setup the form: " & ex.ToString
		End Try
	End Function
	Private Function mySave() As Integer
		Try
			' Only a trimmed name difference or a changed Yes/No choice leads to an API call. With
			' neither change, mySave returns its default of 0 with Saved still False, and the
			' dialog closes.
			Dim bChangesFound As Boolean = False
			Dim bStatusChanged As Boolean = False
			'------------------------------------------------------------------------
			'look for changes

			If mVerifiedEmail.EmailName <> txtName.Text.Trim Then
				bChangesFound = True
			End If

			If mVerifiedEmail.IsVerified <> radYes.Checked Then
				bStatusChanged = True
			End If

			'------------------------------------------------------------------------
			'save data
			If bChangesFound OrElse bStatusChanged Then
				Dim oRequest As New DorvaZa.EVerifiedEmail.SetVerifyRequest
				With oRequest
					.aid = ApiCredentials.gApiAid
					.sid = ApiCredentials.gApiSid
					.tzid = TimeZoneInfo.Local.Id
					.VerifiedEmailID = mVerifiedEmail.VerifiedEmailID
					.IsVerified = radYes.Checked
				End With
				Dim oData As New OaApiClient.EVerifiedEmail.SetVerify(ApiHttpClient.gApiHttpClient)
				' A nonzero DoAction result is reported through the HTTP error message, which
				' btnSave_Click then shows.
				If oData.DoAction(oRequest) <> 0 Then
					mySave = -101
					msErrorDescription = oData.HttpError.Message
				Else

					Dim oResult As DorvaZa.EVerifiedEmail.SetVerifyResult = oData.ResultObject
					If oResult.PermissionDenied = True Then
						'permission denied
						mySave = -102
						msErrorDescription = "Permission denied"
					Else
						' If the server reports the record as not saved, mySave still returns 0.
						' The dialog then closes with Saved False and the item unchanged.
						mbSaved = oResult.IsSaved
						If mbSaved Then
							mVerifiedEmail.EmailName = txtName.Text.Trim
							mVerifiedEmail.IsVerified = radYes.Checked
						End If
					End If
				End If
			End If
			'------------------------------------------------------------------------
		Catch ex As Exception
			mySave = -136
			msErrorDescription = "Unable to save: " & ex.ToString
		End Try
	End Function
	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub
	Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
		' A nonzero result keeps the dialog open so the user can retry or cancel.
		If mySave() <> 0 Then
			oaMsgBox(Me, msErrorDescription, "")
		Else
			Me.Close()
		End If
	End Sub
	Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		Try
			Dim oScreenSize As System.Drawing.Size = My.Computer.Screen.WorkingArea.Size
			' Resizing happens only when the current form already fits inside the working area.
			' Any exception leaves the size and position unchanged.
			If oScreenSize.Width >= Me.Size.Width Then
				If oScreenSize.Height >= Me.Size.Height Then
					Dim oNewSize As System.Drawing.Size = My.Computer.Screen.WorkingArea.Size
					Dim oNewLocation As System.Drawing.Point = Me.Location
					If oScreenSize.Width > 800 Then
						' The form is capped at 800 and shifted left by half its growth to keep it
						' centred. For example, a 600-wide form moves left by (800-600)/2 = 100.
						oNewLocation.X = oNewLocation.X - CInt((800 - Me.Size.Width) / 2)
						oNewSize.Width = 800
					ElseIf oScreenSize.Width < Me.MinimumSize.Width Then
						oNewLocation.X = 0
						oNewSize.Width = Me.MinimumSize.Width
					Else
						oNewLocation.X = 0
						oNewSize.Width = oScreenSize.Width
					End If
					If oScreenSize.Height > 800 Then
						oNewLocation.Y = oNewLocation.Y - CInt((800 - Me.Size.Height) / 2)
						oNewSize.Height = 800
					ElseIf oScreenSize.Height < Me.MinimumSize.Height Then
						oNewLocation.Y = 0
						oNewSize.Height = Me.MinimumSize.Height
					Else
						oNewLocation.Y = 0
						oNewSize.Height = oScreenSize.Height
					End If
					Me.Size = oNewSize
					Me.Location = oNewLocation
				End If
			End If
		Catch ex As Exception
		End Try
	End Sub

End Class
End Namespace
