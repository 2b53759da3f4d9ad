' Options dialog that copies a user-settings object and a shared folder cache into its controls,
' then writes edits back when the user saves. SetupForm must run before the form is shown. It
' fills the option buttons and checkboxes and loads two trees from the same cache: a
' startup-folder picker with active folders only, and a folders tree whose checkboxes mark folders
' as active. Saving first sends any changed inactive-folder list to the API, and only after that
' step returns 0 are control values copied into the settings. Once the form hides, callers read
' Saved, ShowKeyFolderOptions and UpdatedFolderCache.
Option Explicit On
Imports QUAVABEX.Api.ModelsEx
Imports OaApiClient
Imports DorvaZa
Imports DorvaZa.FolderCache

Namespace QUAVABEX
Public Class frmFoldersOptionsNet
    ''' <summary>
    ''' True only when SaveForm succeeded, through either the Save button or the key-folders button.
    ''' </summary>
    Public Saved As Boolean
    Public ShowKeyFolderOptions As Boolean

    ''' <summary>
    ''' Set only after the API accepted a new inactive list and the shared cache was updated with
    ''' it.
    ''' </summary>
    Public UpdatedFolderCache As Boolean

    Private mUserSettings As AccPBUserSettingsNet
    Private mFolderCache As Cache

    ''' <summary>
    ''' Names of the folder nodes that were unchecked right after loading; SaveInactiveFolders
    ''' compares against this to decide whether a request is needed.
    ''' </summary>
    Private mOldInactiveIDs As List(Of String)
    ''' <summary>
    ''' While true, AfterCheck does no cascading, so checkbox states set by the loader or by the
    ''' cascade itself do not trigger further changes.
    ''' </summary>
    Private mbBlockCheckboxes As Boolean

    ''' <summary>
    ''' With On Error Resume Next, a failing line is skipped and setup carries on, so the form can
    ''' appear only partly filled.
    ''' </summary>
    Public Sub SetupForm(ByVal uUserSettings As AccPBUserSettingsNet, ByVal uFolderCache As Cache)
        On Error Resume Next

        Dim sFolderID As String
        Dim lFolderCacheOptions As FolderCacheNetLoadOptions

        sFolderID = ""
        Me.Icon = gAppIcon
        Me.UpdatedFolderCache = False

        Me.Saved = False
        Me.ShowKeyFolderOptions = False

        mFolderCache = uFolderCache
        mUserSettings = uUserSettings

        If gFeatureStatus.IsDisableKeyFolders Then
            TabControl1.TabPages.Remove(TabPageKeyFolders)
        End If

        'General Tab
        If (mUserSettings.IsAutoSearch_All = True) Then
            optSearch1.Checked = True
        ElseIf (mUserSettings.IsAutoSearch_None = True) Then
            optSearch2.Checked = True
        Else
            ' Any other search mode falls back to optSearch0, which SaveForm writes back as AtoZ.
            optSearch0.Checked = True
        End If
        chkNoAllContacts.Checked = mUserSettings.NoAllContacts
        chkNoDropPrompt.Checked = mUserSettings.NoDropPrompt

        'Startup Tab
        chkSearchOnStartup.Checked = mUserSettings.StartUpSearch

        If (mUserSettings.IsStartUpFolderType_LastFolderID = True) Then
            optStartupFolder1.Checked = True
        ElseIf (mUserSettings.IsStartUpFolderType_FolderID = True) Then
            optStartupFolder2.Checked = True
        Else
            ' Any other startup type shows as optStartupFolder0, which SaveForm maps to
            ' MyPhoneBook.
            optStartupFolder0.Checked = True
        End If

        'setup the startup folders TV
        'with only active folders.
        tvStartupFolders.ImageList = gDbmainFrm.imlFolderIcons

        ' The picker tree has no activity checkboxes and lists only active folders, with empty
        ' roots that have no search removed.
        lFolderCacheOptions = New FolderCacheNetLoadOptions
        lFolderCacheOptions.ActiveOnly = True
        lFolderCacheOptions.LoadLists = False
        lFolderCacheOptions.LoadFolders = True
        lFolderCacheOptions.Folders = AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_All
        lFolderCacheOptions.SetActiveCheckBox = False
        lFolderCacheOptions.RemoveEmptyRootsWithNoDrop = False
        lFolderCacheOptions.RemoveSubFoldersWithNoDrop = False
        lFolderCacheOptions.RemoveEmptyRootsWithNoSearch = True
        FolderCacheNet.LoadFolderCacheTV(mFolderCache, tvStartupFolders, lFolderCacheOptions)

        If (mUserSettings.StartUpFolderID.Length > 0) Then
            sFolderID = mUserSettings.StartUpFolderID
            If sFolderID.Length > 0 Then
                Dim lFolderNode() As TreeNode
                ' Find matches node keys (the folder IDs) anywhere in the tree; if the saved
                ' folder is not present, nothing is selected.
                lFolderNode = tvStartupFolders.Nodes.Find(sFolderID, True)
                If lFolderNode Is Nothing = False Then
                    If lFolderNode.Length > 0 Then
                        tvStartupFolders.SelectedNode = lFolderNode(0)
                    End If
                End If
            End If
        End If

        'Folders Tab
        mbBlockCheckboxes = True
        ' The guard is raised before loading because the loader sets checkbox states, and each of
        ' those changes raises AfterCheck.
        tvFolders.ImageList = gDbmainFrm.imlFolderIcons
        lFolderCacheOptions = New FolderCacheNetLoadOptions
        lFolderCacheOptions.ActiveOnly = False
        lFolderCacheOptions.LoadLists = False
        lFolderCacheOptions.LoadFolders = True
        lFolderCacheOptions.Folders = AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_All
        ' GetInactiveList treats every unchecked node as inactive, so these checkboxes carry each
        ' folder's active state.
        lFolderCacheOptions.SetActiveCheckBox = True
        lFolderCacheOptions.RemoveEmptyRootsWithNoDrop = False
        lFolderCacheOptions.RemoveSubFoldersWithNoDrop = False
        lFolderCacheOptions.RemoveEmptyRootsWithNoSearch = False
        FolderCacheNet.LoadFolderCacheTV(mFolderCache, tvFolders, lFolderCacheOptions)
        ' The snapshot is taken before the guard is lowered, so it reflects the loaded state and
        ' not any user change.
        mOldInactiveIDs = New List(Of String)
        GetInactiveList(tvFolders.Nodes, mOldInactiveIDs)

        mbBlockCheckboxes = False
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        ' Settings are written only in SaveForm, so cancelling leaves them untouched.
        Me.Saved = False
        Me.ShowKeyFolderOptions = False

        Me.Hide()
    End Sub

    Private Sub cmdKeyFolders_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKeyFolders.Click
        On Error Resume Next

        Dim lyn As Integer


        ' A positive answer saves first and closes only if saving worked; a negative answer closes
        ' without saving; zero leaves the dialog open.
        lyn = oaMsgBoxYesNoCancel(Me, "Would you like to save any changes you made to other Folder Options before continuing?", "", False)

        If lyn > 0 Then
            If SaveForm() = True Then
                Me.Saved = True
                Me.ShowKeyFolderOptions = True
                Me.Hide()
            End If
        ElseIf lyn < 0 Then
            Me.Saved = False
            Me.ShowKeyFolderOptions = True
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Walks up recursively so that checking a folder checks every ancestor, keeping an active
    ''' folder from sitting under an inactive one.
    ''' </summary>
    Private Sub CheckParent(ByVal Node As TreeNode)
        On Error Resume Next

        ' Get the node's parent and check it.
        Dim ParentNode As TreeNode = Node.Parent
        If Not ParentNode Is Nothing Then
            ParentNode.Checked = True
            CheckParent(ParentNode)
        End If
    End Sub

    ''' <summary>
    ''' Recursively clears every descendant, so unchecking a folder makes its whole subtree
    ''' inactive.
    ''' </summary>
    Private Sub UncheckChildren(ByVal Node As TreeNode)
        On Error Resume Next

        If Node.GetNodeCount(False) > 0 Then
            Dim ChildNode As TreeNode = Node.FirstNode
            Do Until ChildNode Is Nothing
                ChildNode.Checked = False
                UncheckChildren(ChildNode)
                ChildNode = ChildNode.NextNode
            Loop
        End If
    End Sub

    Private Sub tvFolders_AfterCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles tvFolders.AfterCheck
        On Error Resume Next

        Dim iNode As TreeNode

        iNode = eventArgs.Node

        ' Setting Checked in code raises AfterCheck again, and the guard stops those nested events
        ' from cascading a second time.
        If Not mbBlockCheckboxes Then
            mbBlockCheckboxes = True

            If iNode.Checked Then
                CheckParent(iNode)
            Else
                UncheckChildren(iNode)
            End If

            mbBlockCheckboxes = False
        End If

        tvFolders.Tag = ""

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error Resume Next

        If SaveForm() Then
            Me.Saved = True
            Me.ShowKeyFolderOptions = False
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Settings are written only when SaveInactiveFolders returns 0, meaning either no change or a
    ''' successful save. Its negative codes, or any exception (which is shown to the user), return
    ''' False and keep the form open.
    ''' </summary>
    Private Function SaveForm() As Boolean
        Try
            If SaveInactiveFolders() = 0 Then
                'General Tab
                If optSearch1.Checked Then
                    mUserSettings.SetAutoSearch_All()
                ElseIf optSearch2.Checked Then
                    mUserSettings.SetAutoSearch_None()
                Else
                    mUserSettings.SetAutoSearch_AtoZ()
                End If
                mUserSettings.NoAllContacts = chkNoAllContacts.Checked
                mUserSettings.NoDropPrompt = chkNoDropPrompt.Checked

                'Startup Tab
                mUserSettings.StartUpSearch = chkSearchOnStartup.Checked

                If optStartupFolder2.Checked Then
                    mUserSettings.SetStartUpFolderType_FolderID()
                    ' If no folder is selected, the previous StartUpFolderID is kept even though
                    ' the type becomes FolderID.
                    If tvStartupFolders.SelectedNode Is Nothing = False Then
                        mUserSettings.StartUpFolderID = tvStartupFolders.SelectedNode.Name
                    End If

                ElseIf optStartupFolder1.Checked Then
                    mUserSettings.SetStartUpFolderType_LastFolderID()
                Else
                    mUserSettings.SetStartUpFolderType_MyPhoneBook()
                End If

                Return True
            End If
        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Returns 0 when the list is unchanged or was saved, -101 when the request failed or
    ''' permission was denied, and -102 when an exception was raised.
    ''' </summary>
    Private Function SaveInactiveFolders() As Integer

        Dim lInactiveUniqueFolderIDs As List(Of String)
        Dim lApiRequest As DorvaZa.ItemList.InactiveFoldersSaveRequest
        Dim lApiClient As OaApiClient.ItemList.InactiveFoldersSave
        Dim lResponse As Integer

        Try
            lInactiveUniqueFolderIDs = New List(Of String)
            GetInactiveList(tvFolders.Nodes, lInactiveUniqueFolderIDs)
            ' When the current unchecked list is not reported as changed from the setup snapshot,
            ' no request is sent and the cache is left alone.
            If StringListHelper.IsListChanged(lInactiveUniqueFolderIDs, mOldInactiveIDs) = False Then
                Return 0
            End If
            lApiRequest = New DorvaZa.ItemList.InactiveFoldersSaveRequest
            lApiRequest.aid = ApiCredentials.gApiAid
            lApiRequest.sid = ApiCredentials.gApiSid
            lApiRequest.tzid = TimeZoneInfo.Local.Id
            lApiRequest.UniqueFolderIDs = lInactiveUniqueFolderIDs

            lApiClient = New OaApiClient.ItemList.InactiveFoldersSave(ApiHttpClient.gApiHttpClient)
            lResponse = lApiClient.DoAction(lApiRequest)
            ' A nonzero DoAction result is treated as an HTTP failure and reported through
            ' HttpError.
            If lResponse <> 0 Then
                oaMsgBox(Me, lApiClient.HttpError.Message, "")
                Return -101
            Else
                Dim lApiResponse As DorvaZa.ItemList.InactiveFoldersSaveResult
                lApiResponse = lApiClient.ResultObject
                If lApiResponse.PermissionDenied = True Then
                    oaMsgBox(Me, "Permission denied", "")
                    Return -101
                End If
            End If

            'If they get here then the call with the api was successful.
            FolderCacheInactiveEx.SetInactive(Me.mFolderCache, lInactiveUniqueFolderIDs)
            ' Reached only after a zero response without a permission denial, once the cache has
            ' been marked with the new inactive IDs.
            Me.UpdatedFolderCache = True

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
            Return -102
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Depth-first walk that appends the Name of each unchecked node, parents before children. For
    ''' example, a checked root A with an unchecked child B yields just B.
    ''' </summary>
    Private Sub GetInactiveList(ByVal nods As TreeNodeCollection, ByVal sUniqueIDs As List(Of String))

        For Each lnode As TreeNode In nods
            If lnode.Checked = False Then
                sUniqueIDs.Add(lnode.Name)
            End If

            If lnode.Nodes IsNot Nothing Then
                GetInactiveList(lnode.Nodes, sUniqueIDs)
            End If
        Next
    End Sub
End Class
End Namespace
