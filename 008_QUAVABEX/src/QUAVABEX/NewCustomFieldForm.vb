' Lets the user name and type a new custom field, reporting the choice through FieldName and
' FieldType once the form hides. SetupForm clears FieldName before use, and Cancel clears it
' again, so a Nothing FieldName after hiding means no field was chosen. Create rejects a blank
' trimmed name and asks for confirmation before setting both properties and hiding.
Imports DorvaZa.Constants.Custom

Namespace QUAVABEX
Public Class NewCustomFieldForm
	Public Property ErrorDescription As String
	Private mbContinue As Boolean

	Public Sub SetupForm()
		FieldName = Nothing
		Icon = My.Resources.ico101
	End Sub

	Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
		On Error Resume Next

		FieldName = Nothing
		Hide()
	End Sub

	Private Sub cmdCreate_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCreate.Click
		On Error Resume Next
		Dim sTmp As String

		sTmp = txtFieldName.Text.Trim()
		If sTmp.Length = 0 Then
			MAIN1.oaMsgBox(Me, "You must enter a field name.", "")
			Return
		End If
		' Declining leaves the form open and FieldName unchanged.
		If MAIN1.oaMsgBoxYesNo(Me, $"Are you sure you want to create the field '{sTmp}'?", "", False, False) = False Then Return
		FieldName = sTmp

		' The first checked option sets the type; if none of the eight is checked, the field is
		' text.
		If optDataType1.Checked Then
			FieldType = FieldType_Enum.DateValue
		ElseIf optDataType2.Checked Then
			FieldType = FieldType_Enum.TimeValue
		ElseIf optDataType3.Checked Then
			FieldType = FieldType_Enum.DateTimeValue
		ElseIf optDataType4.Checked Then
			FieldType = FieldType_Enum.FloatValue
		ElseIf optDataType5.Checked Then
			FieldType = FieldType_Enum.PosIntValue
		ElseIf optDataType6.Checked Then
			FieldType = FieldType_Enum.IntValue
		ElseIf optDataType7.Checked Then
			FieldType = FieldType_Enum.CurrencyValue
		ElseIf optDataType8.Checked Then
			FieldType = FieldType_Enum.BooleanValue
		Else
			FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
		End If

		Hide()
	End Sub

	Public Property FieldName As String
	Public Property FieldType As FieldType_Enum
End Class
End Namespace
