Imports DorvaZa.ListItems

Namespace QUAVABEX
Public Class frmRetAddr2Api
	'Objectives
	' The primary objective is to collect, edit and update the return address.
	'Operation
	'	the FORM can be operated in 2 modes (New, Edit)
	'	To operate CALL the Subroutine SetupForm() then show the form
	'	CALL ShowDialog, OR Control is returned after loading the form
	'		When control RETURNS, you may retrieve the CD address in these ways:
	'			First check property Saved=TRUE indicates the form was successfully updated.
	'				the updated address returned as property Description property ReturnAddress
	'				for the edit mode, also returns the index in the edit_index property
	'				for the new mode edit_index=-1
	'	General Remarks
	'		For EDIT:
	'			the index as passed in SETUP is the index from the list control
	'				the row order in the list control does NOT change!
	'			the description is the unique identifier of the Return Address
	'			the return address allows multiple addresses; this could result in
	'				a duplicate description
	'			when the underlying Return Address gets deleted via MAIN, it is deleted and the index changes
	'		For NEW:
	'			the index passed in setup should be =-1
	'			the row will be appended by the control and the index will be returned as-is in EditIndex
	'			the new description is the unique id of the Return Address
	' Editing
	' 	The DESC MUST BE UNIQUE!!!

	Private mReturnAddress As ReturnAddressEx
	Private msErrorDescription As String
	Private mbSaved As Boolean				'true indicate the data is confirmed saved...no action required if true

	Private msDescription As String
	Private msReturnAddress As String
	Private miEditIndex As Integer
	Public ReadOnly Property ErrorDescription As String
		Get
			Return msErrorDescription
		End Get
	End Property

	Public ReadOnly Property Saved As Boolean
		Get
			Return mbSaved
		End Get
	End Property

	Public ReadOnly Property Description As String
		Get
			Return msDescription
		End Get
	End Property

	Public ReadOnly Property ReturnAddress As String
		Get
			Return msReturnAddress
		End Get
	End Property

	Public ReadOnly Property EditIndex As Integer
		Get
			Return miEditIndex
		End Get
	End Property

	Public Function SetupFormForEdit(uReturnAddress As ReturnAddressEx, ByVal iIndex As Integer) As Integer
	'does NOT show the form

	'	This must be done before the form is shown

		Dim sDesc As String = ""

		Try
			msErrorDescription = ""
			mbSaved = False
			Icon = My.Resources.ico101
			If uReturnAddress Is Nothing Then
				SetupFormForEdit = -103
				sDesc = "Return Address object is invalid"
			ElseIf uReturnAddress.Selection Is Nothing Then
				SetupFormForEdit = -1022
				sDesc = "ReturnAddress.Selection object is invalid"
			ElseIf iIndex < 0 OrElse iIndex >= uReturnAddress.Selection.Count Then
				SetupFormForEdit = -102
				sDesc = "Index invalid: " & iIndex.ToString
			Else
				mReturnAddress = uReturnAddress
				miEditIndex = iIndex			 'index converted to zero based in  the list control sub
				msDescription = uReturnAddress(iIndex)
				msReturnAddress = uReturnAddress.SelectionAddress(iIndex)
				txtDesc.Text = msDescription
				txtReturnAddress.Text = msReturnAddress
			End If

		Catch ex As Exception
			SetupFormForEdit = -101
			sDesc = ex.ToString()

		Finally
			' On success the function return value is never assigned, so it returns 0. Failures
			' return -101, -102, -103 or -1022, and ErrorDescription is set.
			If Not (String.IsNullOrWhiteSpace(sDesc)) Then
				msErrorDescription = "Unable to setup the form: " & sDesc
			End If

		End Try

	End Function

	Public Function SetupFormForNew(uReturnAddress As ReturnAddressEx) As Integer
	'does NOT show the form

	'	MUST BE CALLED BEFORE SHOWING THE FORM

		Dim sDesc As String = ""

		Try
			msErrorDescription = ""
			mbSaved = False
			Icon = My.Resources.ico101	        'placed here so designer does not override property
			If uReturnAddress Is Nothing Then
				SetupFormForNew = -103
				sDesc = "Return Address object is invalid"
			Else
				mReturnAddress = uReturnAddress
				' An empty list is created so the uniqueness loop and the add on save have a list
				' to work with.
				If (mReturnAddress.Selection Is Nothing) Then
					mReturnAddress.Selection = New List(Of String)
				End If
				' -1 marks new mode. The save adds a row instead of updating one.
				miEditIndex = -1
				msDescription = ""
				msReturnAddress = ""
				txtDesc.Text = ""
				txtReturnAddress.Text = ""
			End If

		Catch ex As Exception
			SetupFormForNew = -101
			sDesc = ex.ToString

		Finally
			If Not (String.IsNullOrWhiteSpace(sDesc)) Then
				msErrorDescription = "Unable to setup the form: " & sDesc
			End If

		End Try

	End Function

	Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
	'This is the standard save button

		Dim sDesc As String = ""
		Dim lstOld As List(Of String) = Nothing

		Try

			' Both values are trimmed before validation, and these trimmed values are the ones
			' saved and returned through the properties.
			msDescription = txtDesc.Text.Trim()
			msReturnAddress = txtReturnAddress.Text.Trim()
			If (String.IsNullOrWhiteSpace(msDescription)) Then
				sDesc = "You must enter a Description."
			ElseIf (String.IsNullOrWhiteSpace(msReturnAddress)) Then
				sDesc = "You must enter a Return Address."
			ElseIf Not IsDescriptionUnique() Then
				sDesc = "The Description has already been used. The Description must be unique."
			Else

				lstOld = New List(Of String)(mReturnAddress.Selection)
				If (miEditIndex >= 0) Then
					mReturnAddress.SelectionUpdate(miEditIndex, msDescription, msReturnAddress)
				Else
					mReturnAddress.SelectionAdd2(msDescription, msReturnAddress, -1)
				End If

				Dim uReq As New SaveListRequest()
				uReq.aid = ApiCredentials.gApiAid
				uReq.sid = ApiCredentials.gApiSid
				uReq.tzid = TimeZoneInfo.Local.Id
				uReq.Key = New ListKey With {.UserID = ApiCredentials.gApiUid, .ListType = ListKey.ListType_Enum.ReturnAddress}
				' The whole list is sent, not just the changed row, so the save replaces the
				' user's stored return address list.
				uReq.Selection = mReturnAddress.Selection
				Dim uCallApi = New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
				Dim iResult = uCallApi.DoAction(uReq)
				' Any non-zero result means failure. Saved stays False and the HTTP error text is
				' shown.
				If (iResult <> 0) Then
					sDesc = "Unable to save the list." & Environment.NewLine & Environment.NewLine & uCallApi.HttpError.Message
				Else
					mbSaved = True
				End If

			End If

		Catch ex As Exception
			sDesc = ex.ToString

		Finally
			' When there is a message, the form stays open with the entries intact so the user can
			' correct them. It closes only after a save that succeeded.
			If Not (String.IsNullOrWhiteSpace(sDesc)) Then
				If (lstOld IsNot Nothing) Then mReturnAddress.Selection = lstOld
				MAIN1.oaMsgBox(Me, sDesc, "")	        'nothing was saved or committed
			Else
				Me.Close()
			End If
		End Try

	End Sub

	Private Function IsDescriptionUnique() As Boolean

		IsDescriptionUnique = True
		For i As Integer = 0 To mReturnAddress.Selection.Count - 1
			' The row being edited is skipped so an unchanged or re-cased description still
			' passes. The match ignores case, so "Home" and "home" count as the same. In new mode
			' the index is -1, so every row is checked.
			If (i <> miEditIndex AndAlso mReturnAddress(i).Equals(msDescription, StringComparison.CurrentCultureIgnoreCase)) Then
				IsDescriptionUnique = False
				Exit For
			End If
		Next i

	End Function

	Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
	'this is the standard close button
		Try
			mbSaved = False
			Me.Close()
		Catch ex As Exception
			MAIN1.oaMsgBox(Me, ex.ToString, "")
		End Try
	End Sub

End Class
End Namespace
