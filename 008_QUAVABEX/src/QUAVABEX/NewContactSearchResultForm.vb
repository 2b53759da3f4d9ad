' Shows a list of contacts that already match a new contact and records which follow-up the user
' picks on the shared model, which the caller reads after the dialog closes. SetupForm must run
' before the form is shown: it stores the model, clears every result flag and fills the list. Each
' button handler reads the selected item's EntryID, sets exactly one Result_ flag (or none, for
' Cancel), stores the ID where one is needed and closes the form. Details instead opens a nested
' dialog and keeps this one open.
Imports System.Windows.Forms

Namespace QUAVABEX
Public Class NewContactSearchResultForm
    Public ErrorDescription As String
    Private mModel As FormModels.NewContactSearchResult

    ''' <summary>
    ''' The output from this form/dialog is the property
    ''' Model.CreateNewContact  True/False
    ''' Result From this should be "Create A NEW NEW Contact".
    ''' </summary>
    ''' <param name="model"></param>
    ''' <returns>0 = good, else error</returns>
    Public Function SetupForm(model As FormModels.NewContactSearchResult) As Integer
        ' Success returns 0 because the function value is never assigned on that path; both
        ' failure paths return -102 with the reason in ErrorDescription.
        Try
            ErrorDescription = ""
            If model Is Nothing Then
                ErrorDescription = "Model is not set"
                Return -102
            End If

            Me.Icon = My.Resources.ico101
            mModel = model
            ' Clearing all four flags here means closing the window without a button leaves the
            ' same all-false result as Cancel.
            mModel.Result_DoNewContact = False
            mModel.Result_DoNewCopyContact = False
            mModel.Result_DoEditSelected = False
            mModel.Result_DoFindSelected = False


            LoadList()

        Catch ex As Exception
            SetupForm = -102
            ErrorDescription = ex.ToString()
        End Try

    End Function
    Private Sub LoadList()
        lstContacts.Items.Clear()
        ' Each row keeps the contact's EntryID as its key, which myGetSelectedEntryID later reads
        ' back.
        For Each itm In mModel.Contacts
            lstContacts.Items.Add(
                New AccListBoxItem(FormatForList(itm), itm.EntryID))
        Next
        If lstContacts.Items.Count > 0 Then
            ' Selecting the first row lets Find, Edit, Copy and Details work without the user
            ' clicking a row first.
            lstContacts.SelectedIndex = 0
        End If
    End Sub
    Private Function FormatForList(itm As FormModels.NewContactSearchResultItem) As String
        Dim sFirst As String = ""
        Dim sLast As String = ""
        Dim sCompany As String = ""
        Dim s As String
        If Not String.IsNullOrWhiteSpace(itm.FirstName) Then sFirst = itm.FirstName.Trim()
        If Not String.IsNullOrWhiteSpace(itm.LastName) Then sLast = itm.LastName.Trim()
        If Not String.IsNullOrWhiteSpace(itm.Company) Then sCompany = itm.Company.Trim()
        ' Blank or whitespace parts are dropped, so " Ann ", "" and "Acme" gives "Ann - Acme", and
        ' a contact with only a company shows just the company; an all-blank contact gives an
        ' empty string.
        s = (sFirst & " " & sLast).Trim()
        If sCompany.Length > 0 Then
            If s.Length > 0 Then
                s = s & " - " & sCompany
            Else
                s = sCompany
            End If
        End If
        Return s
    End Function
    Private Sub btnFindContact_Click(sender As Object, e As EventArgs) Handles btnFindContact.Click
        Dim sSelected As String = myGetSelectedEntryID()
        ' If the key fails this check, the dialog shows a prompt and stays open with the model
        ' unchanged.
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sSelected, "B") Then
            oaMsgBox(Me, "Please select a contact from the list.", "")
            Return
        End If

        mModel.Result_DoNewContact = False
        mModel.Result_DoNewCopyContact = False
        mModel.Result_DoEditSelected = False
        ' Only one Result_ flag is ever true after a button closes the form, so the caller can
        ' branch on whichever is set.
        mModel.Result_DoFindSelected = True
        mModel.Result_SelectedEntryID = sSelected

        Me.Close()
    End Sub

    Private Sub btnEditContact_Click(sender As Object, e As EventArgs) Handles btnEditContact.Click
        Dim sSelected As String = myGetSelectedEntryID()
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sSelected, "B") Then
            oaMsgBox(Me, "Please select a contact from the list.", "")
            Return
        End If

        mModel.Result_DoNewContact = False
        mModel.Result_DoNewCopyContact = False
        mModel.Result_DoEditSelected = True
        mModel.Result_DoFindSelected = False
        mModel.Result_SelectedEntryID = sSelected

        Me.Close()
    End Sub

    Private Sub btnNewContact_Click(sender As Object, e As EventArgs) Handles btnNewContact.Click
        mModel.Result_DoNewContact = True
        mModel.Result_DoNewCopyContact = False
        mModel.Result_DoEditSelected = False
        mModel.Result_DoFindSelected = False
        ' A brand-new contact has no source entry, so any earlier selection is cleared.
        mModel.Result_SelectedEntryID = Nothing

        Me.Close()
    End Sub

    Private Sub btnNewCopyContact_Click(sender As Object, e As EventArgs) Handles btnNewCopyContact.Click
        Dim sSelected As String = myGetSelectedEntryID()
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sSelected, "B") Then
            oaMsgBox(Me, "Please select a contact from the list.", "")
        Else
            mModel.Result_DoNewContact = False
            mModel.Result_DoNewCopyContact = True
            mModel.Result_DoEditSelected = False
            mModel.Result_DoFindSelected = False
            mModel.Result_SelectedEntryID = sSelected
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        mModel.Result_DoNewContact = False
        mModel.Result_DoNewCopyContact = False
        mModel.Result_DoEditSelected = False
        mModel.Result_DoFindSelected = False
        mModel.Result_SelectedEntryID = Nothing

        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns Nothing when no row is selected, and also when the cast or read fails; in that case
    ''' the error is shown first.
    ''' </summary>
    Private Function myGetSelectedEntryID() As String
        Try
            Dim s As String = Nothing
            If lstContacts.SelectedItem IsNot Nothing Then
                s = DirectCast(lstContacts.SelectedItem, AccListBoxItem).ItemKey
            End If
            Return s

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString(), "")
        End Try
        Return Nothing
    End Function

    Private Sub btnDetails_Click(sender As Object, e As EventArgs) Handles btnDetails.Click
        ' View Selected contact
        Dim sSelected As String = myGetSelectedEntryID()
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sSelected, "B") Then
            oaMsgBox(Me, "Please select a contact from the list.", "")
        Else
            ' Show the selected Contact (just the Details form)
            myShowContactDetails(sSelected)
        End If
        ' Focus returns to the list whether or not details were shown, so arrow keys keep moving
        ' the selection.
        lstContacts.Focus()
    End Sub

    Private Function myShowContactDetails(sEntryID As String) As Integer
        Dim s As String = ""

        Try
            ' Get the contact (with Edit Permission)
            Dim oResultContact As DorvaZa.Contact.EditGetResult = ApiContactItem.GetContact2(
                sEntryID,
                True, True, True, True,
                True, False, False, False, False, s)
            ' Every error path below sets s and returns; the Finally block then shows any
            ' non-blank s, so callers get a code and the user gets the message.
            If oResultContact Is Nothing Then Return -101
            ' Within a denied result, NotFound is checked before AlreadyDeleted to pick the more
            ' specific message.
            If oResultContact.PermissionDenied Then
                If oResultContact.NotFound Then
                    s = "Contact not found"
                ElseIf oResultContact.AlreadyDeleted Then
                    s = "The contact is deleted"
                Else
                    s = "Contact access permission denied"
                End If
                Return -102
            End If

            ' Using disposes the details form once its modal ShowDialog returns.
            Using frm As New QUAVABEX.NewContactDetailsForm()
                frm.ContactApi = oResultContact
                frm.SetupFormApi()

                frm.ShowDialog(Me)

            End Using

            Return 0

        Catch ex As Exception
            s = ex.ToString()
            Return -1901
        Finally
            If Not String.IsNullOrWhiteSpace(s) Then
                oaMsgBox(Me, s, "")
            End If
        End Try

    End Function


End Class
End Namespace
