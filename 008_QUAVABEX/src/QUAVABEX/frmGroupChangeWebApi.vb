Namespace QUAVABEX
''' <summary>
''' Asks the website address to change from and to. With bDoReplace only the matching part of each
''' address is replaced (and contacts are found by a containing match); otherwise the whole
''' address must match. The caller changes the contacts when bOK is True: all contacts when bDoAll,
''' else the current search result.
''' </summary>
Partial Public Class frmGroupChangeWebApi
    Inherits System.Windows.Forms.Form

	Public bOK As Boolean
	''' <summary>
	''' This is only meaningful when bOK is True. True means all contacts, False means the current
	''' search result.
	''' </summary>
	Public bDoAll As Boolean
	Public bDoReplace As Boolean
	Public ValueFrom As String = ""
	Public ValueTo As String = ""

	''' <summary>
	''' Call this before showing the form, with the address to start from ("" for none).
	''' </summary>
	Public Sub SetupForm(ByVal sValueFrom As String)
		bOK = False
		bDoAll = False
		Me.Icon = My.Resources.ico101
		txtFrom.Text = sValueFrom
		txtTo.Text = ""
		chkReplace.Checked = False
	End Sub

	Private Function bCheckForValidChanges() As Boolean
		Dim sFrom As String = txtFrom.Text.Trim
		Dim sTo As String = txtTo.Text.Trim
		If sFrom.Length = 0 Then
			oaMsgBox(Me, "Please enter the website address to change.", "")
			Return False
		End If
		If chkReplace.Checked = False AndAlso sTo.Length = 0 Then
			oaMsgBox(Me, "Please enter the new website address.", "")
			Return False
		End If
		If String.Compare(sFrom, sTo, True) = 0 Then
			oaMsgBox(Me, "The two website addresses are the same.", "")
			Return False
		End If
		ValueFrom = sFrom
		ValueTo = sTo
		bDoReplace = chkReplace.Checked
		Return True
	End Function

	Private Sub cmdCurrentSR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCurrentSR.Click
		On Error Resume Next
		If bCheckForValidChanges() Then
			bOK = True
			bDoAll = False
			Me.Close()
		End If
	End Sub

	Private Sub cmdAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAll.Click
		On Error Resume Next
		If bCheckForValidChanges() Then
			bOK = True
			bDoAll = True
			Me.Close()
		End If
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		bOK = False
		Me.Close()
	End Sub
End Class
End Namespace
