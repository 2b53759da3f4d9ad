' Runs a dialog that lets the user pick new "assigned by" and "assigned to" users from the model's
' user list, and reports the choice back through the model. SetupForm must be called first: it
' checks the model, clears its result fields and fills both combo boxes, preselecting the current
' uids. Each button then sets NewAssigned*Uid and the Result_* flags and hides the form, so the
' caller reads the model once the dialog closes.
Imports QUAVABEX.FormModels

Namespace QUAVABEX
Public Class CalReassignForm
	Public ErrorDescription As String
	Private mModel As CalReassign

	''' <summary>
	''' Bad input or an exception returns a negative code and sets ErrorDescription; success has no
	''' Return and gives the Function's default of 0.
	''' </summary>
	Public Function SetupForm(model As CalReassign) As Integer
		Try
			If model Is Nothing Then
				ErrorDescription = "Model is not set"
				Return -101
			End If

			If model.UserNames Is Nothing Then
				ErrorDescription = "Model UserNames is not set"
				Return -102
			End If

			If model.UserNames.Count = 0 Then
				ErrorDescription = "Model UserNames is empty"
				Return -103
			End If

			Me.Icon = My.Resources.ico101
			ErrorDescription = ""
			mModel = model
			
			' Clearing the outputs here stops values from a previous use of the model from
			' surviving into this one.
			mModel.NewAssignedByUid = ""
			model.NewAssignedToUid = ""
			mModel.Result_Save = False
			mModel.Result_Copy = False
			mModel.Result_Edit = False
			
			LoadUsers(cboAssignBy, mModel.AssignedByUid)
			LoadUsers(cboAssignTo, mModel.AssignedToUid)
			
		Catch e As Exception
			Me.ErrorDescription = e.ToString
			Return -101
		End Try
	End Function
	
	Private Sub LoadUsers(cbo As ComboBox, sDefaultUid As String)
		cbo.Items.Clear
		For Each oItem As UserNameItem In mModel.UserNames
			cbo.Items.Add(New QUAVABEX.AccListBoxItem(oItem.FormatUserName, cbo.Items.Count, oItem.UserID))
		Next
		
		'select the default user
		Dim e As Integer = cbo.Items.Count - 1
		' If no uid matches, index 0 stays selected; SetupForm has already ensured the list holds
		' at least one user.
		Dim iSel As Integer = 0
		For i = 0 To e
			If CType(cbo.Items.Item(i), QUAVABEX.AccListBoxItem).ItemKey = sDefaultUid Then
				iSel = i
				Exit For
			End If
		Next
		
		cbo.SelectedIndex = iSel
	End Sub
	
	Private Function SaveForm() As Integer
		Dim sMsg As String = ""
		
		Try
			mModel.Result_Save = False
			mModel.Result_Copy = False
			
			' A missing selection returns 0 with Result_Save still False, so the handlers hide the
			' form as if nothing was saved.
			If cboAssignTo.SelectedItem Is Nothing Then Return 0
			If cboAssignBy.SelectedItem Is Nothing Then Return 0

			mModel.NewAssignedToUid = CType(cboAssignTo.SelectedItem, QUAVABEX.AccListBoxItem).ItemKey
			mModel.NewAssignedByUid = CType(cboAssignBy.SelectedItem, QUAVABEX.AccListBoxItem).ItemKey
			mModel.Result_Save = True
			mModel.Result_Copy = chkCopy.Checked
			
			Return 0
		Catch e As Exception
			sMsg = "Unable to save the selections." & System.Environment.NewLine & System.Environment.NewLine & e.ToString
			Return -102
		Finally
			' The message is shown only after an exception; the nonzero -102 also keeps the form
			' open.
			If Not String.IsNullOrWhiteSpace(sMsg) Then mMainCal2.oaMsgBox(Me, sMsg)
		End Try
		
	End Function

	Private Sub cmdSave_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdSave.Click
		mModel.Result_Edit = False
		If SaveForm() <> 0 Then Exit Sub

		Me.Hide
	End Sub

	Private Sub btnSaveEdit_Click(sender As Object, e As EventArgs) Handles btnSaveEdit.Click
		mModel.Result_Edit = False
		If SaveForm() <> 0 Then Exit Sub
		
		mModel.Result_Edit = True
		Me.Hide
	End Sub
	
	Private Sub cmdCancel_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdCancel.Click
		mModel.Result_Copy = False
		mModel.Result_Edit = False
		mModel.Result_Save = False
		
		Me.Hide
	End Sub
	
	Private Sub btnCancelEdit_Click(sender As Object, e As EventArgs) Handles btnCancelEdit.Click
		mModel.Result_Copy = False
		' Asks the caller to go on to editing while leaving the assignment unchanged.
		mModel.Result_Edit = True
		mModel.Result_Save = False
		
		Me.Hide
	End Sub
End Class
End Namespace
