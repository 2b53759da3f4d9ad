' Builds a trimmed copy of a folder cache that holds only the requested items and the ancestors
' they need. Each requested UniqueID is classified as a root, folder or list ID and expanded into
' a chain of UniqueIDs from its root down to it, including any parent lists. UniqueIDList merges
' these chains without duplicates. UniqueIDCache looks up each merged ID in the source cache and
' copies its root, folder and list entries into a new cache, reusing copies it has already made.
' Any exception is swallowed and reported as Nothing.
Imports System.Data.Common
Imports DorvaZa
Imports DorvaZa.FolderCache

Namespace QUAVABEX.Api.ModelsEx

  ''' <summary> Create a Cache with specific UniqueIDs for transfer </summary>
  Public NotInheritable Class FolderCacheUniqueIDListEx

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Joins the chain string that AllListUniqueIDs builds; ListUniqueIDs splits on it again.
    ''' </summary>
    Private Const sep As Char = "!"c

    Public Shared Function UniqueIDCache(cache As FolderCache.Cache, sUniqueIDs As List(Of String)) As FolderCache.Cache
      Try
        Dim lUniqueIDs As List(Of String) = UniqueIDList(cache, sUniqueIDs)
        If lUniqueIDs?.Count > 0 Then
          Dim lCache As New FolderCache.Cache

          Dim lRoot As FolderCache.RootItem = Nothing
          Dim lFolder As FolderCache.FolderItem = Nothing
          Dim lList As FolderCache.ListItem = Nothing
          For Each lUniqueID In lUniqueIDs
            ' The ByRef outputs are reset on each pass, so items found for the previous ID cannot
            ' carry over into this one.
            lRoot = Nothing : lFolder = Nothing : lList = Nothing 'just for sure
            If FolderCacheFindEx.FindUniqueID(cache, lUniqueID, lRoot, lFolder, lList, Nothing) Then
              If lRoot IsNot Nothing Then
                Dim lCRoot As FolderCache.RootItem = Nothing
                ' When Roots already exists, a root that is already copied is looked up by
                ' UniqueID and reused. Its Folders, and likewise a folder's Lists, then grow
                ' instead of being duplicated.
                If lCache.Roots Is Nothing Then
                  lCache.Roots = New List(Of FolderCache.RootItem)
                Else
                  lCRoot = lCache.Roots.Find(Function(p As FolderCache.RootItem) p.UniqueID = lRoot.UniqueID)
                End If
                If lCRoot Is Nothing Then
                  lCRoot = FolderCacheCopyEx.CopyRoot(lRoot, False, False)
                  lCache.Roots.Add(lCRoot)
                End If
                If lFolder IsNot Nothing Then
                  Dim lCFolder As FolderCache.FolderItem = Nothing
                  If lCRoot.Folders Is Nothing Then
                    lCRoot.Folders = New List(Of FolderItem)
                  Else
                    lCFolder = lCRoot.Folders.Find(Function(p As FolderCache.FolderItem) p.UniqueID = lFolder.UniqueID)
                  End If
                  If lCFolder Is Nothing Then
                    lCFolder = FolderCacheCopyEx.CopyFolder(lFolder, False)
                    lCRoot.Folders.Add(lCFolder)
                  End If
                  If lList IsNot Nothing Then
                    Dim lCList As FolderCache.ListItem = Nothing
                    If lCFolder.Lists Is Nothing Then
                      lCFolder.Lists = New List(Of ListItem)
                    Else
                      lCList = lCFolder.Lists.Find(Function(p As FolderCache.ListItem) p.UniqueID = lList.UniqueID)
                    End If
                    If lCList Is Nothing Then
                      lCList = FolderCacheCopyEx.CopyList(lList)
                      lCFolder.Lists.Add(lCList)
                    End If
                  End If
                End If
              End If
            End If
          Next

          ' An ID list that matched nothing in the cache leaves Roots empty, so the result is
          ' Nothing rather than an empty cache.
          If lCache.Roots?.Count > 0 Then Return lCache
        End If

      Catch
      End Try
      Return Nothing
    End Function


    ''' <summary>
    ''' Chains are merged in first-seen order, and Contains (case-sensitive) drops IDs that chains
    ''' share, such as a common root. Nothing is returned when no ID expands to anything.
    ''' </summary>
    Public Shared Function UniqueIDList(cache As FolderCache.Cache, sUniqueIDs As List(Of String)) As List(Of String)
      Try
        If sUniqueIDs?.Count > 0 Then
          Dim lUniqueIDs As New List(Of String)
          For Each sUniqueID In sUniqueIDs
            Dim lIDlist As List(Of String) = UniqueIDs(cache, sUniqueID)
            If lIDlist?.Count > 0 Then
              For Each s In lIDlist
                If Not lUniqueIDs.Contains(s) Then lUniqueIDs.Add(s)
              Next
            End If
          Next

          If lUniqueIDs.Count > 0 Then
            Return lUniqueIDs
          End If
        End If
      Catch
      End Try
      Return Nothing
    End Function

    ''' <summary> Create a List of UniqueIDs from cache to be copied for transfer </summary>
    Public Shared Function UniqueIDs(cache As FolderCache.Cache, sUniqueID As String) As List(Of String)
      ' An ID that is none of root, folder or list, or whose lookup throws, gives Nothing.
      Try
        If AccFolderUniqueID.IsRootUniqueID(sUniqueID) Then
          Return RootUniqueIDs(cache, sUniqueID)

        ElseIf AccFolderUniqueID.IsFolderUniqueID(sUniqueID) Then
          Return FolderUniqueIDs(cache, sUniqueID)

        ElseIf AccFolderUniqueID.IsListUniqueID(sUniqueID) Then
          Return ListUniqueIDs(cache, sUniqueID)

        End If
      Catch
      End Try
      Return Nothing
    End Function

    Public Shared Function RootUniqueIDs(cache As FolderCache.Cache, sUniqueID As String) As List(Of String)
      Dim sType As String = ""
      Dim iRootId As Integer
      ' The ID is parsed into a type and a numeric root ID. The returned UniqueID comes from the
      ' cached root, not from the input string.
      If AccFolderUniqueID.ParseRootUniqueID(sUniqueID, sType, iRootId) Then
        Dim root = FolderCacheFindEx.FindRoot(cache, sType, iRootId)
        If root IsNot Nothing Then
          Return New List(Of String) From {
            root.UniqueID
          }
        End If
      End If
      Return Nothing
    End Function

    Private Shared Function FolderUniqueIDs(cache As FolderCache.Cache, sUniqueID As String) As List(Of String)
      Dim lRoot As FolderCache.RootItem = Nothing
      ' FindFolder fills lRoot by reference, so the result is the two-step chain [root, folder].
      Dim lFolder As FolderCache.FolderItem = FolderCacheFindEx.FindFolder(cache, sUniqueID, lRoot)
      If lFolder IsNot Nothing Then
        Return New List(Of String) From {
          lRoot.UniqueID,
          lFolder.UniqueID
        }
      End If
      Return Nothing
    End Function

    Private Shared Function ListUniqueIDs(cache As FolderCache.Cache, sUniqueID As String) As List(Of String)
      Dim lRoot As FolderCache.RootItem = Nothing
      Dim lFolder As FolderCache.FolderItem = Nothing
      Dim lList As FolderCache.ListItem = FolderCacheFindEx.FindList(cache, sUniqueID, lRoot, lFolder)
      If lList IsNot Nothing Then
        ' The chain string begins with the separator and lists parent lists before the list
        ' itself.
        Dim sList As String = AllListUniqueIDs(lFolder.Lists, lList.ListID)
        If Not String.IsNullOrWhiteSpace(sList) Then
          If sList.Contains(sep) Then
            Dim lls = New List(Of String) From {
              lRoot.UniqueID,
              lFolder.UniqueID
            }
            ' RemoveEmptyEntries drops the empty piece before the leading separator. For example,
            ' "!P!C" gives [root, folder, P, C].
            lls.AddRange(sList.Split({sep}, StringSplitOptions.RemoveEmptyEntries).ToList())
            Return lls
          Else
            Return New List(Of String) From {
              lRoot.UniqueID,
              lFolder.UniqueID,
              sList
            }
          End If
        End If
      End If
      Return Nothing
    End Function

    ''' <summary> ParentListID before ListID </summary>
    Private Shared Function AllListUniqueIDs(lists As List(Of ListItem), sListID As String) As String
      Dim sc As String = ""
      ' Parents are searched by ListID only among the same folder's lists, while the output uses
      ' UniqueID. The recursion stops at a list whose ParentListID is not a valid non-null GUID.
      Dim lList As FolderCache.ListItem = lists.Find(Function(p As FolderCache.ListItem) p.ListID = sListID)
      If lList IsNot Nothing Then
        If AccGuidHelper.IsValidGuidAndNotNullGuid(lList.ParentListID, "B") Then
          sc = AllListUniqueIDs(lists, lList.ParentListID)
        End If
        ' Each level appends its own UniqueID after its ancestors. A parent P with child C
        ' therefore yields "!P!C", and a list that is not found contributes "".
        sc = sc & sep & lList.UniqueID
      End If
      Return sc
    End Function

  End Class

End Namespace
