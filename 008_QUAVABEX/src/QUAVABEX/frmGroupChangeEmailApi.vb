Namespace QUAVABEX
''' <summary>
''' Asks the e-mail domain to change from and to. The caller searches the contacts with DomainFrom
''' and changes them when bOK is True: all contacts when bDoAll, else the current search result.
''' </summary>
Partial Public Class frmGroupChangeEmailApi
    Inherits System.Windows.Forms.Form

	Public bOK As Boolean
	''' <summary>
	''' This is only meaningful when bOK is True. True means all contacts, False means the current
	''' search result.
	''' </summary>
	Public bDoAll As Boolean
	Public DomainFrom As String = ""
	Public DomainTo As String = ""

	''' <summary>
	''' Call this before showing the form, with the domain to start from ("" for none).
	''' </summary>
	Public Sub SetupForm(ByVal sDomainFrom As String)
		bOK = False
		bDoAll = False
		Me.Icon = My.Resources.ico101
		txtFrom.Text = sDomainFrom
		txtTo.Text = ""
	End Sub

	''' <summary>
	''' A domain is taken without a leading "@" and must not hold another "@" or a space.
	''' </summary>
	Private Function bCheckForValidChanges() As Boolean
		Dim sFrom As String = CleanDomain(txtFrom.Text)
		Dim sTo As String = CleanDomain(txtTo.Text)
		If sFrom.Length = 0 OrElse sTo.Length = 0 Then
			oaMsgBox(Me, "Please enter the email domain to change from and the one to change to.", "")
			Return False
		End If
		If sFrom.Contains("@") OrElse sFrom.Contains(" ") OrElse sTo.Contains("@") OrElse sTo.Contains(" ") Then
			oaMsgBox(Me, "Please enter only the domain part of the email address (after the @).", "")
			Return False
		End If
		If String.Compare(sFrom, sTo, True) = 0 Then
			oaMsgBox(Me, "The two email domains are the same.", "")
			Return False
		End If
		DomainFrom = sFrom
		DomainTo = sTo
		Return True
	End Function

	Private Function CleanDomain(ByVal s As String) As String
		s = s.Trim
		If s.StartsWith("@") Then s = s.Substring(1).Trim
		Return s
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
