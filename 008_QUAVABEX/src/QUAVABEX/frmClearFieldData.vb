' Lets the user pick one editable custom field and choose either to clear it or to set it to a
' typed value. SetupForm fills the list, and the OK and Cancel handlers leave their results in the
' public fields before hiding the form. The caller reads bContinue, FieldGUID and SetValueTo after
' the form hides.
Option Strict Off
Option Explicit On
Imports DorvaZa

Namespace QUAVABEX
Partial Public Class frmClearFieldData
	Inherits System.Windows.Forms.Form
	
	Public ErrorDescription As String
	
	
	''' <summary>
	''' True only after OK passes validation and confirmation, so callers should check it before
	''' using FieldGUID and SetValueTo.
	''' </summary>
	Public bContinue As Boolean
	Public FieldGUID As String
	Public SetValueTo As String
	Public Function SetupForm(ByVal uFields As DorvaZa.FieldList.ContactEditListResult) As Integer
		On Error GoTo ERROR_HANDLER
		
		bContinue = False
		
		Me.Icon = My.Resources.Resources.ico101
		
		With lstFields
			.Items.Clear()
			' If uFields or CustomFields is Nothing, the comparison gives Nothing, which counts as
			' False, so the list stays empty.
			If uFields?.CustomFields?.Count > 0 Then
				For Each field In uFields.CustomFields
					If (field.CanEditValue) Then
						.Items.Add(New AccListBoxItem(field.FieldName, field.FieldID))
					End If
				Next
			End If
			If .Items.Count > 0 Then
				.SelectedIndex = 0
			End If
		End With
		SetupForm = 0
		
		
		
CLEAN_UP: 
		On Error Resume Next
		
		Exit Function
		
ERROR_HANDLER: 
		ErrorDescription = Err.Description
		' The function returns 0 on success, or -33 with the message saved in ErrorDescription.
		SetupForm = -33
		Resume CLEAN_UP
	End Function
	
	
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		
		bContinue = False
		
		Me.Hide()
		
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		On Error Resume Next
		
		Dim bIsOK As Boolean
		Dim sError As String
		
		Dim sChoice As String
		
		sError = ""
		' Results are reset first, so a rejected OK leaves FieldGUID empty.
		SetValueTo = ""
		FieldGUID = ""
		
		Dim sQuestion As String
		
		sChoice = ""
		
		Dim bClear As Boolean
		
		With lstFields
			If (.SelectedIndex >= 0) And (.SelectedIndex < .Items.Count) Then
				Dim item As AccListBoxItem = CType(.SelectedItem, AccListBoxItem)
				sChoice = item.ItemKey
				' A selection counts only if its key passes the GUID check; otherwise "must make a
				' selection" is shown.
				bIsOK = AccGuidHelper.IsValidGuidAndNotNullGuid(sChoice, "B")
			End If
		End With
		
		If bIsOK = False Then
			sError = "You must make a selection."
		End If
		
		If bIsOK = True Then
			bClear = optClear0.Checked
			If bClear Then
				SetValueTo = ""
			Else
				' Input is trimmed, so a value made only of spaces is rejected like an empty one.
				SetValueTo = txtSet.Text.Trim()
				If SetValueTo.Length = 0 Then
					bIsOK = False
					sError = "You have selected '" & optClear1.Text & "' and must enter a new value."
				End If
			End If
		End If
		
		If bIsOK = True Then
			If bClear Then
				sQuestion = "Are you sure you want to clear the selected field?"
			Else
				sQuestion = "Are you sure you want to set the selected field to '" & SetValueTo & "'?"
			End If
			' Answering No leaves sError empty, so the dialog stays open without showing a
			' message.
			bIsOK = oaMsgBoxYesNo(Me, sQuestion, "", True, False)
		End If
		
		If bIsOK = True Then
			FieldGUID = sChoice
			bContinue = True
			' Hiding instead of closing keeps the form and its public fields available to the
			' caller.
			Me.Hide()
		Else
			If sError.Length > 0 Then
				oaMsgBox(Me, sError, "")
			End If
		End If
		
	End Sub
End Class
End Namespace
