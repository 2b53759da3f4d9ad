' Handles a calendar contact's entry ID in three ways: it can open a review dialog, hand the ID to
' AccCommandPB, or read the currently selected contact back from AccCommandPB. Each function runs
' under On Error GoTo and then falls through to ResumeHere. There it restores the default cursor,
' shows any collected error text and returns 0 on success or a nonzero code. CalContactReview
' chains into CalContactDisplayInPB when the user asks for it in the dialog.
Option Explicit On


Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Namespace QUAVABEX
	Module modCalContact

		Public Function CalContactReview(ByVal sEntryID As String, ByRef uParentForm As Form) As Integer

			On Error GoTo ErrorHandler

			Dim iReturn As Integer = 0
			Dim sError As String = ""

			'validate
			If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then

				Cursor.Current = Cursors.WaitCursor

				Using frmReview = New frmContactReviewCal()

					' A nonzero result from ReviewContact is returned unchanged and its
					' ErrorDescription is shown. The dialog opens only when loading succeeded.
					iReturn = frmReview.ReviewContact(sEntryID, True)
					If iReturn = 0 Then
						Cursor.Current = Windows.Forms.Cursors.Default

						'show  form
						frmReview.ShowDialog(uParentForm)

						'display in pb
						If frmReview.DisplayInPB Then
							If CalContactDisplayInPB(sEntryID, uParentForm) = 0 Then
								gCalFrm.WindowState = FormWindowState.Minimized
							End If
						End If

					Else
						sError = frmReview.ErrorDescription
					End If
				End Using
			End If

ResumeHere:
			' Cleanup runs with errors ignored, so a failure here cannot jump back into
			' ErrorHandler.
			On Error Resume Next

			Cursor.Current = Windows.Forms.Cursors.Default

			If sError.Length > 0 Then
				oaMsgBox(uParentForm, sError)
			End If

			CalContactReview = iReturn

			Exit Function

ErrorHandler:
			sError = "Unable to review the contact." & vbNewLine & vbNewLine & Err.Description
			iReturn = -13
			Resume ResumeHere

		End Function
		Public Function CalContactDisplayInPB(ByVal sEntryID As String, ByRef uParentForm As Form) As Integer

			'add the selected contact to the presentation builder slides
			On Error GoTo ErrorHandler

			Dim iReturn As Integer = 0
			Dim sError As String = ""

			'validate
			If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then

				Cursor.Current = Cursors.WaitCursor

				Dim uAcc As New AccCommandPB

				'add to slides
				iReturn = uAcc.LookupContact(sEntryID)
				If iReturn = 0 Then
					Cursor.Current = Windows.Forms.Cursors.Default
				Else
					sError = uAcc.ErrorDescription
				End If
			End If

ResumeHere:
			On Error Resume Next

			Cursor.Current = Windows.Forms.Cursors.Default

			If sError.Length > 0 Then
				oaMsgBox(uParentForm, sError)
			End If

			CalContactDisplayInPB = iReturn

			Exit Function

ErrorHandler:
			sError = "Unable to display the contact." & vbNewLine & vbNewLine & Err.Description
			iReturn = -13
			Resume ResumeHere

		End Function
		Public Function GetSelectedPBContact(ByVal sAccountName As String, _
										ByRef sEntryID As String, _
										ByRef sFirstName As String, _
										ByRef sLastName As String, _
										ByRef sCompany As String, _
										ByRef uParentForm As Form, _
										Optional ByVal bShowErrorMsg As Boolean = False) As Integer

			On Error GoTo ErrorHandler

			Dim iReturn As Integer
			Dim sError As String = ""

			' Outputs are cleared first, so a caller sees empty strings when the lookup fails.
			sEntryID = ""
			sFirstName = ""
			sLastName = ""
			sCompany = ""

			Dim uAcc As New AccCommandPB

			iReturn = uAcc.GetSelectedContact(sAccountName, sEntryID, sFirstName, sLastName, sCompany)

			If iReturn <> 0 Then
				sError = uAcc.ErrorDescription
			End If

ResumeHere:
			On Error Resume Next

			Cursor.Current = Windows.Forms.Cursors.Default

			If sError.Length > 0 Then
				' Errors are reported only when the caller asks for it. Otherwise the nonzero
				' return code is the only sign of failure.
				If bShowErrorMsg Then oaMsgBox(uParentForm, sError)
			End If

			GetSelectedPBContact = iReturn

			Exit Function

ErrorHandler:
			sError = "Unable to get the highlighted contact." & vbNewLine & vbNewLine & Err.Description
			' This function returns -134 for a runtime error, where the other two return -13.
			iReturn = -134
			Resume ResumeHere

		End Function

	End Module
End Namespace
