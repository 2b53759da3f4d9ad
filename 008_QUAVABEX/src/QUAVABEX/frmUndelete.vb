' Lets a user find deleted contacts through a web API search and restore the ones they pick.
' SetupForm must run first: it sizes the list columns, fills the search-type combo and loads the
' user combo, choosing all cached users for an admin or the logged-in user plus proxy users
' otherwise. The search button turns the chosen user entry into a list of user GUIDs and fills the
' ListView, storing each contact's EntryID in its row Tag. The restore button reads those tags
' back, confirms, sends them to the undelete API and hides the form only when at least one contact
' was restored.
Option Explicit On

Namespace QUAVABEX
''' <summary>
''' Display contacts for restore
''' </summary>
''' <remarks></remarks>
Public Class frmUndelete

    Private Const constRestoreFolder As String = "Restored Contacts"

    ''' <summary>
    ''' Set from the admin flag in SetupForm and read by LoadUsers to pick LoadAllUsers or
    ''' LoadProxyUsers, so it is False until SetupForm has run.
    ''' </summary>
    Private mbLoadAllUsers As Boolean

    ''' <summary>
    ''' Errors are swallowed here, so a failing step is skipped and the remaining setup still runs.
    ''' </summary>
    Public Sub SetupForm()

        On Error Resume Next

        Me.Icon = My.Resources.ico101
        mbLoadAllUsers = gCurrentUser.IsAdmin

        With Me.ListView1.Columns
            .Item(0).Width = 45
            Dim iNumColumns = .Count
            ' Integer division leaves a remainder, which the last column absorbs; e.g. width 600
            ' with six columns gives (600-4-45)\5 = 110 for columns 1-4 and 551-440 = 111 for the
            ' last.
            Dim iWidth = (Me.ListView1.Width - 4 - .Item(0).Width) \ (iNumColumns - 1)
            Dim i As Integer
            For i = 1 To iNumColumns - 2
                '-1 to keep button from appearing, -2 to avoid horizontal scrollbar
                .Item(i).Width = iWidth
            Next i
            .Item(iNumColumns - 1).Width = Me.ListView1.Width - 4 - .Item(0).Width - (iWidth * (iNumColumns - 2))
        End With

        With Me.cboType
            .Items.Clear()
            '' add options in the same order with cboType values
            .Items.Add("Deleted By")
            .Items.Add("Owned By")
            ' Index 0 ("Deleted By") is the default; cmdSearch treats any other index as a search
            ' by owner.
            .SelectedIndex = 0
        End With

        LoadUsers()

    End Sub

    Private Sub chkIncludeDisabled_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIncludeDisabled.CheckStateChanged
        ' The Visible guard keeps check-state changes made while the form is hidden from
        ' rebuilding the user list.
        If Me.Visible Then LoadUsers()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        ' Hiding rather than closing keeps the form instance and its loaded lists for reuse.
        Me.Hide()

    End Sub

    Private Sub cmdRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRestore.Click

        On Error Resume Next

        ' The form stays disabled while the confirmation and the API call run, so the buttons
        ' cannot be pressed again mid-restore.
        Me.Enabled = False

        Dim bdone = False
        Dim sEids = GetSelectedEids()
        ' An empty selection goes straight to the prompt below, without calling the API.
        If sEids?.Count > 0 Then
            If oaMsgBoxYesNo(Me, "Restore the selected contacts?", "", False, False) Then
                ' MyRestore shows its own result message; only a positive restored count lets the
                ' form close.
                If MyRestore(sEids) > 0 Then bdone = True
            End If
        Else
            oaMsgBox(Me, "Please select one or more contacts to restore.", "")
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        If bdone Then
            Me.Hide()
        Else
            'allow the user to try again
            Me.Enabled = True
            With Me.ListView1
                .Focus()
            End With
        End If

    End Sub
    ''' <summary>
    ''' Returns the EntryIDs that LoadContacts3 put in the Tag of each selected row, in list order;
    ''' the list is empty, not Nothing, when no row is selected.
    ''' </summary>
    Private Function GetSelectedEids() As List(Of String)

        Dim sEids As New List(Of String)

        With Me.ListView1.Items
            For i As Integer = 0 To .Count - 1
                With .Item(i)
                    If .Selected Then

                        '' add the eid(s) from the selected listview contact(s) to collection to be returned
                        sEids.Add(CStr(.Tag))

                    End If
                End With
            Next
        End With

        Return sEids

    End Function

    ''' <summary>
    ''' Returns how many EntryIDs the server reports as restored, which can be fewer than requested.
    ''' The Finally block shows exactly one message per call, with an error taking priority. For
    ''' example, three restored shows "3 contacts restored.", and a permission denial returns 0 with
    ''' the permission message.
    ''' </summary>
    Private Function MyRestore(ByVal sEids As List(Of String)) As Integer

        Dim iRestoreCount As Integer
        Dim sError As String = ""

        Try
            Dim Request = New DorvaZa.Contact.UndeleteListRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .DoRestoreToFolder = False,
                .EntryIDs = sEids
            }
            Dim Client As New OaApiClient.Contact.UndeleteList(ApiHttpClient.gApiHttpClient)
            ' A non-zero DoAction result is treated as a transport failure, and its message comes
            ' from HttpError.
            If Client.DoAction(Request) <> 0 Then
                sError = Client.HttpError.Message
            Else
                Dim Result = Client.ResultObject
                If Result.PermissionDenied Then
                    sError = "You do not have permission for this operation."
                ElseIf Result.RestoredEntryIDs?.Count > 0 Then
                    'success
                    iRestoreCount = Result.RestoredEntryIDs.Count
                End If
            End If


        Catch ex As Exception
            sError = "Unable to restore all contacts." & Environment.NewLine & ex.ToString

        Finally

            If sError.Length > 0 Then
                oaMsgBox(Me, sError, "")
            ElseIf iRestoreCount > 1 Then
                oaMsgBox(Me, iRestoreCount.ToString & " contacts restored.", "")
            ElseIf iRestoreCount = 1 Then
                oaMsgBox(Me, "One contact restored.", "")
            Else
                oaMsgBox(Me, "No contacts restored.", "")
            End If

        End Try

        ' Zero whenever an error, a permission denial or an empty result occurred.
        MyRestore = iRestoreCount

    End Function

    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click

        On Error GoTo Catch1

        Dim sError As String = ""

        Me.lblMessage.Text = ""
        ' The list is cleared before the request so that old results do not remain if the search
        ' fails.
        Me.ListView1.Items.Clear()

        '' build list of users for WebAPI
        Dim sUserIDs As New List(Of String)
        With Me.cboUser
            If .SelectedItem IsNot Nothing Then
                Dim oUserItem = CType(.SelectedItem, AccListBoxItem)
                Dim sKey = oUserItem.ItemKey
                ' A single valid GUID key searches just that user. The "All Users" entry has an
                ' empty key, so it falls through to the loop, which collects every valid GUID key
                ' in the combo. With [self, A, B, All], choosing All sends [self, A, B].
                If AccGuidHelper.IsValidGuidAndNotNullGuid(sKey, "B") Then
                    'add a single guid
                    sUserIDs.Add(sKey)
                Else
                    'add none or more guids
                    'null in first position
                    'all users in last position
                    For i = 0 To .Items.Count - 1
                        oUserItem = CType(.Items.Item(i), AccListBoxItem)
                        sKey = oUserItem.ItemKey
                        If AccGuidHelper.IsValidGuidAndNotNullGuid(sKey, "B") Then sUserIDs.Add(sKey)
                    Next i
                End If
            End If
        End With
        ' Empty when nothing is selected or no entry has a valid GUID key.
        If sUserIDs.Count = 0 Then sError = "You must select a user." : GoTo Exit1

        Dim Request = New DorvaZa.PBSearch.DeletedContactRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .MaxCount = 0,
            .DaysBack = CInt(rbsDays.Value),
            .UserIDs = sUserIDs,
            .SearchByOwnerUserID = (cboType.SelectedIndex <> 0)
        }

        Dim Client As New OaApiClient.PBSearch.DeletedContact(ApiHttpClient.gApiHttpClient)
        If Client.DoAction(Request) <> 0 Then
            sError = Client.HttpError.Message
        Else
            Dim Result = Client.ResultObject
            If Result.PermissionDenied Then
                sError = "You do not have permission for this operation."
            Else
                LoadContacts3(Result.Contacts)
            End If
        End If

' Reached both on the normal path and through Resume from Catch1. Switching to Resume Next stops
' an error in the message code from jumping back into Catch1.
Exit1:

        On Error Resume Next

        If sError.Length > 0 Then
            oaMsgBox(Me, sError, "")
        Else
            Dim iCount = Me.ListView1.Items.Count
            If iCount <= 0 Then
                oaMsgBox(Me, "No contacts found.", "")
            Else
                Me.ListView1.Focus()
            End If
        End If

        Exit Sub
Catch1:
        ' The error number is shown in hexadecimal beside its description.
        sError = "Unable to search the database." & Environment.NewLine & Err.Description & " (" & Hex(Err.Number) & ")"
        Resume Exit1
    End Sub
    ''' <summary>
    ''' Shows at most 5000 rows, because the loop exits once the row counter reaches 5000. The label
    ''' still reports the full total; e.g. 7200 results read "7200 contacts found.  Only the first
    ''' 5000 are listed."
    ''' </summary>
    Private Sub LoadContacts3(ByVal ContactList As List(Of DorvaZa.PBSearch.DeletedContactItem))

        '' display the deleted contacts in the list view

        On Error GoTo Catch1

        Me.lblMessage.Text = ""
        Me.ListView1.Items.Clear()

        If ContactList?.Count > 0 Then
            With Me.ListView1
                Dim iTotal = ContactList.Count
                Dim iCount = iTotal
                If iTotal > 0 Then
                    Dim msg = iTotal.ToString & " contacts found."
                    If iCount > 5000 Then
                        'performance slows above 2,000, causing ListView to freeze/crash at 5,000
                        iCount = 5000
                        msg &= "  Only the first " & 5000.ToString & " are listed."
                    End If
                    Me.lblMessage.Text = msg
                End If

                Dim sCols(5) As String
                Dim sName As String
                Dim sOwner As String
                Dim lastOwnerId As String = ""
                Dim lastOwnerName As String = ""
                Dim delBy As String
                Dim lastDelBy As String = ""
                Dim lastDelByName As String = ""
                Dim i As Integer = 1

                For Each api As DorvaZa.PBSearch.DeletedContactItem In ContactList

                    Dim sEid = api.EntryID

                    '' no comma space in last-first if either name is missing
                    sName = api.LastName
                    Dim sFirst = api.FirstName
                    ' "Smith" and "Ann" give "Smith, Ann"; a missing part gives only the other
                    ' name, with no comma.
                    If sName.Length > 0 And sFirst.Length > 0 Then
                        sName &= ", " & sFirst
                    Else
                        sName &= sFirst
                    End If
                    Dim sComp = api.Company

                    '' reduce calls to user cache
                    sOwner = api.OwnerUid

                    ' The user cache is queried only when the owner differs from the previous
                    ' row's owner, so runs of the same owner reuse one lookup. The saving depends
                    ' on the order in which the API returns rows.
                    If sOwner <> lastOwnerId Then lastOwnerName = gUserCache.GetFirstLast(sOwner) : lastOwnerId = sOwner

                    '' added deleted by
                    delBy = api.DeleteUid

                    If delBy <> lastDelBy Then lastDelByName = gUserCache.GetFirstLast(delBy) : lastDelBy = delBy

                    ' The API supplies the deletion time in UTC; it is shown in local time.
                    Dim dt = api.DeleteUTCDate.ToLocalTime

                    'column 0 is icon
                    sCols(0) = i.ToString
                    'column 1-n are labels
                    sCols(1) = sName
                    sCols(2) = sComp
                    sCols(3) = lastOwnerName
                    sCols(4) = lastDelByName
                    sCols(5) = dt.ToString

                    ' The Tag carries the EntryID that GetSelectedEids sends back to the restore
                    ' API.
                    .Items.Add(New System.Windows.Forms.ListViewItem(sCols)).Tag = sEid

                    ' Stops after the 5000th row, matching the cap stated in the label.
                    If i = 5000 Then Exit For

                    i += 1

                Next

            End With

        End If


