' Resolves the encoded unique IDs of roots, folders and lists against a folder cache and returns
' the matching cache items. Parsing and classifying the IDs is delegated to AccFolderUniqueID.
' Each lookup level builds on the one above it: a list lookup parses out a folder unique ID, finds
' that folder through its root, then matches the list inside the folder. The optional ByRef root
' and folder parameters hand the containing items found along the way back to the caller.
' Parent-list chains are built by following ParentListID links, but only among the lists of that
' same folder.
Namespace QUAVABEX.Api.ModelsEx
Public NotInheritable Class FolderCacheFindEx
    Private Sub New()
    End Sub
    Public Shared Function IsRootUniqueID(sUniqueID As String) As Boolean
        Return QUAVABEX.AccFolderUniqueID.IsRootUniqueID(sUniqueID)
    End Function
    Public Shared Function IsFolderUniqueID(sUniqueID As String) As Boolean
        Return QUAVABEX.AccFolderUniqueID.IsFolderUniqueID(sUniqueID)
    End Function
    Public Shared Function IsListUniqueID(sUniqueID As String) As Boolean
        Return QUAVABEX.AccFolderUniqueID.IsListUniqueID(sUniqueID)
    End Function
    ''' <summary>
    ''' The ID is tested as a root, then as a folder, then as a list, and the first match decides
    ''' the lookup. Only the outputs that lookup fills are touched. A root ID sets root alone, and
    ''' folder and lst keep whatever the caller passed. A folder ID sets root and folder, and a list
    ''' ID sets all three.
    ''' </summary>
    Public Shared Function FindUniqueID(fc As DorvaZa.FolderCache.Cache, sUniqueID As String, ByRef root As DorvaZa.FolderCache.RootItem, ByRef folder As DorvaZa.FolderCache.FolderItem, ByRef lst As DorvaZa.FolderCache.ListItem, Optional ByRef sError As String = Nothing) As Boolean
        sError = ""
        If IsRootUniqueID(sUniqueID) Then
            root = FindRoot(fc, sUniqueID)
            If root Is Nothing Then
                sError = "Root folder not found"
            End If
        ElseIf IsFolderUniqueID(sUniqueID) Then
            folder = FindFolder(fc, sUniqueID, root)
            If folder Is Nothing Then
                sError = "Folder not found"
            End If
        ElseIf IsListUniqueID(sUniqueID) Then
            lst = FindList(fc, sUniqueID, root, folder)
            If lst Is Nothing Then
                sError = "List not found"
            End If
        Else
            sError = "Invalid UniqueID"
        End If
        ' Success is judged only by whether an error message was set, so a found item always gives
        ' True together with an empty sError.
        Return sError.Length = 0
    End Function
    Public Shared Function FindRoot(fc As DorvaZa.FolderCache.Cache, rootID As String, rootType As Integer) As DorvaZa.FolderCache.RootItem
        Dim root As DorvaZa.FolderCache.RootItem
        root = Nothing
        ' Root types other than these five fall through and return Nothing. rootID is consulted
        ' only for the per-user phone book root and the other-folders root.
        If rootType = DorvaZa.Constants.Folder.RootType_Enum.PublicRoot Then
            root = FolderCacheRootEx.PublicFolders(fc)
        ElseIf rootType = DorvaZa.Constants.Folder.RootType_Enum.SharedRoot Then
            root = FolderCacheRootEx.SharedFolders(fc)
        ElseIf rootType = DorvaZa.Constants.Folder.RootType_Enum.AllContacts Then
            root = FolderCacheRootEx.AllContacts(fc)
        ElseIf rootType = DorvaZa.Constants.Folder.RootType_Enum.MyPhoneBook Then
            root = FolderCacheRootEx.MyAnyUserPhoneBook(fc, rootID)
        ElseIf rootType = DorvaZa.Constants.Folder.RootType_Enum.MyOtherFolders Then
            root = FolderCacheRootEx.MyAnyUserFolder(fc, rootID)
        End If
        Return root
    End Function

    Public Shared Function FindRoot(fc As DorvaZa.FolderCache.Cache, sUniqueID As String) As DorvaZa.FolderCache.RootItem
        If fc IsNot Nothing Then
            Dim rootID As String
            Dim rootType As Integer

            rootID = ""
            ' A failed parse gives Nothing, the same as a Nothing cache, rather than raising an
            ' error.
            If QUAVABEX.AccFolderUniqueID.ParseRootUniqueID(sUniqueID, rootID, rootType) Then
                Return FindRoot(fc, rootID, rootType)
            End If
        End If
        Return Nothing
    End Function

    Public Shared Function FindFolders(fc As DorvaZa.FolderCache.Cache, rootID As String, rootType As Integer, Optional ByRef root As DorvaZa.FolderCache.RootItem = Nothing) As List(Of DorvaZa.FolderCache.FolderItem)
        If fc IsNot Nothing Then
            root = FindRoot(fc, rootID, rootType)
            If root IsNot Nothing Then
                Return root.Folders
            End If
        End If
        Return Nothing
    End Function

    Public Shared Function FindFolders(fc As DorvaZa.FolderCache.Cache, sUniqueRootID As String, Optional ByRef root As DorvaZa.FolderCache.RootItem = Nothing) As List(Of DorvaZa.FolderCache.FolderItem)
        If fc IsNot Nothing Then
            root = FindRoot(fc, sUniqueRootID)
            If root IsNot Nothing Then
                Return root.Folders
            End If
        End If
        Return Nothing
    End Function

    Public Shared Function FindFolder(fc As DorvaZa.FolderCache.Cache, sUniqueFolderID As String, Optional ByRef root As DorvaZa.FolderCache.RootItem = Nothing) As DorvaZa.FolderCache.FolderItem
        If fc IsNot Nothing Then
            Dim rootID As String
            Dim rootType As Integer
            Dim folderID As String
            Dim hasSubFolders As Integer
            Dim folders As List(Of DorvaZa.FolderCache.FolderItem)

            ' Clearing root first means that when the ID does not parse, the caller gets Nothing
            ' back in root instead of the value it passed in.
            root = Nothing ' no root yet
            rootID = ""
            folderID = ""
            If QUAVABEX.AccFolderUniqueID.ParseFolderUniqueID(sUniqueFolderID, rootID, rootType, folderID, hasSubFolders) Then
                folders = FindFolders(fc, rootID, rootType, root)
                If folders?.Count > 0 Then
                    ' Folder IDs are compared ignoring case, so upper- and lower-case spellings of
                    ' the same ID find the same folder.
                    Return folders.Find(Function(p) p.FolderID.Equals(folderID, StringComparison.OrdinalIgnoreCase))
                End If
            End If
        End If
        Return Nothing
    End Function

    Public Shared Function FindLists(fc As DorvaZa.FolderCache.Cache, sUniqueFolderID As String, Optional ByRef root As DorvaZa.FolderCache.RootItem = Nothing, Optional ByRef folder As DorvaZa.FolderCache.FolderItem = Nothing) As List(Of DorvaZa.FolderCache.ListItem)
        If fc IsNot Nothing Then
            folder = FindFolder(fc, sUniqueFolderID, root)
            If folder IsNot Nothing Then
                Return folder.Lists
            End If
        End If
        Return Nothing
    End Function

    Public Shared Function FindList(fc As DorvaZa.FolderCache.Cache, sUniqueListID As String, Optional ByRef root As DorvaZa.FolderCache.RootItem = Nothing, Optional ByRef folder As DorvaZa.FolderCache.FolderItem = Nothing) As DorvaZa.FolderCache.ListItem
        If fc IsNot Nothing Then
            Dim uniqueFolderID As String
            Dim listID As String
            Dim lists As List(Of DorvaZa.FolderCache.ListItem)

            root = Nothing ' no root yet
            folder = Nothing ' no folder yet
            uniqueFolderID = ""
            listID = ""
            ' The list ID carries a complete folder unique ID. FindLists resolves it through
            ' FindFolder, so root and folder are filled for the caller as a side effect.
            If QUAVABEX.AccFolderUniqueID.ParseListUniqueID(sUniqueListID, uniqueFolderID, listID) Then
                lists = FindLists(fc, uniqueFolderID, root, folder)
                If lists?.Count > 0 Then
                    ' A folder with no lists gives Nothing, the same as a list ID that matches
                    ' nothing.
                    Return lists.Find(Function(p) p.ListID.Equals(listID, StringComparison.OrdinalIgnoreCase))
                End If
            End If
        End If
        Return Nothing
    End Function

    Public Shared Function FindParentLists(fc As DorvaZa.FolderCache.Cache, sUniqueListID As String, Optional ByRef root As DorvaZa.FolderCache.RootItem = Nothing, Optional ByRef folder As DorvaZa.FolderCache.FolderItem = Nothing) As List(Of DorvaZa.FolderCache.ListItem)
        If fc IsNot Nothing Then
            Dim list As DorvaZa.FolderCache.ListItem

            list = FindList(fc, sUniqueListID, root, folder)
            If list IsNot Nothing Then
                Dim plists As New List(Of DorvaZa.FolderCache.ListItem)

                ' Ancestors are added before the list itself, so the result runs from the topmost
                ' parent down. For list C whose parent is B, whose parent is A, with A's parent
                ' failing the GUID check, the result is A, B, C. Only folder.Lists, which FindList
                ' has just filled, is searched.
                FindParentLists(plists, folder.Lists, list.ParentListID)
                plists.Add(list)
                Return plists
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Appends to plists the chain of lists reached by following ParentListID upward within one
    ''' folder's list collection, using the same case-insensitive ID match as the other lookups.
    ''' </summary>
    Private Shared Sub FindParentLists(plists As List(Of DorvaZa.FolderCache.ListItem), lists As List(Of DorvaZa.FolderCache.ListItem), sParentListID As String)
        ' This loop relay on if a list is a child of another list within a folder
        ' we must found one of the results below
        ' else we risk to loop until we found something or arrive to end
        ' in worst case this seams to take more power from cpu and ram then we like

        ' our goal is to reduce api calls and why we use this loop as we find parent lists to a list
        ' where we find one list sometimes we can use the others found again
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sParentListID, "B") Then
            For Each list In lists
                ' test instead if there is a list with same listid as sListID
                ' in that list check if it has a parentID (if not return)
                If list.ListID.Equals(sParentListID, StringComparison.OrdinalIgnoreCase) Then
                    ' Recursing before Add is what puts older ancestors earlier in plists. The
                    ' walk ends at a parent ID that fails the GUID check or that matches no list
                    ' in this folder.
                    FindParentLists(plists, lists, list.ParentListID)
                    plists.Add(list)
                    Exit For
                End If
            Next
        End If
    End Sub
    Public Shared Function IsParentOfUniqueListID(fc As DorvaZa.FolderCache.Cache, sUniqueListID As String, sParentListID As String) As Boolean
        Dim plists As List(Of DorvaZa.FolderCache.ListItem)
        plists = FindParentLists(fc, sUniqueListID)
        If plists IsNot Nothing Then
            ' The chain includes the list itself, so passing the list's own ID also returns True.
            ' A list that cannot be found gives False.
            For Each plst In plists
                If plst.ListID.Equals(sParentListID, StringComparison.OrdinalIgnoreCase) Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function
End Class
End Namespace
