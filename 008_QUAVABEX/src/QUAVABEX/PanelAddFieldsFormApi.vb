Imports DorvaZa.FieldPanel

Namespace QUAVABEX
''' <summary>
''' Lets the user check the fields to add to a panel. When Save is True, SelectedFieldIDs holds
''' the checked fields in list order.
''' </summary>
Public Class PanelAddFieldsFormApi

	Public Property Save As Boolean
	Public Property SelectedFieldIDs As List(Of String)

	Public Sub SetupForm(oAvailableFields As List(Of LinkedFieldItem))
		On Error Resume Next
		Save = False
		SelectedFieldIDs = New List(Of String)
		Icon = My.Resources.ico101
		lstFields.Items.Clear()
		If oAvailableFields IsNot Nothing Then
			For Each oField As LinkedFieldItem In oAvailableFields
				lstFields.Items.Add(New AccListBoxItem(oField.FieldName, oField.FieldID))
			Next
		End If
	End Sub

	Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		Save = False
		Me.Close()
	End Sub

	Private Sub cmdAdd_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdAdd.Click
		On Error Resume Next
		If lstFields.CheckedItems.Count = 0 Then
			MAIN1.oaMsgBox(Me, "Please check the fields to add to the panel.", "")
			lstFields.Focus()
			Return
		End If
		SelectedFieldIDs = New List(Of String)
		For Each oItem As AccListBoxItem In lstFields.CheckedItems
			SelectedFieldIDs.Add(oItem.ItemKey)
		Next
		Save = True
		Me.Close()
	End Sub
End Class
End Namespace