Exit1:
        'avoid OnError problem in other access keys
        On Error Resume Next
        Exit Sub

Catch1:
        oaMsgBox(Me, "Unable to display the contacts." & Environment.NewLine & Environment.NewLine & Err.Description, "")
        ' Resume clears the error state before leaving through Exit1.
        Resume Exit1

    End Sub

    ''' <summary>
    ''' The user combo feeds cmdSearch, which needs a selected entry with a GUID key, or the "All
    ''' Users" entry.
    ''' </summary>
    Private Sub LoadUsers()

        On Error Resume Next

        If mbLoadAllUsers Then
            LoadAllUsers()
        Else
            LoadProxyUsers()
        End If

    End Sub

    ''' <summary>
    ''' Builds the combo as: logged-in user first, then the proxy users that pass the filters, then
    ''' an "All Users" entry with an empty key. The logged-in user ends up selected.
    ''' </summary>
    Private Sub LoadProxyUsers()

        On Error Resume Next

        Dim bShowCheckbox As Boolean
        Dim bShowDisabled = Me.chkIncludeDisabled.Checked
        Dim bParentIsQUAVABEX = gCurrentUser.IsUserType_QUAVABEX

        With Me.cboUser
            .Items.Clear()
            '' add the logged in user
            .Items.Add(New AccListBoxItem(gCurrentUser.UserFullName, ApiCredentials.gApiUid))
            '' add the proxy users, if any
            If gCurrentUser.ProxyToUsersCount > 0 Then
                For Each OneUser In gCurrentUser.ProxyToUsers
                    Dim bInclude As Boolean
                    ' QUAVABEX users are listed only when the logged-in user is of the QUAVABEX
                    ' type.
                    bInclude = (bParentIsQUAVABEX OrElse Not OneUser.IsQuavabexUser)
                    If bInclude Then
                        ' Any disabled user who passes the type filter reveals the checkbox, but
                        ' is listed only when the checkbox is ticked.
                        If OneUser.IsDisabled Then bShowCheckbox = True : bInclude = bShowDisabled
                    End If
                    If bInclude Then .Items.Add(New AccListBoxItem(OneUser.GetFirstLast(True), OneUser.UserID))
                Next
            End If
            ' The entry is added only when there are at least two users to combine; cmdSearch
            ' expands its empty key to every listed GUID.
            If .Items.Count > 1 Then .Items.Add(New AccListBoxItem(" All Users in this List", ""))
            .SelectedIndex = 0
            For i As Integer = 0 To .Items.Count - 1
                Dim aUser = CType(.Items(i), AccListBoxItem)
                ' Selects the entry whose key matches the API user ID, which is normally the first
                ' entry added above.
                If aUser.ItemKey = ApiCredentials.gApiUid Then .SelectedIndex = i : Exit For
            Next
        End With

        Me.chkIncludeDisabled.Visible = bShowCheckbox

    End Sub

    ''' <summary>
    ''' Lists users from the whole user cache, with the same type and disabled filters as
    ''' LoadProxyUsers, and does not add the logged-in user separately.
    ''' </summary>
    Private Sub LoadAllUsers()

        On Error Resume Next

        Dim bShowCheckbox As Boolean
        Dim bShowDisabled = Me.chkIncludeDisabled.Checked
        Dim bParentIsQUAVABEX = gCurrentUser.IsUserType_QUAVABEX

        With Me.cboUser
            .Items.Clear()
            For Each OneUser As AccNetCacheUser In gUserCache
                Dim bInclude As Boolean
                bInclude = (bParentIsQUAVABEX OrElse Not OneUser.IsQuavabexUser)
                If bInclude Then
                    If OneUser.IsDisabled Then bShowCheckbox = True : bInclude = bShowDisabled
                End If
                If bInclude Then .Items.Add(New AccListBoxItem(OneUser.GetFirstLast(True), OneUser.UserID))
            Next
            If .Items.Count > 1 Then .Items.Add(New AccListBoxItem(" All Users in this List", ""))
            ' If no user passes the filters, the combo stays empty and cmdSearch reports "You must
            ' select a user."
            .SelectedIndex = 0
        End With

        Me.chkIncludeDisabled.Visible = bShowCheckbox

    End Sub

End Class
End Namespace
