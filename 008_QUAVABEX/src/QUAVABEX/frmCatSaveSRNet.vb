' Dialog that applies a list of search-result entry IDs to contact categories picked from a tree.
' SetupForm must run first: it stores the main form and the ID list, and reloads the tree from the
' main form's category cache only when that cache's creation time has changed. Each button handler
' reads the selected tree node and resolves it against the cache. It confirms with the user, then
' calls one private helper that sends an API request: add links, delete links, clear links, or
' create a category and then add links. Helpers signal failure by returning Nothing with an error
' text, and on success the dashboard reloads if its categories panel is showing.
Imports DorvaZa

Namespace QUAVABEX
Public Class frmCatSaveSRNet

    ''' <summary>
    ''' Set only by SetupForm when it rejects its input, so callers should read it after a nonzero
    ''' return.
    ''' </summary>
    Public Property ErrorDescription As String

    ' output flag
    Public Property CreatedCategory As Boolean

    ''' <summary>
    ''' Owner of the category cache read by SetupForm, FindCat and ValidSelection, and passed to the
    ''' dashboard reload; it is Nothing until SetupForm succeeds.
    ''' </summary>
    Private mMainform As DbmainFrm
    ''' <summary>
    ''' Entry IDs sent unchanged to AddCatLinks and DeleteCatLinks; the clear action does not use
    ''' them.
    ''' </summary>
    Private mSearchResult As List(Of String)
    ''' <summary>
    ''' Cache creation time that the tree was last built from. It starts at the DateTime default, so
    ''' the first SetupForm call rebuilds the tree unless the cache reports that same value.
    ''' </summary>
    Private mdCatCache_CreateDate As DateTime

    ''' <summary>
    ''' Returns 0 on success, or -101 with ErrorDescription set. For a Nothing list,
    ''' uSearchResult?.Count is Nothing, Nothing &gt; 0 is not True, and the Else branch runs, just
    ''' as it does for an empty list. For a list of 3 IDs the fields are set and 0 is returned.
    ''' </summary>
    Public Function SetupForm(ByVal mainform As DbmainFrm, ByVal uSearchResult As List(Of String)) As Integer

        If (uSearchResult?.Count > 0) Then
            Icon = My.Resources.ico101
            CreatedCategory = False
            mMainform = mainform
            mSearchResult = uSearchResult
            ' Skipping the reload when the date is unchanged keeps the existing tree and its
            ' selection between showings. mMainform must be assigned first because the comparison
            ' reads its cache.
            If (mdCatCache_CreateDate <> mMainform.CategoryCacheNet.CreateUTCDate) Then
                mdCatCache_CreateDate = mMainform.CategoryCacheNet.CreateUTCDate
                AccPBTreeViewCatCache.LoadTreeviewCatCacheNet(mMainform.CategoryCacheNet, Me.tvCat, False, False, True)
            End If
            Return 0
        Else
            ErrorDescription = "The search result is empty"
            Return -101
        End If

    End Function

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' With Resume Next, a failing statement is skipped, so Hide is still attempted.
        On Error Resume Next

        Me.Hide()
    End Sub

    Private Sub cmdRemoveContacts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveContacts.Click
        ' Resume Next lets a failing step fall through, so the cursor and Enabled reset at the end
        ' are still reached.
        On Error Resume Next

        Me.tvCat.Focus()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Disabling the form stops a second click from starting another request while this one
        ' runs.
        Me.Enabled = False

        Dim bOnlyHideOnSave As Boolean = False

        ' Get the selected Cat
        Dim sCID As String = Me.SelectedID()
        Dim oSelCat As CatCache.CacheItem = Me.ValidSelection(sCID)
        If (oSelCat Is Nothing) = False Then
            ' The prompt says subcategories are affected too; any such cascading comes from the
            ' delete request, because this code sends only the selected category ID.
            Dim sMsg As String = "Are you sure you want to REMOVE the Search Result from the selected category and its subcategories?" & Environment.NewLine & Environment.NewLine & "    Category: " & oSelCat.Name
            Dim sTitle As String = "Remove Contacts"
            Dim bResultYes As Boolean = modMsgBox.ShowMsgBoxYesNoSmall(Me, sMsg, sTitle, True, False, True, False, False)
            If (bResultYes = True) Then
                Me.Refresh()

                Dim sError As String = ""
                Dim sCatId As String = Me.DeleteCatLinks(sCID, mSearchResult, sError)
                ' DeleteCatLinks signals every failure by returning Nothing, whether from the HTTP
                ' call, a permission denial or an exception, so this one test covers all three.
                If (sCatId Is Nothing) Then
                    modMsgBox.ShowMsgBox(Me, sError, Me.Text, False, False)
                Else
                    ' The dashboard is reloaded only when it is showing categories, because other
                    ' panels would not display the changed links.
                    If (DbMainModDashboard.IsDashboardPanel1_Cats() = True) Then
                        DbMainModDashboard.Dashboard_LoadData(mMainform, False, True, False, "")
                    End If

                    modMsgBox.ShowMsgBoxSmall(Me, "Done", Me.Text, False, True)
                End If
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Enabled = True
        ' Nothing in this handler sets the flag to True, so the form stays open after removing
        ' contacts.
        If (bOnlyHideOnSave = True) Then
            Me.Hide()
        End If
    End Sub

    Private Sub cmdSaveAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAdd.Click
        On Error Resume Next

        Me.tvCat.Focus()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False

        Dim bOnlyHideOnSave As Boolean = False

        ' Get the selected Cat
        Dim sCID As String = Me.SelectedID()
        Dim oSelCat As CatCache.CacheItem = Me.ValidSelection(sCID)
        If (oSelCat Is Nothing) = False Then
            Dim sMsg As String = "Are you sure you want to add the search result to the selected category?" & Environment.NewLine & Environment.NewLine & "    Category: " & oSelCat.Name
            Dim sTitle As String = "Add Contacts"
            ' The user can decline; in that case no request is sent and the cursor and Enabled
            ' state are restored below.
            Dim bResultYes As Boolean = modMsgBox.ShowMsgBoxYesNoSmall(Me, sMsg, sTitle, True, False, True, False, False)
            If (bResultYes = True) Then
                Me.Refresh()

                Dim sError As String = ""
                ' The whole search-result list goes in one request to the selected category ID.
                Dim sCatId As String = Me.AddCatLinks(sCID, mSearchResult, sError)
                If (sCatId Is Nothing) Then
                    modMsgBox.ShowMsgBox(Me, sError, Me.Text, False, False)
                Else
                    If (DbMainModDashboard.IsDashboardPanel1_Cats() = True) Then
                        DbMainModDashboard.Dashboard_LoadData(mMainform, False, True, False, "")
                    End If

                    modMsgBox.ShowMsgBoxSmall(Me, "Done", Me.Text, False, True)
                End If
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Enabled = True
        If (bOnlyHideOnSave = True) Then
            Me.Hide()
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        ' As in the other handlers, Resume Next keeps the cleanup lines at the end reachable after
        ' an error.
        On Error Resume Next

        Me.tvCat.Focus()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False

        ' Get the selected Cat
        Dim sCID As String = Me.SelectedID()
        Dim oSelCat As CatCache.CacheItem = Me.ValidSelection(sCID)
        If (oSelCat Is Nothing) = False Then
            Dim sMsg As String = "Are you sure you want to COMPLETELY REMOVE ALL CONTACTS from the selected category and its subcategories?" & Environment.NewLine & Environment.NewLine & "    Category: " & oSelCat.Name
            Dim sTitle As String = "Clear Category"
            ' This confirmation differs from the add and remove prompts only in its fifth
            ' argument, which is True here.
            Dim bResultYes As Boolean = modMsgBox.ShowMsgBoxYesNoSmall(Me, sMsg, sTitle, True, True, True, False, False)
            If (bResultYes = True) Then
                Me.Refresh()

                Dim sError As String = ""
                ' Only the category ID is sent, so the result list plays no part in this action.
                Dim sCatId As String = Me.ClearCatLinks(sCID, sError)
                If (sCatId Is Nothing) Then
                    modMsgBox.ShowMsgBox(Me, sError, Me.Text, False, False)
                Else
                    If (DbMainModDashboard.IsDashboardPanel1_Cats() = True) Then
                        DbMainModDashboard.Dashboard_LoadData(mMainform, False, True, False, "")
                    End If

                    modMsgBox.ShowMsgBoxSmall(Me, "Done", Me.Text, False, True)
                End If
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Enabled = True
    End Sub

    Private Sub btnNewCat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewCat.Click
        On Error Resume Next

        Me.tvCat.Focus()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False

        Dim bOnlyHideOnSave As Boolean = False

        ' Ask for the new category name
        Dim sCatName As String = ""
        Dim sNewCat As String = "Enter the name of the new top level category"
        Dim sTitle As String = "Add to New Category"
        ' The boolean result and the typed name are both checked: a cancelled box or a blank or
        ' whitespace-only name leaves bResult False, and no later step runs.
        Dim bResult As Boolean = modInbox.InBoxNew(sTitle, sNewCat, "", 100, sCatName, Me, False)
        If (bResult = True) Then
            If (String.IsNullOrWhiteSpace(sCatName) = True) Then
                bResult = False
            End If
        End If

        ' Save to the category
        Dim oCatItem As DorvaZa.CatCache.CacheItem = Nothing
        ' The same value serves as the parent ID in both the duplicate check and the create
        ' request, so the two steps always look under the same parent.
        Dim sNewCID As String = "{00000000-0000-0000-0000-000000000000}"
        If (bResult = True) Then
            sCatName = sCatName.Trim()

            ' Duplicates are checked only against the locally cached category list, using the
            ' trimmed name. For example, typing " Sales " when "sales" already exists under this
            ' parent counts as a duplicate.
            oCatItem = Me.FindCat(sCatName, sNewCID)
            If (oCatItem Is Nothing) = False Then
                sNewCat = "The category you entered already exists."
                modMsgBox.ShowMsgBoxSmall(Me, sNewCat, Me.Text, False, True)
                bResult = False
            End If
        End If

        Dim sCat2Save As String = Nothing
        If (bResult = True) Then
            Dim sCreateCatError As String = ""
            sCat2Save = Me.CreateSubCat(sCatName, sNewCID, sCreateCatError)
            If (sCat2Save Is Nothing) Then
                sNewCat = "Unable to create the category." & Environment.NewLine & Environment.NewLine & sCreateCatError
                modMsgBox.ShowMsgBoxSmall(Me, sNewCat, Me.Text, True, True)
            Else
                Me.CreatedCategory = True
                ' Once a category is created, the form hides at the end even if linking then
                ' fails. The tree is not rebuilt here, and SetupForm rebuilds it only when the
                ' cache creation time has changed.
                bOnlyHideOnSave = True
            End If
        End If

        ' sCat2Save stays Nothing unless CreateSubCat returned an ID. This check decides whether
        ' the new category receives the search result.
        If (AccGuidHelper.IsValidGuidAndNotNullGuid(sCat2Save, "B") = True) Then
            Dim sError As String = ""
            Dim sCatId As String = Me.AddCatLinks(sCat2Save, mSearchResult, sError)
            If (sCatId Is Nothing) Then
                modMsgBox.ShowMsgBox(Me, sError, Me.Text, False, False)
            Else
                If (DbMainModDashboard.IsDashboardPanel1_Cats() = True) Then
                    DbMainModDashboard.Dashboard_LoadData(mMainform, False, True, False, "")
                End If

                modMsgBox.ShowMsgBoxSmall(Me, "Done", Me.Text, False, True)
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Enabled = True
        If (bOnlyHideOnSave = True) Then
            Me.Hide()
        End If
    End Sub

    Private Sub btnNewSubcat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewSubcat.Click
        ' Resume Next keeps the cursor and Enabled reset reachable even when a step fails.
        On Error Resume Next

        Me.tvCat.Focus()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False

        Dim bOnlyHideOnSave As Boolean = False
        Dim sMsg As String
        Dim sTitle As String = "Add to New Subcategory"
        Dim bResult As Boolean

        ' Get the selected Cat
        Dim sSelCid As String = Me.SelectedID()
        Dim oSelCat As CatCache.CacheItem = Me.ValidSelection(sSelCid)
        ' ValidSelection shows its own message when nothing valid is selected.
        If (oSelCat Is Nothing) = False Then
            ' bResult is still False when nothing valid is selected, so every later step is
            ' skipped and no name is requested.
            bResult = True
        End If

        ' Ask for the new category name
        Dim sNewName As String = ""
        If (bResult = True) Then
            sMsg = "Enter the name of the new subcategory for" & Environment.NewLine & Environment.NewLine & "   Category: " & oSelCat.Name
            ' The name box is shown only after a valid selection, because its prompt needs
            ' oSelCat.Name.
            bResult = modInbox.InBoxNew(sTitle, sMsg, "", 100, sNewName, Me, False)
            If (bResult = True) Then
                If (String.IsNullOrWhiteSpace(sNewName) = True) Then
                    bResult = False
                End If
            End If
        End If

        ' Save to the category
        Dim oNewCatItem As DorvaZa.CatCache.CacheItem = Nothing
        Dim sPCid As String = Nothing
        If (bResult = True) Then
            ' The parent for both the duplicate check and the create request is the selected
            ' category's cached CatID, not the raw node name.
            sPCid = oSelCat.CatID
            sNewName = sNewName.Trim()

            ' Only siblings under the selected parent are compared, so the same name may exist
            ' under a different parent.
            oNewCatItem = Me.FindCat(sNewName, sPCid)
            If (oNewCatItem Is Nothing) = False Then
                sMsg = "The subcategory you entered already exists."
                modMsgBox.ShowMsgBoxSmall(Me, sMsg, Me.Text, False, True)
                bResult = False
            End If
        End If

        Dim sCat2Save As String = Nothing
        If (bResult = True) Then
            Dim sCreateCatError As String = ""
            sCat2Save = Me.CreateSubCat(sNewName, sPCid, sCreateCatError)
            If (sCat2Save Is Nothing) Then
                sMsg = "Unable to create the category." & Environment.NewLine & Environment.NewLine & sCreateCatError
                ' Unlike the top-level handler, this error box passes False as its fourth
                ' argument.
                modMsgBox.ShowMsgBoxSmall(Me, sMsg, Me.Text, False, False)
            Else
                Me.CreatedCategory = True
                bOnlyHideOnSave = True
            End If
        End If

        ' Linking runs only when a category was actually created in this handler; otherwise
        ' sCat2Save is still Nothing.
        If (AccGuidHelper.IsValidGuidAndNotNullGuid(sCat2Save, "B") = True) Then
            Dim sError As String = ""
            Dim sCatId As String = Me.AddCatLinks(sCat2Save, mSearchResult, sError)
            If (sCatId Is Nothing) Then
                modMsgBox.ShowMsgBox(Me, sError, Me.Text, False, False)
            Else
                If (DbMainModDashboard.IsDashboardPanel1_Cats() = True) Then
                    DbMainModDashboard.Dashboard_LoadData(mMainform, False, True, False, "")
                End If

                modMsgBox.ShowMsgBoxSmall(Me, "Done", Me.Text, False, True)
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Enabled = True
        If (bOnlyHideOnSave = True) Then
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Returns the first cached category whose name matches case-insensitively and whose
    ''' ParentCatID matches the given ID, or Nothing when none does. For example, "Clients" matches
    ''' "clients" only under the same parent.
    ''' </summary>
    Private Function FindCat(ByVal sCatName As String, ByVal sParentCatID As String) As DorvaZa.CatCache.CacheItem

        Return mMainform.CategoryCacheNet.CatList.Find(Function(p) (p.Name.Equals(sCatName, StringComparison.OrdinalIgnoreCase) = True And p.ParentCatID = sParentCatID))

    End Function

    ''' <summary>
    ''' Returns the new category's ID, or Nothing with sError set when DoAction returns a nonzero
    ''' code, the server reports PermissionDenied, or an exception is thrown. In the exception case
    ''' sError holds the full exception text.
    ''' </summary>
    Private Function CreateSubCat(ByVal sName As String, ByVal sParentCatID As String, Optional ByRef sError As String = Nothing) As String

        Try

            ' Create an API request
            Dim oRequest As New DorvaZa.Cat.CreateRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = System.TimeZoneInfo.Local.Id,
                .ParentCatID = sParentCatID,
                .Name = sName
            }

            Dim oAction As New OaApiClient.Cat.Create(ApiHttpClient.gApiHttpClient)
            Dim nHttpResultCode As Integer = oAction.DoAction(oRequest)
            If (nHttpResultCode <> 0) Then
                sError = oAction.HttpError.Message
                Return Nothing
            End If

            Dim oResult As DorvaZa.Cat.CreateResult = oAction.ResultObject
            If (oResult.PermissionDenied = True) Then
                sError = "You don't have permission to create the category."
                Return Nothing
            End If

            Return oResult.CatID

        Catch ex As Exception
            sError = ex.ToString
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' The selected node's Name is used as the category ID because ValidSelection matches it
    ''' against CatID. It returns an empty string when no node is selected.
    ''' </summary>
    Private Function SelectedID() As String
        If (Me.tvCat.SelectedNode Is Nothing) Then
            Return ""
        Else
            Return Me.tvCat.SelectedNode.Name
        End If
    End Function

    ''' <summary>
    ''' Looks up the ID in the main form's cache. When the cache or its list is Nothing or empty, or
    ''' no item has that ID, it shows the selection prompt itself and returns Nothing, so callers
    ''' need no message of their own.
    ''' </summary>
    Private Function ValidSelection(ByVal sCid As String) As DorvaZa.CatCache.CacheItem

        If (mMainform.CategoryCacheNet?.CatList?.Count > 0) Then
            Dim nCatItem As DorvaZa.CatCache.CacheItem = mMainform.CategoryCacheNet.CatList.Find(Function(p) (p.CatID = sCid))
            If (nCatItem Is Nothing) = False Then
                Return nCatItem
            End If
        End If
        modMsgBox.ShowMsgBoxSmall(Me, "You must select a category.", Me.Text, False, False)
        Return Nothing

    End Function

    ''' <summary>
    ''' Sends all entry IDs in one request and returns the category ID reported by the server. It
    ''' returns Nothing on any failure, with sError set as CreateSubCat does.
    ''' </summary>
    Private Function AddCatLinks(ByVal sCatID As String, ByVal sEntryIDs As List(Of String), Optional ByRef sError As String = Nothing) As String

        Try

            ' Create an API request
            Dim oRequest As New DorvaZa.CatLinks.AddRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = System.TimeZoneInfo.Local.Id,
                .CatID = sCatID,
                .EntryIDs = sEntryIDs
            }

            Dim oAction As New OaApiClient.CatLinks.Add(ApiHttpClient.gApiHttpClient)
            Dim nHttpResultCode As Integer = oAction.DoAction(oRequest)
            If (nHttpResultCode <> 0) Then
                sError = oAction.HttpError.Message
                Return Nothing
            End If

            Dim oResult As DorvaZa.CatLinks.AddResult = oAction.ResultObject
            If (oResult.PermissionDenied = True) Then
                sError = "You don't have permission to add contacts to the category."
                Return Nothing
            End If

            ' Callers test this value only for Nothing, so any non-Nothing ID from the server
            ' counts as success.
            Return oResult.CatID

        Catch ex As Exception
            sError = ex.ToString
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Mirrors AddCatLinks, but issues a delete request for the given entries and uses its own
    ''' permission message.
    ''' </summary>
    Private Function DeleteCatLinks(ByVal sCatID As String, ByVal sEntryIDs As List(Of String), Optional ByRef sError As String = Nothing) As String

        Try

            ' Create an API request
            Dim oRequest As New DorvaZa.CatLinks.DeleteRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = System.TimeZoneInfo.Local.Id,
                .CatID = sCatID,
                .EntryIDs = sEntryIDs
            }

            Dim oAction As New OaApiClient.CatLinks.Delete(ApiHttpClient.gApiHttpClient)
            Dim nHttpResultCode As Integer = oAction.DoAction(oRequest)
            If (nHttpResultCode <> 0) Then
                sError = oAction.HttpError.Message
                Return Nothing
            End If

            Dim oResult As DorvaZa.CatLinks.DeleteResult = oAction.ResultObject
            If (oResult.PermissionDenied = True) Then
                sError = "You don't have permission to remove contacts from the category."
                Return Nothing
            End If

            Return oResult.CatID

        Catch ex As Exception
            sError = ex.ToString
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Sends only the category ID, asking the server to remove all of its links. It returns the
    ''' reported ID, or Nothing with sError set.
    ''' </summary>
    Private Function ClearCatLinks(ByVal sCatID As String, Optional ByRef sError As String = Nothing) As String

        Try

            ' Create an API request
            Dim oRequest As New DorvaZa.CatLinks.ClearRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = System.TimeZoneInfo.Local.Id,
                .CatID = sCatID
            }

            Dim oAction As New OaApiClient.CatLinks.Clear(ApiHttpClient.gApiHttpClient)
            Dim nHttpResultCode As Integer = oAction.DoAction(oRequest)
            If (nHttpResultCode <> 0) Then
                sError = oAction.HttpError.Message
                Return Nothing
            End If

            Dim oResult As DorvaZa.CatLinks.ClearResult = oAction.ResultObject
            If (oResult.PermissionDenied = True) Then
                sError = "You don't have permission to clear all contacts from the category."
                Return Nothing
            End If

            ' As with the other helpers, a Nothing CatID from the server would be treated by the
            ' caller as a failure.
            Return oResult.CatID

        Catch ex As Exception
            sError = ex.ToString
        End Try

        Return Nothing

    End Function

End Class
End Namespace
