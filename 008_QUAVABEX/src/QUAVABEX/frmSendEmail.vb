' A dialog where the user picks a mail-to item, which contacts to address, how to send (0, 1 or 2)
' and a log note. Callers first run SetupFormForList or SetupFormSettingsOnly, which reset the
' result properties and fill the list through mySetupFormSettings. They return 0, or -101 with
' ErrorDescription set. OK copies the choices into the public properties, sets bOK and hides the
' form, so the caller reads them afterwards; Cancel only hides, leaving bOK False.
Option Explicit On
Namespace QUAVABEX
Public Class frmSendEmail

	Public Property ErrorDescription As String
	Public Property bOK As Boolean
	Public Property NoContact As Boolean
	Public Property AllContacts As Boolean
	Public Property MailToItemID As String
	Public Property SendType As Integer
	Public Property LogText As String

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		Me.Hide()
	End Sub


#Region "Show Form For List"

	Public Function SetupFormForList(ByVal sDefaultMailToItemID As String, ByVal IsNoContactOnly As Boolean, ByVal uSR As AccPBSearchResult) As Integer

		Try
			Me.ErrorDescription = ""
			Me.bOK = False
			Me.NoContact = False
			Me.AllContacts = False
			Me.MailToItemID = ""
			Me.SendType = 0
			Me.LogText = ""

			' set up settings
			mySetupFormSettings(sDefaultMailToItemID)

			' No-contact mode locks out both other choices.
			If IsNoContactOnly = True Then
				radNoContact.Checked = True
				radSingleContact.Enabled = False
				radAllContacts.Enabled = False
			ElseIf uSR Is Nothing Then
				radSingleContact.Checked = True
				radAllContacts.Enabled = False
			Else
				radSingleContact.Checked = True

				Dim iContactCount As Integer = uSR.ContactCount
				' All-contacts is offered only for more than one contact; with 3 the label gains "
				' (3 contacts)".
				If iContactCount > 1 Then
					radAllContacts.Enabled = True
					radAllContacts.Text &= " (" & iContactCount.ToString & " contacts)"
				Else
					radAllContacts.Enabled = False
				End If
			End If

			Return 0

		Catch ex As Exception
			Me.ErrorDescription = ex.ToString
			' Returns -101 with the full exception text, including failures thrown by
			' mySetupFormSettings.
			Return -101
		End Try

	End Function

	Public Function SetupFormSettingsOnly(ByVal sDefaultMailToItemID As String) As Integer

		Try
			Me.ErrorDescription = ""
			Me.bOK = False
			Me.AllContacts = False
			Me.MailToItemID = ""
			Me.SendType = 0
			Me.LogText = ""

			Me.Text = "Send Email Settings"

			' set up settings
			mySetupFormSettings(sDefaultMailToItemID)

			' Removes the contact tab, so only the mail settings remain.
			Me.TabControl1.TabPages.Remove(Me.pageContact)

			Return 0

		Catch ex As Exception
			Me.ErrorDescription = ex.ToString
			Return -101
		End Try

	End Function

#End Region

#Region "Shared Called Routines"

	Private Sub mySetupFormSettings(ByVal sDefaultMailToItemID As String)

		Me.Icon = My.Resources.ico101

		' ****************
		' Get defaults
		' ****************
		Dim uSet As New AccPBMailtoItems
		' A nonzero result from SetDefaults becomes an exception, which the calling setup routine
		' turns into -101.
		If uSet.SetDefaults() <> 0 Then
			Throw New Exception(uSet.ErrorDescription)
		End If

		' ****************
		' set up form
		' ****************
		lstMailto.Items.Clear()
		For Each uMailTo As AccPBMailtoItem In uSet.Items
			lstMailto.Items.Add(uMailTo)
		Next

		' select default 
		Dim uD As AccPBMailtoItem = uSet.GetItemForItemID(sDefaultMailToItemID)
		' An unknown or missing ID falls back to the set's default item.
		If uD Is Nothing Then
			uD = uSet.GetDefaultItem()
		End If
		lstMailto.SelectedItem = uD

		' tracking options
		If gFeatureStatus.IsDisableContactLog = True Then
			Me.GroupBoxTrack.Visible = False
			' Clearing the box makes LogText come back empty.
			Me.txtLog.Text = ""
		End If

	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		On Error Resume Next

		' Without a selection, OK does nothing and the form stays open.
		If Me.lstMailto.SelectedItem Is Nothing Then

		Else
			Dim uMT As AccPBMailtoItem = CType(lstMailto.SelectedItem, AccPBMailtoItem)
			Me.MailToItemID = uMT.ItemID

			Me.AllContacts = Me.radAllContacts.Checked
			Me.NoContact = Me.radNoContact.Checked
			' BCC is checked before CC; if neither is checked, SendType is 0.
			If Me.radBCC.Checked = True Then
				Me.SendType = 2
			ElseIf Me.radCC.Checked = True Then
				Me.SendType = 1
			Else
				Me.SendType = 0
			End If
			Me.LogText = Me.txtLog.Text.Trim

			' ok
			Me.bOK = True
			Me.Hide()
		End If

	End Sub

#End Region

End Class
End Namespace
