Option Strict Off
Option Explicit On

Imports DorvaZa.PBSearch
Imports OaApiClient.PBSearch
Imports OaApiClient
Imports DorvaZa
Imports QUAVABEX.FormModels

Namespace QUAVABEX
Public Class CalContactSelectForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the message for SetupForm's failure return. It is cleared when setup gets a list.
    ''' </summary>
    Public ErrorDescription As String

    ''' <summary>
    ''' Refers to the caller's list, not a copy. SaveForm edits this list directly, so the caller's
    ''' list changes once the user saves.
    ''' </summary>
    Private mContactList As List(Of CalContactItem)

    ''' <summary>
    ''' True only after a save that added or removed at least one contact. Cancel sets it back to
    ''' False.
    ''' </summary>
    Public IsChanged As Boolean

    ''' <summary>
    ''' Upper limit on entries in lstContacts. myAddContact checks it before each move.
    ''' </summary>
    Private Const accPBTask_ContactLinks_Max As Integer = 100


    ''' <summary>
    ''' Fills lstContacts with the given list and may put the contact picked in the phone book into
    ''' lstAdd. It returns -102 when the list is Nothing. Otherwise it returns 0, because iReturn is
    ''' never assigned.
    ''' </summary>
    Public Function SetupForm(ByVal ContactList As List(Of CalContactItem)) As Integer
        ' With Resume Next, a failing step is skipped and setup goes on.
        On Error Resume Next
        Dim iReturn As Integer
        Dim sEntryID As String
        Dim sFirst As String
        Dim sLast As String
        Dim sCompany As String
        Dim oItm As CalContactItem

        If ContactList Is Nothing Then
            ErrorDescription = "ContactList is not set"
            Return -102
        End If

        mContactList = ContactList
        ErrorDescription = ""

        Icon = My.Resources.ico101

        For Each oItm In mContactList
            lstContacts.Items.Add(oItm)
        Next oItm

        ' The strings start empty. The GUID check below therefore rejects the entry unless
        ' GetSelectedPBContact gives back a valid entry ID.
        sEntryID = ""
        sFirst = ""
        sLast = ""
        sCompany = ""
        modCalContact.GetSelectedPBContact(AccLogin4.gCurrentUser.AccountName, sEntryID, sFirst, sLast, sCompany, Me, False)

        If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then

            ' A contact that is already linked is not offered again in lstAdd. Otherwise the same
            ' entry ID could end up in both lists.
            If Not IsEntryIDAlreadySelected(sEntryID) Then
                lstAdd.Items.Add(New CalContactItem(sEntryID, myFormatName(sFirst, sLast, sCompany)))
                lstAdd.SelectedIndex = 0
            End If
        End If


        Return iReturn
    End Function

    ''' <summary>
    ''' Saving must happen before hiding. The form instance stays alive, so the caller can still
    ''' read IsChanged and the updated list.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error Resume Next

        SaveForm()
        Hide()
    End Sub


    ''' <summary>
    ''' Merges lstContacts back into mContactList, matching on EntryID. Example: the list holds A
    ''' and B and lstContacts shows B and C. A is removed, C is added and IsChanged becomes True. If
    ''' both hold the same IDs, nothing changes and IsChanged stays False.
    ''' </summary>
    Private Sub SaveForm()
        Dim itm As CalContactItem

        Dim lstListContacts As New List(Of CalContactItem)
        Dim item As Object

        IsChanged = False

        ' Copies the list box items into a typed list so that Find can be used on them below.
        For Each item In lstContacts.Items
            itm = CType(item, Global.QUAVABEX.FormModels.CalContactItem)
            lstListContacts.Add(itm)
        Next


        'remove ones that were removed 
        Dim lstRemove As New List(Of CalContactItem)

        ' Items to remove are collected first. Removing from mContactList while a For Each runs
        ' over it would throw.
        For Each oContact As CalContactItem In mContactList
            Dim oFound As CalContactItem = lstListContacts.Find(Function(p) p.EntryID.Equals(oContact.EntryID))
            If oFound Is Nothing Then
                lstRemove.Add(oContact)
            End If
        Next

        For Each oContact As CalContactItem In lstRemove
            mContactList.Remove(oContact)
            IsChanged = True
        Next


        'add new ones
        For Each oContact As CalContactItem In lstListContacts
            ' An ID already in the list is skipped, so the existing item object is kept and not
            ' replaced.
            Dim oFound As CalContactItem = mContactList.Find(Function(p) p.EntryID.Equals(oContact.EntryID))
            If oFound Is Nothing Then
                mContactList.Add(oContact)
                IsChanged = True
            End If
        Next


    End Sub
        

    ''' <summary>
    ''' Closes without calling SaveForm, so mContactList stays as it was.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        IsChanged = False
        Hide()

    End Sub

    Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
        On Error Resume Next
        myRemoveContact()
    End Sub

    ''' <summary>
    ''' Moves the selected linked contact back into lstAdd and selects the first remaining item. It
    ''' returns 0 on success or when nothing is selected, and -532 with a message on an error.
    ''' </summary>
    Private Function myRemoveContact() As Integer
        Dim iReturn As Integer

        On Error GoTo ErrorHandler

        Dim sMsg As String
        sMsg = ""

        With lstContacts
            ' With no selection, nothing moves. Focus still goes back to the list.
            If Not .SelectedItem Is Nothing Then
                Dim itm As CalContactItem = CType(.SelectedItem, Global.QUAVABEX.FormModels.CalContactItem)
                .Items.RemoveAt(.SelectedIndex)
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If

                ' Moving the item back into lstAdd keeps it on offer, so the user can link it
                ' again.
                lstAdd.Items.Add(itm)
            End If
            .Focus()
        End With

ExitHere:
        On Error Resume Next
        If sMsg.Length > 0 Then
            oaMsgBox(Me, sMsg)
        End If

        Return iReturn

ErrorHandler:
        sMsg = "Error removing contact: " & Err.Description
        iReturn = -532
        Resume ExitHere
    End Function

    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        On Error Resume Next
        myAddContact()
    End Sub

    ''' <summary>
    ''' Moves the selected candidate from lstAdd into lstContacts. It returns -443 once lstContacts
    ''' already holds accPBTask_ContactLinks_Max entries, and -533 on an error. It returns 0 when
    ''' nothing is selected.
    ''' </summary>
    Private Function myAddContact() As Integer
        Dim iReturn As Integer
        On Error GoTo ErrorHandler

        Dim sMsg As String
        sMsg = ""

        If Not lstAdd.SelectedItem Is Nothing Then
            ' The check uses >=, so with 100 entries the 101st add is refused and a message is
            ' shown.
            If lstContacts.Items.Count >= accPBTask_ContactLinks_Max Then
                sMsg = "You are already at the maximum number of contact links. (" & accPBTask_ContactLinks_Max.ToString & ")"
                iReturn = -443
            Else
                With lstAdd
                    Dim itm As CalContactItem = CType(.SelectedItem, Global.QUAVABEX.FormModels.CalContactItem)
                    .Items.RemoveAt(.SelectedIndex)
                    If .Items.Count > 0 Then
                        .SelectedIndex = 0
                    End If

                    lstContacts.Items.Add(itm)
                    .Focus()
                End With
            End If
        End If

