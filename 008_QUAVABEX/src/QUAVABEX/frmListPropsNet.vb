' Shows a list's name and its created and edited stamps in a dialog, and lets a user with edit
' rights rename the list. SetupForm must run first because it stores the model that CopyFromForm
' later compares against. A name entered through cmdEditName changes only the label. Save copies
' the trimmed label text into ListName, sets UpdatedName when it differs from the model's name,
' and hides the form. Cancel hides the form with UpdatedName False.
Option Strict Off
Option Explicit On
Imports DorvaZa

Namespace QUAVABEX
Public Class frmListPropsNet
	
	Public Property UpdatedName As Boolean
	Public Property ListName() As String

	Private mModel As DorvaZa.Lists.ResultBaseEditGet

	Public Sub SetupForm(model As DorvaZa.Lists.ResultBaseEditGet)
		Me.UpdatedName = False
		Me.Icon = My.Resources.ico101

		Dim createDate As DateTime
		Dim editDate As DateTime

		'load data
		mModel = model
		With mModel
			Me.lblName.Text = .Name
			Me.cmdEditName.Visible = .CanEdit

			Me.lblCreateDate.Text = ""
			Me.lblEditDate.Text = ""
			' A year of 2000 or earlier (for example year 1 for an unset DateTime) counts as no
			' date, so both labels stay empty; the edit stamp is shown only when a create stamp
			' is.
			If .CreateUTCDate.Year > 2000 Then
				'have to append time in AM/PM format
				'because VB will format as military
				'time when it converts from univ to local
				createDate = .CreateUTCDate.ToLocalTime
				Dim w As String = createDate.ToString("hh:mm tt")
				' Drops the leading zero, so 09:05 AM shows as 9:05 AM.
				If w.StartsWith("0") Then w = w.Substring(1)
				Me.lblCreateDate.Text = createDate.ToString("D") & " at " & w & Environment.NewLine & "by " & gUserCache.GetFirstLast(.CreateUid)
				If .EditUTCDate.Year > 2000 Then
					editDate = .EditUTCDate.ToLocalTime
					w = editDate.ToString("hh:mm tt")
					If w.StartsWith("0") Then w = w.Substring(1)
					Me.lblEditDate.Text = editDate.ToString("D") & " at " & w & Environment.NewLine & "by " & gUserCache.GetFirstLast(.EditUid)
				End If
			End If
			' An empty stamp also hides its caption label.
			If Me.lblCreateDate.Text.Length = 0 Then Me.lblCreateDate2.Visible = False
			If Me.lblEditDate.Text.Length = 0 Then Me.lblEditDate2.Visible = False

			If Not .CanEdit Then
				Me.cmdSave.Visible = False
				Me.cmdCancel.Visible = True
				' In read-only mode Cancel moves into Save's place.
				Me.cmdCancel.Top = Me.cmdSave.Top
			End If
		End With
	End Sub

	Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
		On Error Resume Next

		Me.UpdatedName = False
		Me.Hide()
	End Sub

	Private Sub cmdEditName_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdEditName.Click
		On Error Resume Next

		Dim newName As String = ""
		With Me
			If InBoxNew("", "Enter a new name:", .lblName.Text, 100, newName, Nothing, False) Then
				newName = newName.Trim
				If newName.Length = 0 Then
					oaMsgBox(Me, "You must enter a value to make the change.", "")
				Else
					.lblName.Text = newName 'save change to screen (will save on Save button)
				End If
			End If
		End With
	End Sub


	Private Sub cmdSave_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSave.Click
		On Error Resume Next

		If CopyFromForm() Then Me.Hide()

	End Sub

	Private Function CopyFromForm() As Boolean
		Try
			With Me
				Me.UpdatedName = False
				Me.ListName = .lblName.Text.Trim()
				If mModel.Name <> Me.ListName Then Me.UpdatedName = True
				Return True
			End With
		Catch ex As Exception
			Call oaMsgBox(Me, ex.ToString, "")
		End Try
		' This is reached only after an exception was caught, so the form stays open.
		Return False
	End Function

End Class
End Namespace
