Namespace QUAVABEX
''' <summary>
''' Asks one dropdown list item of a field: its value and an optional description. The caller adds
''' the item when Saved is True.
''' </summary>
Public Class AddFieldDropdownForm

	Public Property Saved As Boolean
	Public Property DropdownValue As String
	Public Property Description As String

	Public Sub SetupForm()
		Saved = False
		DropdownValue = ""
		Description = ""
		Icon = My.Resources.ico101
	End Sub

	Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		Saved = False
		Me.Close()
	End Sub

	Private Sub cmdSave_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSave.Click
		On Error Resume Next
		Dim sValue As String = txtValue.Text.Trim()
		If sValue.Length = 0 Then
			MAIN1.oaMsgBox(Me, "You must enter a value.", "")
			txtValue.Focus()
			Return
		End If
		' A tab separates the value from its description in the caller's list.
		DropdownValue = sValue.Replace(vbTab, " ")
		Description = txtDescription.Text.Trim().Replace(vbTab, " ")
		Saved = True
		Me.Close()
	End Sub
End Class
End Namespace
