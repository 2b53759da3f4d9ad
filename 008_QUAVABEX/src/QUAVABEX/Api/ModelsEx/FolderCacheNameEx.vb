' Turns a folder cache of roots, folders and nested lists into display strings. The tree
' formatters walk roots, then their folders, then their lists, and write one line per item with
' one more tab of indent per level; nested lists go to the recursive ChildNames helper. The flag
' filters pick out folders marked as mailing lists or key folders and return either "root\folder"
' paths or bare folder names. FormatFullName works out whether a unique ID names a root, a folder
' or a list and passes it to RootName, FolderName or ListName. Those use FolderCacheFindEx lookups
' to build backslash-joined paths, and list paths climb their ancestors through AllListNames.
Imports DorvaZa
Imports DorvaZa.FolderCache
Imports QUAVABEX.Api.Models

Namespace QUAVABEX.Api.ModelsEx
    ''' <summary>
    ''' Holds only shared functions and keeps no state between calls, so each call reads only the
    ''' cache it is given.
    ''' </summary>
    Public NotInheritable Class FolderCacheNameEx

        ''' <summary>
        ''' Joins root, folder and list names in full names and in mailing-list entries; the tree
        ''' formatters use tab indents instead.
        ''' </summary>
        Private Const sep As String = "\"

        ''' <summary>
        ''' The private constructor stops the class from being instantiated, so every member is
        ''' called through the type.
        ''' </summary>
        Private Sub New()
        End Sub