ExitHere:
        On Error Resume Next
        If sMsg.Length > 0 Then
            oaMsgBox(Me, sMsg)
        End If

        Return iReturn

ErrorHandler:
        sMsg = "Error adding contact: " & Err.Description
        iReturn = -533
        Resume ExitHere
    End Function


    ''' <summary>
    ''' Runs once for each item in lstAdd at the start, always taking index 0. Each add removes that
    ''' item, so the next one moves up to index 0. The loop stops at the first non-zero return. For
    ''' example, with 98 linked and 5 candidates, two are added and the third returns -443.
    ''' </summary>
    Private Sub cmdAddAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddAll.Click
        Dim i As Integer
        Dim iContinue As Integer
        On Error Resume Next

        For i = 1 To lstAdd.Items.Count
            lstAdd.SelectedIndex = 0
            iContinue = myAddContact()
            If iContinue <> 0 Then
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Works like Add All in reverse. myRemoveContact has no limit, so the loop stops early only on
    ''' an error.
    ''' </summary>
    Private Sub cmdRemoveAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveAll.Click
        Dim i As Integer
        Dim iContinue As Integer
        On Error Resume Next
        For i = 1 To lstContacts.Items.Count
            lstContacts.SelectedIndex = 0
            iContinue = myRemoveContact()
            If iContinue <> 0 Then
                Exit For
            End If
        Next i
    End Sub


    ''' <summary>
    ''' Searches contacts by name or company through the API. Matches not yet linked go into lstAdd,
    ''' and a message reports how many were left out.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
        Dim iReturn As Integer
        On Error GoTo ErrorHandler

        Dim sMsg As String
        sMsg = ""


        Dim sFirst As String = txtFirst.Text.Trim
        Dim sLast As String = txtLast.Text.Trim
        Dim sCompany As String = txtCompany.Text.Trim

        ' All three fields are trimmed first, so entries made only of spaces count as empty. The
        ' search then stops with iReturn -1.
        If String.IsNullOrEmpty(sFirst) AndAlso
            String.IsNullOrEmpty(sLast) AndAlso
            String.IsNullOrEmpty(sCompany) Then
            sMsg = "You must enter a value to search on."
            iReturn = -1
        End If

        Dim lstItems As List(Of ContactItem) = Nothing

        If iReturn = 0 Then
            Dim oReq As New SimpleRequest
            oReq.aid = ApiCredentials.gApiAid
            oReq.sid = ApiCredentials.gApiSid
            oReq.tzid = TimeZoneInfo.Local.Id


            oReq.FirstName = sFirst
            oReq.LastName = sLast
            oReq.Company = sCompany
            oReq.MaxCount = 200 'Cal Contact searches are not paged
            oReq.MyPhoneBook = chkMyPB.Checked


            Dim oClient As New Simple(ApiHttpClient.gApiHttpClient)
            ' A non-zero DoAction result means the request failed. The message shows the HTTP
            ' error text.
            If oClient.DoAction(oReq) <> 0 Then
                sMsg = "Unable to do the search." & Environment.NewLine & Environment.NewLine & oClient.HttpError.Message
                iReturn = -101
            Else
                Dim oResult As SimpleResult = oClient.ResultObject
                If oResult IsNot Nothing Then
                    lstItems = oResult.Contacts
                End If

                ' An empty result and a missing result object both count as no matches (-102). In
                ' either case lstAdd is not cleared.
                If lstItems Is Nothing OrElse lstItems.Count <= 0 Then
                    sMsg = "No Matching Contacts Found"
                    iReturn = -102
                End If
            End If
        End If


        If iReturn = 0 Then
            Dim sEntryID As String
            ' lstAdd is cleared only after a successful search. Candidates from earlier searches
            ' are replaced here.
            lstAdd.Items.Clear()
            Dim iFound As Integer

            For Each contact As ContactItem In lstItems

                sEntryID = contact.EntryID

                If Not IsEntryIDAlreadySelected(sEntryID) Then
                    iFound = iFound + 1
                    lstAdd.Items.Add(New CalContactItem(sEntryID, myFormatName(contact.FirstName, contact.LastName, contact.Company)))
                End If
            Next

            If lstAdd.Items.Count > 0 Then
                lstAdd.SelectedIndex = 0
            End If

            ' Example: 5 results of which 3 are new gives iDiff 2, so the message reads "2 found
            ' contacts are already linked to the item." With 0 new, the message says all of them
            ' are linked.
            If iFound < lstItems.Count Then
                If iFound = 0 Then
                    sMsg = "All found contacts are already linked to the item."
                Else
                    Dim iDiff As Integer = lstItems.Count - iFound

                    If iDiff = 1 Then
                        sMsg = "One of the found contacts is already linked to the item."
                    Else
                        sMsg = iDiff.ToString & " found contacts are already linked to the item."
                    End If
                End If
            End If
        End If


