' Shows a grid of standard fields, each with its last edit time, and lets the user open one in an
' edit dialog. SetupForm must run first: GetFields fetches the list with the stored API
' credentials and the local time zone, and LoadFieldListView fills the grid from the cached
' mFields. After a saved edit, EditField fetches the list again, reloads the grid with the edited
' field selected, and sets bChanges. Each method returns 0 on success. On failure it returns a
' negative code and fills ErrorDescription.
Option Strict On
Option Explicit On
Namespace QUAVABEX
Public Class StandardFieldsForm
	Inherits System.Windows.Forms.Form

	Public ErrorDescription As String
	Const mcColumnCount As Integer = 2

	''' <summary>
	''' Stays True once any edit is saved, so the caller can read it after the form is hidden.
	''' </summary>
	Public bChanges As Boolean						'TRUE IF CHANGES WERE MADE AFTER EXIT
	Dim mFields As DorvaZa.FieldList.StandardEditListResult

	Public Function SetupForm() As Int32
		Try
			ErrorDescription = ""
			bChanges = False

			Icon = My.Resources.ico101

			mFields = GetFields()
			SetupForm = LoadFieldListView()
		Catch ex As Exception
			SetupForm = -101
			ErrorDescription = ex.ToString()
		End Try
	End Function

	Private Function GetFields() As DorvaZa.FieldList.StandardEditListResult
		Dim request As New DorvaZa.FieldList.StandardEditListRequest With
		{
			.aid = ApiCredentials.gApiAid,
			.sid = ApiCredentials.gApiSid,
			.tzid = TimeZoneInfo.Local.Id
		}

		Dim action As New OaApiClient.FieldList.StandardEditList(ApiHttpClient.gApiHttpClient)

		' A nonzero result throws, and the calling method's Catch turns it into an error code.
		If action.DoAction(request) <> 0 Then Throw New Exception(action.HttpError.Message)
		Return action.ResultObject

	End Function

	Private Function LoadFieldListView(Optional ByVal sSelectFieldID As String = "") As Int32
		Dim bSelected As Boolean
		Dim sFirstFieldID As String

		Try
			sFirstFieldID = ""

			LoadFieldListView = SetColumns()
			If LoadFieldListView <> 0 Then Exit Function

			rbGrid1.BeginUpdate()
			For Each uField In mFields.Fields
				Dim sFieldID As String = uField.FieldID
				' Remembers the first field so there is a row to select when the requested ID is
				' not found.
				If sFirstFieldID.Length = 0 Then sFirstFieldID = sFieldID
				If sSelectFieldID.Length > 0 AndAlso sFieldID = sSelectFieldID Then
					bSelected = True
				End If

				Dim sColumns() As String = Nothing
				ColumnValues(uField, sColumns)
				LoadFieldListView = rbGrid1.AddRow(sFieldID, sColumns)
				If LoadFieldListView <> 0 Then Exit For
			Next
			' Runs after an AddRow failure as well, because Exit For only leaves the loop.
			rbGrid1.EndUpdate()
			If LoadFieldListView <> 0 Then Exit Function

			' For example, if "F9" is requested but the list holds only "F1" and "F2", then "F1"
			' is selected.
			If sSelectFieldID.Length = 0 OrElse Not bSelected Then sSelectFieldID = sFirstFieldID
			If sSelectFieldID.Length > 0 Then rbGrid1.SelectRow(sSelectFieldID)
		Catch ex As Exception
			LoadFieldListView = -101
			ErrorDescription = ex.ToString()
		End Try
	End Function

	Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
		On Error Resume Next
		' Hides the form instead of closing it, so the caller can still read bChanges and
		' ErrorDescription.
		Me.Hide()
	End Sub

	Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
		On Error Resume Next

		Dim sFieldID As String = rbGrid1.SelectedKey()
		If sFieldID.Length > 0 Then
			EditField(sFieldID)
		Else
			MAIN1.oaMsgBox(Me, "You must select a field.", "")
		End If

		rbGrid1.Focus()
	End Sub

	Private Function EditField(ByVal sFieldID As String) As Int32
		Try
			ErrorDescription = ""

			' Checks the cached list, so an ID missing from the last fetch is refused without
			' opening the dialog.
			If IsFieldInList(sFieldID) Then
				Using frmEdit As New EditStandardFieldForm
					EditField = frmEdit.SetupForm(sFieldID)
					If EditField = 0 Then
						frmEdit.ShowDialog(Me)
						If frmEdit.Saved Then
							bChanges = True
							mFields = GetFields()
							' Passes the edited ID so the same row stays selected after the
							' reload.
							EditField = LoadFieldListView(sFieldID)
						End If
					Else
						ErrorDescription = frmEdit.ErrorDescription
					End If
				End Using
			Else
				ErrorDescription = "Please select a field from the list."
			End If
		Catch ex As Exception
			EditField = -103
			ErrorDescription = "Error editing the field." & Environment.NewLine & Environment.NewLine & ex.ToString()
		End Try

		' Any error text, including a failure from the dialog's setup, is shown to the user here.
		If Not String.IsNullOrWhiteSpace(ErrorDescription) Then
			MAIN1.oaMsgBox(Me, ErrorDescription, "")
		End If
	End Function

	Private Sub StandardFieldsForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
		On Error Resume Next
		rbGrid1.MaximizeColumn(-1)
	End Sub

	Private Function ColumnValues(ByVal uField As DorvaZa.FieldList.StandardEditItem, ByRef sColumns() As String) As Int32
		On Error GoTo ErrorHandler
		' Sizes the array to one entry per column, so the result matches what SetColumns declared.
		ReDim sColumns(mcColumnCount - 1)

		With uField
			sColumns(0) = .FieldName
			If .IsEditUTCDateValid Then
				' Times are stored in UTC and shown in the local time zone.
				sColumns(1) = .EditUTCDate.ToLocalTime.ToString("yyyy-MM-dd HH:mm:ss")
			Else
				sColumns(1) = "(never)"
			End If
		End With

Done:
		On Error Resume Next
		Return ColumnValues
ErrorHandler:
		' On success the function keeps its default return of 0.
		ColumnValues = -3
		Resume Done
	End Function

	Private Function SetColumns() As Int32
		On Error Resume Next
		Dim sColumnHeadings(mcColumnCount - 1) As String
		Dim nColumnWidths(mcColumnCount - 1) As Integer

		sColumnHeadings(0) = "Field Name"
		sColumnHeadings(1) = "Edit Date"
		nColumnWidths(0) = 165
		nColumnWidths(1) = 95

		Return rbGrid1.SetColumns(mcColumnCount, sColumnHeadings, nColumnWidths, True)

	End Function

	Private Function IsFieldInList(ByVal sFieldID As String) As Boolean
		' If mFields or Fields is Nothing, the comparison gives Nothing, which If treats as False,
		' so the function returns False.
		If mFields?.Fields?.Count > 0 Then
			For Each uItem In mFields.Fields
				If uItem.FieldID = sFieldID Then
					Return True
				End If
			Next
		End If
	End Function

End Class
End Namespace
