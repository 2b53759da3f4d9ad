' Lets the user describe a bulk change to phone entries across five fields (type, country, area
' code, number, extension). Each field has a 'change from' checkbox with text and a 'change to'
' checkbox with text. SetupForm must be called first: it loads the contact's first phone into the
' From boxes, and every From edit is copied into its matching To box. A scrollbar, shown only when
' the contact has more than one phone, reloads the From boxes from the chosen phone. Either action
' button validates and hides the form, after which the caller reads bOK and bDoAll and pulls
' values and checkbox flags through the four public Get methods.
Namespace QUAVABEX
Partial Public Class frmGroupChangePhoneApi
    Inherits System.Windows.Forms.Form
    '
	Public bOK As Boolean
	''' <summary>
	''' True when the user pressed cmdAll, False for cmdCurrentSR; only meaningful once bOK is True.
	''' </summary>
	Public bDoAll As Boolean
	''' <summary>
	''' Kept after setup so the scrollbar handler can load other entries from the same Phones list.
	''' </summary>
	Private myContact As DorvaZa.Contact.EditGetResult
	'
	Private Const INDEX_MAX As Integer = 4
	
	''' <summary>
	''' Resets bOK so a form reused without a button press reads as cancelled, then selects defaults
	''' and loads the first phone if the contact has any.
	''' </summary>
	Public Sub SetupForm(ByVal uContact As DorvaZa.Contact.EditGetResult)
		'
		bOK = False
		'
        Me.Icon = My.Resources.ico101
		'
		chkSelect2.CheckState = CheckState.Checked
		' Only area code and number are checked here on both sides; the other fields keep whatever
		' state the designer gave them.
		chkSelect3.CheckState = CheckState.Checked
		chkTo2.CheckState = CheckState.Checked
		chkTo3.CheckState = CheckState.Checked
		' Hidden up front so a contact with no phones, or a Nothing Phones list, shows no
		' scrollbar.
		vscSelect.Visible = False
		myContact = uContact
		If (myContact.Phones IsNot Nothing) AndAlso (myContact.Phones.Count > 0) Then
			' Loading phone 0 also fills the To boxes, because each From TextChanged handler
			' copies its text across.
			SetData(myContact.Phones.Item(0))
			If myContact.Phones.Count = 1 Then
				vscSelect.Visible = False
			Else
				vscSelect.Visible = True
				vscSelect.Minimum = 0
				' Together with the next adjustment this leaves Maximum at Count-1 and LargeChange
				' at 1. For example, with 3 phones and LargeChange 10: 2+10-1=11, then 11+1-10=2.
				' Value then runs 0..2, one step per phone.
				vscSelect.Maximum = myContact.Phones.Count - 1 + vscSelect.LargeChange - 1
				vscSelect.SmallChange = 1
				Dim iDelta As Short = 1
				vscSelect.Maximum = vscSelect.Maximum + iDelta - vscSelect.LargeChange
				vscSelect.LargeChange = iDelta
				vscSelect.Value = 0
			End If
		End If
	End Sub

	''' <summary>
	''' An unchecked From box means 'any value', so the text box is hidden and the 'any' label is
	''' shown in its place.
	''' </summary>
	Private Sub chkSelect0_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect0.CheckStateChanged
		On Error Resume Next
		txtFrom0.Visible = chkSelect0.Checked
		lblFromAny0.Visible = Not chkSelect0.Checked
	End Sub
	
	Private Sub chkSelect1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect1.CheckStateChanged
        On Error Resume Next
        txtFrom1.Visible = chkSelect1.Checked
		lblFromAny1.Visible = Not chkSelect1.Checked
	End Sub
	
	Private Sub chkSelect2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect2.CheckStateChanged
		On Error Resume Next
		txtFrom2.Visible = chkSelect2.Checked
		lblFromAny2.Visible = Not chkSelect2.Checked
	End Sub

	Private Sub chkSelect3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect3.CheckStateChanged
		On Error Resume Next
		txtFrom3.Visible = chkSelect3.Checked
		lblFromAny3.Visible = Not chkSelect3.Checked
	End Sub
	
	Private Sub chkSelect4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect4.CheckStateChanged
		On Error Resume Next
		txtFrom4.Visible = chkSelect4.Checked
		lblFromAny4.Visible = Not chkSelect4.Checked
	End Sub

	''' <summary>
	''' Runs three checks in order, each only if the previous one passed. Each failure shows one
	''' message and stops the later checks. It returns True only when all three pass.
	''' </summary>
	Private Function bCheckForValidChanges() As Boolean
		On Error Resume Next
        Dim chkTo As CheckBox = Nothing
        Dim chkFrom As CheckBox = Nothing
        Dim txtFrom As TextBox = Nothing
        Dim txtTo As TextBox = Nothing
		' This local bOK shadows the public field, so validation never changes the form's bOK; the
		' click handlers set that themselves.
		Dim i As Integer, bOK As Boolean, iEnteredCount As Integer
		'// We want to :
		'// Check that at least one 'Change To' has been selected
		'// Check that at least one 'Change From' is specified
		'// Check that the Change From isn't the same as the To value
		'//
		'// At least one 'Change To' selected?
		bOK = True
		If bOK Then
			bOK = False
			' Indices 0..INDEX_MAX cover the five field slots, and the Select Case maps each index
			' to that slot's control.
			For i = 0 To INDEX_MAX
				Select Case i
					Case 0
						chkTo = chkTo0
					Case 1
						chkTo = chkTo1
					Case 2
						chkTo = chkTo2
					Case 3
						chkTo = chkTo3
					Case 4
						chkTo = chkTo4
				End Select
				If chkTo.Checked Then
					'// We've found a "change to" value
					bOK = True
					Exit For
				End If
			Next i
			If bOK = False Then
				oaMsgBox(Me, "No 'Change To' values are given." & Environment.NewLine & Environment.NewLine & "You must select at least one 'Change To' field.", "")
			End If
		End If
		'//
		'// At least one 'Change From' selected?
		If bOK Then
			For i = 0 To INDEX_MAX
				Select Case i
					Case 0
						chkFrom = chkSelect0
						txtFrom = txtFrom0
					Case 1
						chkFrom = chkSelect1
						txtFrom = txtFrom1
					Case 2
						chkFrom = chkSelect2
						txtFrom = txtFrom2
					Case 3
						chkFrom = chkSelect3
						txtFrom = txtFrom3
					Case 4
						chkFrom = chkSelect4
						txtFrom = txtFrom4
				End Select
				If chkFrom.Checked Then
					'// We've found a "change from" field, so it must contain some data
					iEnteredCount = iEnteredCount + txtFrom.Text.Length
				End If
			Next i
			' Zero results both when no From box is checked and when every checked one is empty.
			' For example, Number checked with "555" gives 3 and passes.
			If iEnteredCount = 0 Then
				bOK = False
				oaMsgBox(Me, "The 'Change From' values are not valid." & Environment.NewLine & Environment.NewLine & "Not all can be 'any value'." & Environment.NewLine & Environment.NewLine & "You must select at least one field that contains a value to 'Change From'.", "")
			End If
		End If
		'//
		' Check that we haven't selected the same value for the from as the to
		If bOK Then
			bOK = False
			For i = 0 To INDEX_MAX
				Select Case i
					Case 0
						chkTo = chkTo0
						chkFrom = chkSelect0
						txtTo = txtTo0
						txtFrom = txtFrom0
					Case 1
						chkTo = chkTo1
						chkFrom = chkSelect1
						txtTo = txtTo1
						txtFrom = txtFrom1
					Case 2
						chkTo = chkTo2
						chkFrom = chkSelect2
						txtTo = txtTo2
						txtFrom = txtFrom2
					Case 3
						chkTo = chkTo3
						chkFrom = chkSelect3
						txtTo = txtTo3
						txtFrom = txtFrom3
					Case 4
						chkTo = chkTo4
						chkFrom = chkSelect4
						txtTo = txtTo4
						txtFrom = txtFrom4
				End Select
				' Passes on the first field whose To is checked and whose From is either unchecked
				' ('any') or holds different text. Because From text is copied into To, the user
				' must edit a To box or uncheck a From for this to pass.
				If chkTo.Checked Then
					'// We've selected to change this value.
					'// Check that they aren't the same
					If chkFrom.Checked Then
						If Not (txtFrom.Text = txtTo.Text) Then
							'// We're definately changing this value
                            bOK = True
                            Exit For
						End If
					Else
						'// We're changing a value from any
						bOK = True
						Exit For
					End If
				End If
			Next i
			If bOK = False Then
				oaMsgBox(Me, "The 'Change From' values are the same as the 'Change To' values.", "")
			End If
		End If
		' The function result is the final local flag, so a failed earlier check stays False here.
		bCheckForValidChanges = bOK
	End Function

	''' <summary>
	''' An unchecked To box means the field is left as it is, so the text box is hidden and the
	''' 'leave' label is shown.
	''' </summary>
	Private Sub chkTo0_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo0.CheckStateChanged
		On Error Resume Next
		txtTo0.Visible = chkTo0.Checked
		lblToLeave0.Visible = Not chkTo0.Checked
	End Sub
	
	Private Sub chkTo1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo1.CheckStateChanged
		On Error Resume Next
		txtTo1.Visible = chkTo1.Checked
		lblToLeave1.Visible = Not chkTo1.Checked
	End Sub
	
	Private Sub chkTo2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo2.CheckStateChanged
		On Error Resume Next
		txtTo2.Visible = chkTo2.Checked
		lblToLeave2.Visible = Not chkTo2.Checked
	End Sub
	
	Private Sub chkTo3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo3.CheckStateChanged
		On Error Resume Next
		txtTo3.Visible = chkTo3.Checked
		lblToLeave3.Visible = Not chkTo3.Checked
	End Sub
	
	Private Sub chkTo4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo4.CheckStateChanged
		On Error Resume Next
		txtTo4.Visible = chkTo4.Checked
		lblToLeave4.Visible = Not chkTo4.Checked
	End Sub
	
	Private Sub cmdCurrentSR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCurrentSR.Click
		On Error Resume Next
		
		If bCheckForValidChanges Then
			bOK = True
			bDoAll = False
			' Hide rather than Close leaves the form and its controls alive, so the caller can
			' still read them through the Get methods.
			Me.Hide()
		End If
		
	End Sub
	
	Private Sub cmdAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAll.Click
		On Error Resume Next
		
		If bCheckForValidChanges Then
			bOK = True
			bDoAll = True
			Me.Hide()
		End If
		
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		
		' No validation on cancel; the caller should ignore the other values when bOK is False.
		bOK = False
		Me.Hide()
		
	End Sub
	
	Private Sub txtFrom0_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom0.TextChanged
		On Error Resume Next
		' Mirroring overwrites any edit already typed in the To box whenever the From text
		' changes, including when the scrollbar loads another phone.
		txtTo0.Text = txtFrom0.Text
	End Sub
	
	Private Sub txtFrom1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom1.TextChanged
		On Error Resume Next
		txtTo1.Text = txtFrom1.Text
	End Sub
	
	Private Sub txtFrom2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom2.TextChanged
		On Error Resume Next
		txtTo2.Text = txtFrom2.Text
	End Sub
	
	Private Sub txtFrom3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom3.TextChanged
		On Error Resume Next
		txtTo3.Text = txtFrom3.Text
	End Sub
	
	Private Sub txtFrom4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom4.TextChanged
		On Error Resume Next
		txtTo4.Text = txtFrom4.Text
	End Sub
	
	Private Sub txtFrom0_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom0.Enter
		On Error Resume Next
		' Selecting all the text on entry lets typing replace the whole value.
		txtFrom0.SelectionStart = 0
		txtFrom0.SelectionLength = txtFrom0.Text.Length
	End Sub
	
	Private Sub txtFrom1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom1.Enter
		On Error Resume Next
		txtFrom1.SelectionStart = 0
		txtFrom1.SelectionLength = txtFrom1.Text.Length
	End Sub
	
	Private Sub txtFrom2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom2.Enter
		On Error Resume Next
		txtFrom2.SelectionStart = 0
		txtFrom2.SelectionLength = txtFrom2.Text.Length
	End Sub
	
	Private Sub txtFrom3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom3.Enter
		On Error Resume Next
		txtFrom3.SelectionStart = 0
		txtFrom3.SelectionLength = txtFrom3.Text.Length
	End Sub
	
	Private Sub txtFrom4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom4.Enter
		On Error Resume Next
		txtFrom4.SelectionStart = 0
		txtFrom4.SelectionLength = txtFrom4.Text.Length
	End Sub
	
	Private Sub txtTo0_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo0.Enter
		On Error Resume Next
		txtTo0.SelectionStart = 0
		txtTo0.SelectionLength = txtTo0.Text.Length
	End Sub
	
	Private Sub txtTo1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo1.Enter
		On Error Resume Next
		txtTo1.SelectionStart = 0
		txtTo1.SelectionLength = txtTo1.Text.Length
	End Sub
	
	Private Sub txtTo2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo2.Enter
		On Error Resume Next
		txtTo2.SelectionStart = 0
		txtTo2.SelectionLength = txtTo2.Text.Length
	End Sub
	
	Private Sub txtTo3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo3.Enter
		On Error Resume Next
		txtTo3.SelectionStart = 0
		txtTo3.SelectionLength = txtTo3.Text.Length
	End Sub
	
	Private Sub txtTo4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo4.Enter
		On Error Resume Next
		txtTo4.SelectionStart = 0
		txtTo4.SelectionLength = txtTo4.Text.Length
	End Sub
	
	''' <summary>
	''' Fills only the From boxes; the To boxes follow through the TextChanged mirroring.
	''' </summary>
	Private Sub SetData(ByVal uData As DorvaZa.Contact.PhoneItem)
		On Error Resume Next
			txtFrom0.Text = uData.Type
			txtFrom1.Text = uData.Country
			txtFrom2.Text = uData.AreaCode
			txtFrom3.Text = uData.Number
			txtFrom4.Text = uData.Extension
	End Sub
	
	''' <summary>
	''' Copies the From texts whether or not their checkboxes are set; pair it with GetSelectFrom to
	''' know which fields were meant as 'any value'.
	''' </summary>
	Public Sub GetFromData(ByVal uData As DorvaZa.Contact.PhoneItem)
		On Error Resume Next
			uData.Type = txtFrom0.Text
			uData.Country = txtFrom1.Text
			uData.AreaCode = txtFrom2.Text
			uData.Number = txtFrom3.Text
            uData.Extension = txtFrom4.Text
	End Sub
	
	Public Sub GetToData(ByVal uData As DorvaZa.Contact.PhoneItem)
		On Error Resume Next
			uData.Type = txtTo0.Text
			uData.Country = txtTo1.Text
			uData.AreaCode = txtTo2.Text
			uData.Number = txtTo3.Text
            uData.Extension = txtTo4.Text
	End Sub
	
	''' <summary>
	''' Writes each From checkbox state into the matching PhoneItem field as a flag string, reusing
	''' the phone record as a selection mask.
	''' </summary>
	Public Sub GetSelectFrom(ByVal uData As DorvaZa.Contact.PhoneItem)
		On Error Resume Next
            uData.Type = StringX(chkSelect0)
            uData.Country = StringX(chkSelect1)
            uData.AreaCode = StringX(chkSelect2)
            uData.Number = StringX(chkSelect3)
            uData.Extension = StringX(chkSelect4)
	End Sub
	
	''' <summary>
	''' Same encoding as GetSelectFrom, for the To checkboxes: "x" means change the field, "" means
	''' leave it.
	''' </summary>
	Public Sub GetSelectTo(ByRef uData As DorvaZa.Contact.PhoneItem)
		On Error Resume Next
			uData.Type = StringX(chkTo0)
			uData.Country = StringX(chkTo1)
			uData.AreaCode = StringX(chkTo2)
			uData.Number = StringX(chkTo3)
            uData.Extension = StringX(chkTo4)
	End Sub
	
	''' <summary>
	''' Returns "x" for a checked box and an empty string otherwise.
	''' </summary>
	Private Function StringX(ByVal chk As System.Windows.Forms.CheckBox) As String
		On Error Resume Next
		If chk.Checked Then
			StringX = "x"
		Else
			StringX = ""
		End If
	End Function
	
	''' <summary>
	''' The index comes straight from the scrollbar, whose range setup limits it to 0..Count-1.
	''' </summary>
	Private Sub vscSelect_Change(ByVal newScrollValue As Integer)
		On Error Resume Next
		SetData(myContact.Phones.Item(newScrollValue))
	End Sub
	
	Private Sub vscSelect_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles vscSelect.Scroll
		' Reloads only when scrolling ends, so dragging the thumb does not reload and overwrite
		' the boxes at every intermediate position.
		Select Case eventArgs.Type
		Case System.Windows.Forms.ScrollEventType.EndScroll
			vscSelect_Change(eventArgs.NewValue)
		End Select
	End Sub
End Class
End Namespace
