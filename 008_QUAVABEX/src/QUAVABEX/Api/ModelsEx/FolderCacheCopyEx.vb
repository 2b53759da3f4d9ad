' Copies a folder cache tree of roots, folders and lists, with the caller choosing how deep to go.
' CopyCache copies every root through CopyRoot. CopyRoot copies folders only when CopyFolders is
' set and passes CopyLists on to CopyFolder, which copies lists only when that flag is set, so
' lists are reached only when both flags are True. Fields shared by all three item kinds go
' through CopyItemBase. Every public method returns Nothing on a Nothing input or on any
' exception, which it swallows.
Imports DorvaZa

Namespace QUAVABEX.Api.ModelsEx
Public NotInheritable Class FolderCacheCopyEx

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Roots?.Count &gt; 0 is false both when Roots is Nothing and when it is empty. In either case
    ''' ci.Roots is not assigned and keeps whatever the new Cache sets, so an empty source list does
    ''' not become an empty list in the copy.
    ''' </summary>
    Public Shared Function CopyCache(ByVal CacheItem As DorvaZa.FolderCache.Cache, Optional ByVal CopyFolders As Boolean = False, Optional ByVal CopyLists As Boolean = False) As DorvaZa.FolderCache.Cache
        ' Any exception during copying is discarded and the method falls through to Return
        ' Nothing, so callers cannot tell a failed copy from a Nothing input.
        Try
            If CacheItem IsNot Nothing Then
                Dim ci As New DorvaZa.FolderCache.Cache()
                ci.CreateUTCDate = CacheItem.CreateUTCDate
                If CacheItem.Roots?.Count > 0 Then
                    ci.Roots = New List(Of DorvaZa.FolderCache.RootItem)()
                    ' When a root fails to copy, CopyRoot returns Nothing, and that Nothing is
                    ' still added, so Roots keeps the source count.
                    For Each root In CacheItem.Roots
                        ci.Roots.Add(CopyRoot(root, CopyFolders, CopyLists))
                    Next
                End If
                Return ci
            End If
        Catch

        End Try
        Return Nothing
    End Function

    Public Shared Function CopyRoot(ByVal root As DorvaZa.FolderCache.RootItem, Optional ByVal CopyFolders As Boolean = False, Optional ByVal CopyLists As Boolean = False) As DorvaZa.FolderCache.RootItem
        Try
            If root IsNot Nothing Then
                Dim r As New DorvaZa.FolderCache.RootItem
                CopyItemBase(r, root)

                r.IsMyPB = root.IsMyPB
                r.IsMyFolders = root.IsMyFolders
                r.IsProxyPB = root.IsProxyPB
                r.IsProxyFolders = root.IsProxyFolders
                r.IsSharedFolders = root.IsSharedFolders
                r.IsPublicFolders = root.IsPublicFolders
                r.IsAllContacts = root.IsAllContacts

                r.UserID = root.UserID

                r.IsInactive = root.IsInactive

                r.CanHaveFolders = root.CanHaveFolders
                ' CopyFolders defaults to False. Without it the copy holds only the root's own
                ' fields, and CopyLists has no effect because lists hang off folders.
                If CopyFolders Then
                    If root.Folders?.Count > 0 Then
                        r.Folders = New List(Of DorvaZa.FolderCache.FolderItem)
                        For Each f In root.Folders
                            r.Folders.Add(CopyFolder(f, CopyLists))
                        Next
                    End If
                End If

                Return r
            End If
        Catch

        End Try
        Return Nothing
    End Function

    Public Shared Function CopyFolder(ByVal folder As DorvaZa.FolderCache.FolderItem, Optional ByVal CopyLists As Boolean = False) As DorvaZa.FolderCache.FolderItem
        Try
            If folder IsNot Nothing Then
                Dim f As New DorvaZa.FolderCache.FolderItem
                CopyItemBase(f, folder)

                f.FolderID = folder.FolderID
                f.IsInactive = folder.IsInactive
                f.IsDeleted = folder.IsDeleted
                f.IsKeyFolderCompany = folder.IsKeyFolderCompany
                f.IsKeyFolderUser = folder.IsKeyFolderUser
                f.IsMailingListCompany = folder.IsMailingListCompany
                f.IsMailingListUser = folder.IsMailingListUser
                f.IsShared = folder.IsShared
                ' Lists are copied as a flat sequence: ParentListID is carried over as a value and
                ' is not used for nesting.
                If CopyLists Then
                    If folder.Lists?.Count > 0 Then
                        f.Lists = New List(Of DorvaZa.FolderCache.ListItem)
                        For Each lst In folder.Lists
                            f.Lists.Add(CopyList(lst))
                        Next
                    End If
                End If
                Return f
            End If
        Catch

        End Try
        Return Nothing
    End Function

    Public Shared Function CopyList(ByVal lst As DorvaZa.FolderCache.ListItem) As DorvaZa.FolderCache.ListItem
        Try
            If lst IsNot Nothing Then
                Dim l As New DorvaZa.FolderCache.ListItem
                CopyItemBase(l, lst)

                l.ListID = lst.ListID
                l.ParentListID = lst.ParentListID
                l.IsDeleted = lst.IsDeleted
                Return l
            End If
        Catch

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Private and not null-checked; each caller passes a freshly created target and a source it
    ''' has already tested for Nothing.
    ''' </summary>
    Private Shared Sub CopyItemBase(copyTo As DorvaZa.FolderCache.ItemBase, copyFrom As DorvaZa.FolderCache.ItemBase)
        copyTo.Name = copyFrom.Name
        copyTo.UniqueID = copyFrom.UniqueID
        copyTo.CanDelete = copyFrom.CanDelete
        copyTo.CanSearch = copyFrom.CanSearch
        copyTo.CanEditContactLinks = copyFrom.CanEditContactLinks
        copyTo.CanManageFolders = copyFrom.CanManageFolders
        copyTo.CanCreateLists = copyFrom.CanCreateLists
        copyTo.CanEditProperties = copyFrom.CanEditProperties
    End Sub

End Class
End Namespace