#Region "Format"

        ' format all
        Public Shared Function FormatAll(
        fc As FolderCache.Cache,
        bIncludeInactive As Boolean,
        bIncludeLists As Boolean
        ) As List(Of String)

            ' Any exception raised while walking the cache is swallowed and the function falls
            ' through to return Nothing, so a caller cannot tell a failure from an empty cache.
            Try
                ' A null cache, null Roots or zero roots makes this comparison Nothing or False,
                ' so no list is created and Nothing is returned.
                If fc?.Roots?.Count > 0 Then
                    ' The list is created as soon as roots exist, so a cache whose roots are all
                    ' filtered out yields an empty list rather than Nothing.
                    Dim lst As New List(Of String)
                    ' Example with one active root R, folder F, top-level list A and list B whose
                    ' parent is A: the result is R, tab F, two tabs A, three tabs B, in that
                    ' order.
                    For Each fcr As RootItem In fc.Roots
                        ' include inactive ?
                        If bIncludeInactive OrElse fcr.IsInactive = False Then
                            ' Skipping an inactive root also skips all of its folders and lists,
                            ' because they are only visited inside this branch.
                            lst.Add(fcr.Name)
                            ' folders ?
                            If fcr.Folders?.Count > 0 Then
                                For Each fcf As FolderItem In fcr.Folders
                                    ' include inactive ?
                                    If bIncludeInactive OrElse fcf.IsInactive = False Then
                                        ' Folder inactivity gates its lists in the same way. Lists
                                        ' themselves have no inactive check, so every list of a
                                        ' shown folder is listed when bIncludeLists is set.
                                        lst.Add(vbTab & fcf.Name)
                                        ' lists ?
                                        If bIncludeLists Then
                                            ' root lists ?
                                            If fcf.Lists?.Count > 0 Then
                                                ' Only lists whose ParentListID equals the literal
                                                ' compared below start a branch here. Deeper lists
                                                ' are reached only through ChildNames, so a list
                                                ' whose parent is missing from fcf.Lists is never
                                                ' output.
                                                For Each lst1 As ListItem In fcf.Lists
                                                    ' root item ?
                                                    If lst1.ParentListID = "{00000000-0000-0000-0000-000000000000}" Then
                                                        ' add item
                                                        lst.Add(vbTab & vbTab & lst1.Name)
                                                        ' get child names
                                                        Dim lstChild = ChildNames(fcf.Lists, lst1.ListID, vbTab & vbTab & vbTab)
                                                        ' add children
                                                        If lstChild?.Count > 0 Then
                                                            ' ChildNames returns Nothing when a list has no
                                                            ' children, which is why the count is checked
                                                            ' null-safely before appending.
                                                            lst.AddRange(lstChild)
                                                        End If
                                                    End If
                                                Next
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                    ' return
                    Return lst
                End If
            Catch
            End Try
            ' not found
            Return Nothing

        End Function

        ''' <summary>
        ''' format root item and descendants
        ''' </summary>
        Public Shared Function FormatRootAll(
            root As RootItem,
            bIncludeInactive As Boolean,
            bIncludeLists As Boolean
            ) As List(Of String)

            ' Works like FormatAll but for a single root; exceptions are swallowed and end in
            ' Nothing.
            Try
                ' Returns Nothing when root is null, or when it is inactive and bIncludeInactive
                ' is False; otherwise returns a list that starts with the root name.
                If root IsNot Nothing Then
                    ' include inactive ?
                    If bIncludeInactive OrElse root.IsInactive = False Then
                        Dim lst As New List(Of String)
                        ' The root name has no indent, folders get one tab, top-level lists get
                        ' two and their descendants three or more, matching the layout of
                        ' FormatAll.
                        lst.Add(root.Name)
                        ' folders ?
                        If root.Folders?.Count > 0 Then
                            For Each fcf As FolderItem In root.Folders
                                ' include inactive ?
                                If bIncludeInactive OrElse fcf.IsInactive = False Then
                                    lst.Add(vbTab & fcf.Name)
                                    ' lists ?
                                    If bIncludeLists Then
                                        ' root lists ?
                                        If fcf.Lists?.Count > 0 Then
                                            ' Top-level lists are chosen by the same ParentListID
                                            ' literal as in FormatAll, and their subtrees come
                                            ' depth-first from ChildNames.
                                            For Each lst1 As ListItem In fcf.Lists
                                                ' root item ?
                                                If lst1.ParentListID = "{00000000-0000-0000-0000-000000000000}" Then
                                                    ' add item
                                                    lst.Add(vbTab & vbTab & lst1.Name)
                                                    ' get child names
                                                    Dim lstChild = ChildNames(fcf.Lists, lst1.ListID, vbTab & vbTab & vbTab)
                                                    ' add children
                                                    If lstChild?.Count > 0 Then
                                                        lst.AddRange(lstChild)
                                                    End If
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        ' return
                        Return lst
                    End If
                End If
            Catch
            End Try
            ' not found
            Return Nothing

        End Function

#End Region

#Region "Mailing Lists"

        ' format mailing lists users
        Public Shared Function FormatMailingListsUser(
            fc As FolderCache.Cache,
            bIncludeInactive As Boolean
            ) As List(Of String)

            ' Exceptions are swallowed and the function returns Nothing.
            Try
                ' Returns Nothing when the cache has no roots; otherwise returns a list, which is
                ' empty if no folder matches.
                If fc?.Roots?.Count > 0 Then
                    Dim lst As New List(Of String)
                    For Each fcr As RootItem In fc.Roots
                        ' include inactive ?
                        If bIncludeInactive OrElse fcr.IsInactive = False Then
                            ' folders ?
                            If fcr.Folders?.Count > 0 Then
                                ' A folder is added only if it is flagged as a mailing-list user
                                ' folder, passes the inactive filter, and sits under a root that
                                ' passed the root-level filter.
                                For Each fcf As FolderItem In fcr.Folders
                                    ' mailing list users folder ?
                                    If fcf.IsMailingListUser Then
                                        ' include inactive ?
                                        If bIncludeInactive OrElse fcf.IsInactive = False Then
                                            ' add
                                            lst.Add(fcr.Name + sep + fcf.Name)
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                    ' Each entry is the root name, a backslash and the folder name, e.g. R\F.
                    ' Roots keep cache order and folders keep their order within the root.
                    Return lst
                End If
            Catch
            End Try
            ' return
            Return Nothing

        End Function

        ' format mailing lists company
        Public Shared Function FormatMailingListsCompany(
            fc As FolderCache.Cache,
            bIncludeInactive As Boolean
            ) As List(Of String)

            ' Follows the same walk as FormatMailingListsUser but selects folders flagged
            ' IsMailingListCompany; entries are again root\folder paths, and exceptions give
            ' Nothing.
            Try
                If fc?.Roots?.Count > 0 Then
                    Dim lst As New List(Of String)
                    For Each fcr As RootItem In fc.Roots
                        ' include inactive ?
                        If bIncludeInactive OrElse fcr.IsInactive = False Then
                            ' folders ?
                            If fcr.Folders?.Count > 0 Then
                                For Each fcf As FolderItem In fcr.Folders
                                    ' mailing list company folder ?
                                    If fcf.IsMailingListCompany Then
                                        ' include inactive ?
                                        If bIncludeInactive OrElse fcf.IsInactive = False Then
                                            ' add
                                            lst.Add(fcr.Name + sep + fcf.Name)
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                    Return lst
                End If
            Catch
            End Try
            ' return
            Return Nothing

        End Function

#End Region

#Region "Key Folders"

        ' format key folders user
        Public Shared Function FormatKeyFoldersUser(
            fc As FolderCache.Cache,
            bIncludeInactive As Boolean
            ) As List(Of String)

            ' Unlike the mailing-list formatters, entries here are bare folder names with no root
            ' prefix, so equal folder names under different roots appear as separate, identical
            ' entries.
            Try
                If fc?.Roots?.Count > 0 Then
                    Dim lst As New List(Of String)
                    For Each fcr As RootItem In fc.Roots
                        ' include inactive ?
                        If bIncludeInactive OrElse fcr.IsInactive = False Then
                            ' folders ?
                            If fcr.Folders?.Count > 0 Then
                                For Each fcf As FolderItem In fcr.Folders
                                    ' key folder user ?
                                    If fcf.IsKeyFolderUser Then
                                        ' include inactive ?
                                        If bIncludeInactive OrElse fcf.IsInactive = False Then
                                            ' add
                                            lst.Add(fcf.Name)
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                    ' Returns an empty list when no flagged folder passes the filters; Nothing is
                    ' returned only for an empty cache or an exception.
                    Return lst
                End If
            Catch
            End Try
            ' return
            Return Nothing

        End Function

        ' format key folders company
        Public Shared Function FormatKeyFoldersCompany(
            fc As FolderCache.Cache,
            bIncludeInactive As Boolean
            ) As List(Of String)

            ' Works like FormatKeyFoldersUser but with the IsKeyFolderCompany flag; entries are
            ' bare folder names.
            Try
                If fc?.Roots?.Count > 0 Then
                    Dim lst As New List(Of String)
                    For Each fcr As RootItem In fc.Roots
                        ' include inactive ?
                        If bIncludeInactive OrElse fcr.IsInactive = False Then
                            ' folders ?
                            If fcr.Folders?.Count > 0 Then
                                For Each fcf As FolderItem In fcr.Folders
                                    ' key folder company ?
                                    If fcf.IsKeyFolderCompany Then
                                        ' include inactive ?
                                        If bIncludeInactive OrElse fcf.IsInactive = False Then
                                            ' add
                                            lst.Add(fcf.Name)
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                    Return lst
                End If
            Catch
            End Try
            ' return
            Return Nothing

        End Function

#End Region

#Region "Shared Helpers"

        ' recursive child names of parentListID
        Private Shared Function ChildNames(lists As List(Of ListItem), parentID As String, indent As String) As List(Of String)

            ' Stays Nothing until the first child is found, so a list with no children returns
            ' Nothing, which callers check with a null-safe count.
            Dim lst As List(Of String) = Nothing
            ' Scans the whole list once for every parent, keeping source order among siblings.
            ' Each child is written and then immediately followed by its own subtree, which gives
            ' depth-first output.
            For Each lst1 As ListItem In lists
                ' parent ?
                If lst1.ParentListID = parentID Then
                    If lst Is Nothing Then
                        lst = New List(Of String)
                    End If
                    ' item
                    lst.Add(indent & lst1.Name)
                    ' child names (recursive)
                    Dim lstChild = ChildNames(lists, lst1.ListID, indent & vbTab)
                    ' add children
                    If lstChild?.Count > 0 Then
                        ' Each recursion adds one tab, so the indent grows by one per level; a
                        ' grandchild of a top-level list gets four tabs when the formatters start
                        ' children at three.
                        lst.AddRange(lstChild)
                    End If
                End If
            Next
            ' return list
            Return lst

        End Function

#End Region

#Region "Full Name"

        ' guid name with root and optonally folder and or list
        ' returns full name e.g. "root\folder" or "root\folder\list"
        Public Shared Function FormatFullName(
            cache As FolderCache.Cache,
            sUniqueID As String
        ) As String

            ' The root check runs first, then the folder check, then the list check, so the first
            ' matching ID form decides the lookup. A null or empty cache, a blank ID, an ID that
            ' matches no form, or any exception in the lookups all give an empty string.
            Try
                If cache?.Roots?.Count > 0 AndAlso Not String.IsNullOrWhiteSpace(sUniqueID) Then
                    ' valid root id ?
                    If AccFolderUniqueID.IsRootUniqueID(sUniqueID) Then
                        ' return full name
                        Return RootName(cache, sUniqueID)
                    End If
                    ' valid folder id ?
                    If AccFolderUniqueID.IsFolderUniqueID(sUniqueID) Then
                        ' return full name
                        Return FolderName(cache, sUniqueID)
                    End If
                    ' valid list id ?
                    If AccFolderUniqueID.IsListUniqueID(sUniqueID) Then
                        ' return full name
                        Return ListName(cache, sUniqueID)
                    End If
                End If
            Catch
            End Try
            ' not found
            Return ""

        End Function

#End Region

#Region "Root Name"

        ' root name from unique id
        Public Shared Function RootName(
            cache As FolderCache.Cache,
            sUniqueID As String
            ) As String

            Dim rootType As Integer
            Dim rootID = ""
            ' rootID and rootType are filled by ParseRootUniqueID and are only used when it
            ' returns True.
            If AccFolderUniqueID.ParseRootUniqueID(sUniqueID, rootID, rootType) Then
                ' FindRoot matches both the ID and the type; when nothing matches, fcr stays null
                ' and the function returns an empty string.
                Dim fcr = FolderCacheFindEx.FindRoot(cache, rootID, rootType)
                If fcr IsNot Nothing Then
                    Return fcr.Name
                End If
            End If
            ' not found
            Return ""

        End Function

        ' root name from root type and root id
        Public Shared Function RootName(
            cache As FolderCache.Cache,
            rootID As String,
            rootType As Integer
            ) As String

            ' This overload serves callers that already hold the parsed parts, so it skips parsing
            ' and goes straight to FindRoot.
            Dim fcr = FolderCacheFindEx.FindRoot(cache, rootID, rootType)
            If fcr IsNot Nothing Then
                Return fcr.Name
            End If
            ' not found
            Return ""

        End Function

#End Region

#Region "Folder Name"

        ' folder name from unique id
        Private Shared Function FolderName(
            cache As FolderCache.Cache,
            sUniqueID As String
            ) As String

            ' Despite its name, sRootName holds the full root\folder path; it stays empty when the
            ' folder is not found.
            Dim sRootName = ""
            Dim rootItem As RootItem = Nothing
            ' FindFolder returns the folder and fills rootItem with the root that owns it, which
            ' supplies the first path segment.
            Dim fcf = FolderCacheFindEx.FindFolder(cache, sUniqueID, rootItem)
            If fcf IsNot Nothing Then
                sRootName = rootItem.Name + sep + fcf.Name
            End If
            ' empty if not found
            Return sRootName

        End Function

#End Region

#Region "List Name"

        ' list name from unique id
        Private Shared Function ListName(
            cache As FolderCache.Cache,
            sUniqueID As String
            ) As String

            Dim sRootName = ""
            Dim rootItem As RootItem = Nothing, folderItem As FolderItem = Nothing
            ' FindList returns the list and fills both its root and its folder, which supply the
            ' first two path segments.
            Dim fcl = FolderCacheFindEx.FindList(cache, sUniqueID, rootItem, folderItem)
            If fcl IsNot Nothing Then
                ' AllListNames starts with a separator, so the result reads root\folder\list.
                ' Example: root R, folder F, and list C under B under top-level A give R\F\A\B\C.
                sRootName = rootItem.Name + sep + folderItem.Name + AllListNames(folderItem.Lists, fcl.ListID)
            End If
            ' empty if not found
            Return sRootName

        End Function

        ' full list name
        Private Shared Function AllListNames(
            lists As List(Of ListItem),
            sListID As String
            ) As String

            ' Recursion climbs from the requested list to its topmost ancestor, then each level
            ' appends its own name, so the path reads from the top down.
            Dim s As String = ""
            ' An ID that is not in lists yields an empty string; if an ancestor ID is missing, the
            ' path starts at the highest list that was found.
            Dim l = lists.Find(Function(p) p.ListID = sListID)
            If l IsNot Nothing Then
                ' The climb continues only while ParentListID passes this GUID check in the format
                ' given; otherwise this list is treated as the top of the path.
                If AccGuidHelper.IsValidGuidAndNotNullGuid(l.ParentListID, "B") Then
                    s = AllListNames(lists, l.ParentListID)
                End If
                ' Each level adds a leading separator: A gives \A, then B gives \A\B, then C gives
                ' \A\B\C.
                s = s + sep + l.Name
            End If
            Return s

        End Function

#End Region

    End Class
End Namespace