ExitHere:
        On Error Resume Next

        ' The cursor is reset and focus is given on every exit path, including errors.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        If sMsg.Length > 0 Then
            modMsgBox.ShowMsgBoxSmall(Me, Environment.NewLine & sMsg, "Search", False, False)
        End If

        lstAdd.Focus()

        Return

ErrorHandler:
        sMsg = "Unable to search" & Environment.NewLine & Environment.NewLine & Err.Description
        iReturn = -7
        Resume ExitHere

    End Sub


    ''' <summary>
    ''' Compares only against lstContacts, using String.Equals, which is case-sensitive. IDs that
    ''' differ only in letter case count as different.
    ''' </summary>
    Private Function IsEntryIDAlreadySelected(ByVal sEntryID As String) As Boolean
        On Error Resume Next

        Dim i As Integer
        Dim itm As CalContactItem

        For i = 0 To lstContacts.Items.Count - 1
            itm = CType(lstContacts.Items(i), Global.QUAVABEX.FormModels.CalContactItem)
            If itm.EntryID.Equals(sEntryID) Then
                Return True
            End If
        Next i

        Return False
    End Function

    ''' <summary>
    ''' Builds the display name. "Ann", "Lee", "Acme" gives "Ann Lee - Acme". "", "", "Acme" gives
    ''' "Acme". Three blanks give "no name".
    ''' </summary>
    Private Function myFormatName(ByVal sFirst As String, ByVal sLast As String, ByVal sCompany As String) As String
        On Error Resume Next

        Dim s As String = sFirst & " " & sLast
        s = s.Trim

        If s.Length = 0 Then
            s = sCompany.Trim
            If s.Length = 0 Then
                s = "no name"
            End If
        Else
            If sCompany.Length > 0 Then
                s = s & " - " & sCompany
            End If
        End If

        Return s
    End Function


    ''' <summary>
    ''' Opens the review dialog only for a valid entry ID and only when ReviewContact on that form
    ''' returns 0. Otherwise the form's ErrorDescription is shown. A Nothing ID from an empty
    ''' selection leads to "Please select a contact."
    ''' </summary>
    Private Sub ReviewContact(eid As String)
        Dim sMsg As String = ""

        Try
            If AccGuidHelper.IsValidGuidAndNotNullGuid(eid, "B") Then
                Using oCRF As New frmContactReviewCal
                    Dim iReturn As Integer = oCRF.ReviewContact(eid, False)
                    If iReturn = 0 Then
                        oCRF.ShowDialog(Me)
                    Else
                        sMsg = oCRF.ErrorDescription
                    End If
                End Using
            Else
                sMsg = "Please select a contact."
            End If
        Catch ex As Exception
            sMsg = ex.ToString
        Finally
            ' The message is shown in Finally, so the checks, the review call and any exception
            ' each show their message from this one place.
            If Not String.IsNullOrWhiteSpace(sMsg) Then
                oaMsgBox(Me, sMsg)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reviews the contact selected in lstContacts. sEid stays Nothing when nothing is selected.
    ''' </summary>
    Private Sub btnReviewContact1_Click(sender As Object, e As EventArgs) Handles btnReviewContact1.Click
        On Error Resume Next

        Dim sEid As String = Nothing

        With lstContacts
            If .SelectedItem IsNot Nothing Then
                Dim item As CalContactItem = CType(.SelectedItem, CalContactItem)
                If item IsNot Nothing Then
                    sEid = item.EntryID
                End If
            End If
        End With

        ReviewContact(sEid)

        lstContacts.Focus()

    End Sub

    ''' <summary>
    ''' Does the same as the linked-list button, but for the candidate selected in lstAdd.
    ''' </summary>
    Private Sub btnReviewContact2_Click(sender As Object, e As EventArgs) Handles btnReviewContact2.Click
        On Error Resume Next

        Dim sEid As String = Nothing

        With lstAdd
            If .SelectedItem IsNot Nothing Then
                Dim item As CalContactItem = CType(.SelectedItem, CalContactItem)
                If item IsNot Nothing Then
                    sEid = item.EntryID
                End If
            End If
        End With

        ReviewContact(sEid)

        lstAdd.Focus()

    End Sub
End Class
End Namespace
