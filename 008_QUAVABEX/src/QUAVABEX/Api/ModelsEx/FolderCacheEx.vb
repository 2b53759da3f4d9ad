' Helpers that read and rewrite per-folder flags in a DorvaZa folder cache: two mailing-list
' flags, two key-folder flags, plus a flattening of every item ID. Each method walks the cache's
' Roots, then each root's Folders, so flags are only read or changed on folder-level items, never
' on roots or lists. Getters collect the UniqueID or FolderID of flagged folders, Clear methods
' reset one flag everywhere, and Set methods make one flag True for exactly the folders whose
' UniqueID is in a given list. The classes keep no state; each call works on the cache passed in
' and changes its FolderItem objects in place.
Option Explicit On
Option Strict On
Option Infer Off

Imports DorvaZa.FolderCache

Namespace QUAVABEX.Api.ModelsEx
Public NotInheritable Class FolderCacheMailingListsEx

  ''' <summary>
  ''' Private constructor keeps the class from being instantiated; all members are Shared.
  ''' </summary>
  Private Sub New()
  End Sub

  ''' <summary>
  ''' Returns UniqueIDs of folders with IsMailingListUser set, in root order then folder order, with
  ''' duplicates kept. A cache with roots but no flagged folder yields an empty list, while a null
  ''' cache or null or empty Roots yields Nothing, so callers must check for both.
  ''' </summary>
  Public Shared Function GetUserUniqueIDs(ByVal fc As Cache) As Generic.List(Of String)
    ' When fc or Roots is null, Count is a null Integer?, so the comparison becomes Nothing and If
    ' treats it as False, taking the Nothing branch.
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        ' Roots with null or empty Folders are skipped rather than throwing.
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsMailingListUser) Then
              ids.Add(f.UniqueID)
            End If
          Next
        End If
      Next
      Return ids
    End If

    Return Nothing
  End Function

  ''' <summary>
  ''' Same walk as GetUserUniqueIDs, filtering on IsMailingListCompany.
  ''' </summary>
  Public Shared Function GetCompanyUniqueIDs(ByVal fc As Cache) As Generic.List(Of String)
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsMailingListCompany) Then
              ids.Add(f.UniqueID)
            End If
          Next
        End If
      Next
      Return ids
    End If

    Return Nothing
  End Function

  ''' <summary>
  ''' Same filter as GetUserUniqueIDs but collects FolderID, so the two lists line up item for item.
  ''' </summary>
  Public Shared Function GetUserFolderIDs(ByVal fc As Cache) As Generic.List(Of String)
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsMailingListUser) Then
              ids.Add(f.FolderID)
            End If
          Next
        End If
      Next
      Return ids
    End If

    Return Nothing
  End Function

  ''' <summary>
  ''' Company counterpart of GetUserFolderIDs, in the same order as GetCompanyUniqueIDs.
  ''' </summary>
  Public Shared Function GetCompanyFolderIDs(ByVal fc As Cache) As Generic.List(Of String)
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsMailingListCompany) Then
              ids.Add(f.FolderID)
            End If
          Next
        End If
      Next
      Return ids
    End If

    Return Nothing
  End Function


  ''' <summary>
  ''' Sets IsMailingListUser to False on every folder. Returns True only if at least one flag was
  ''' actually switched, so callers can skip saving an unchanged cache. A null or rootless cache
  ''' returns False.
  ''' </summary>
  Public Shared Function ClearIsMailingListUser(ByVal fc As Cache) As Boolean
    Dim fChanged As Boolean
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsMailingListUser) Then
              f.IsMailingListUser = False
              fChanged = True
            End If
          Next
        End If
      Next
    End If

    Return fChanged
  End Function

  ''' <summary>
  ''' Company counterpart of ClearIsMailingListUser, with the same change-tracking result.
  ''' </summary>
  Public Shared Function ClearIsMailingListCompany(ByVal fc As Cache) As Boolean
    Dim fChanged As Boolean
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsMailingListCompany) Then
              f.IsMailingListCompany = False
              fChanged = True
            End If
          Next
        End If
      Next
    End If

    Return fChanged
  End Function

  ''' <summary>
  ''' Makes the given IDs the complete set of user mailing-list folders: matching folders become
  ''' True and all others False, and the result tells whether any flag changed. Example: IDs {"ab"}
  ''' with folders "AB" (False) and "cd" (True) leaves them True and False, returning True.
  ''' </summary>
  Public Shared Function SetIsMailingListUser(ByVal fc As Cache, ByVal sUniqueIDs As Generic.List(Of String)) As Boolean
    If (fc?.Roots?.Count > 0) Then
      ' A null or empty ID list means no folder is a member, so the work is handed to
      ' ClearIsMailingListUser.
      If (sUniqueIDs?.Count > 0) Then
        Dim fChanged As Boolean
        For Each rt As RootItem In fc.Roots
          If (rt.Folders?.Count > 0) Then
            For Each f As FolderItem In rt.Folders
              ' Matching is ordinal and case-insensitive. Find returns the matched string, so only
              ' a miss gives Nothing. Equals is called on f.UniqueID, so each folder needs a
              ' non-null UniqueID. Find scans linearly, so the pass costs folders times IDs
              ' comparisons.
              Dim fIsMailingListUser As Boolean = (sUniqueIDs.Find(Function(p As String) f.UniqueID.Equals(p, StringComparison.OrdinalIgnoreCase)) IsNot Nothing)
              ' Only flags that differ are written, which keeps fChanged False when the cache
              ' already matches the list.
              If (fIsMailingListUser <> f.IsMailingListUser) Then
                f.IsMailingListUser = fIsMailingListUser
                fChanged = True
              End If
            Next
          End If
        Next
        Return fChanged
      End If

      Return ClearIsMailingListUser(fc)
    End If

    ' A null or rootless cache has nothing to change.
    Return False
  End Function

  ''' <summary>
  ''' Company counterpart of SetIsMailingListUser, with the same replace-all and empty-list-clears
  ''' rules.
  ''' </summary>
  Public Shared Function SetIsMailingListCompany(ByVal fc As Cache, ByVal sUniqueIDs As Generic.List(Of String)) As Boolean
    If (fc?.Roots?.Count > 0) Then
      If (sUniqueIDs?.Count > 0) Then
        Dim fChanged As Boolean
        For Each rt As RootItem In fc.Roots
          If (rt.Folders?.Count > 0) Then
            For Each f As FolderItem In rt.Folders
              Dim fIsMailingListCompany As Boolean = (sUniqueIDs.Find(Function(p As String) f.UniqueID.Equals(p, StringComparison.OrdinalIgnoreCase)) IsNot Nothing)
              If (fIsMailingListCompany <> f.IsMailingListCompany) Then
                f.IsMailingListCompany = fIsMailingListCompany
                fChanged = True
              End If
            Next
          End If
        Next
        Return fChanged
      End If

      Return ClearIsMailingListCompany(fc)
    End If

    Return False
  End Function

End Class


Public NotInheritable Class FolderCacheToListEx

  Private Sub New()
  End Sub

  ''' <summary>
  ''' Flattens every root, folder and list UniqueID in pre-order: each root, then each of its
  ''' folders, each followed by that folder's lists. Example: root R with folder F holding L1 and L2
  ''' gives R, F, L1, L2.
  ''' </summary>
  Public Shared Function UniqueIDs(ByVal fc As Cache) As Generic.List(Of String)
    ' Any exception during the walk, such as a null entry in one of the collections, is swallowed,
    ' and Nothing is returned. That is the same result as a cache without roots.
    Try
      If (fc?.Roots?.Count > 0) Then
        Dim ids As New Generic.List(Of String)
        For Each rt As RootItem In fc.Roots
          ids.Add(rt.UniqueID)
          If (rt.Folders?.Count > 0) Then
            For Each f As FolderItem In rt.Folders
              ids.Add(f.UniqueID)
              If (f.Lists?.Count > 0) Then
                For Each l As ListItem In f.Lists
                  ids.Add(l.UniqueID)
                Next
              End If
            Next
          End If
        Next
        Return ids
      End If
    Catch
    End Try

    Return Nothing
  End Function

End Class


''' <summary>
''' Mirror of FolderCacheMailingListsEx that reads and writes IsKeyFolderUser and
''' IsKeyFolderCompany, with the same null, ordering and change-tracking rules.
''' </summary>
Public NotInheritable Class FolderCacheKeyFoldersEx

  Private Sub New()
  End Sub

  ''' <summary>
  ''' A null cache or no roots gives Nothing; roots without flagged folders give an empty list.
  ''' </summary>
  Public Shared Function GetUserUniqueIDs(ByVal fc As Cache) As Generic.List(Of String)
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsKeyFolderUser) Then
              ids.Add(f.UniqueID)
            End If
          Next
        End If
      Next
      Return ids
    End If

    Return Nothing
  End Function

  Public Shared Function GetCompanyUniqueIDs(ByVal fc As Cache) As Generic.List(Of String)
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsKeyFolderCompany) Then
              ids.Add(f.UniqueID)
            End If
          Next
        End If
      Next
      Return ids
    End If

    Return Nothing
  End Function

  ''' <summary>
  ''' Collects FolderID in the same order GetUserUniqueIDs uses for UniqueID.
  ''' </summary>
  Public Shared Function GetUserFolderIDs(ByVal fc As Cache) As Generic.List(Of String)
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsKeyFolderUser) Then
              ids.Add(f.FolderID)
            End If
          Next
        End If
      Next
      Return ids
    End If

    Return Nothing
  End Function

  Public Shared Function GetCompanyFolderIDs(ByVal fc As Cache) As Generic.List(Of String)
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsKeyFolderCompany) Then
              ids.Add(f.FolderID)
            End If
          Next
        End If
      Next
      Return ids
    End If

    Return Nothing
  End Function


  ''' <summary>
  ''' Returns True only when at least one IsKeyFolderUser flag was switched off.
  ''' </summary>
  Public Shared Function ClearIsKeyFolderUser(ByVal fc As Cache) As Boolean
    Dim fChanged As Boolean
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsKeyFolderUser) Then
              f.IsKeyFolderUser = False
              fChanged = True
            End If
          Next
        End If
      Next
    End If

    Return fChanged
  End Function

  Public Shared Function ClearIsKeyFolderCompany(ByVal fc As Cache) As Boolean
    Dim fChanged As Boolean
    If (fc?.Roots?.Count > 0) Then
      Dim ids As New Generic.List(Of String)
      For Each rt As RootItem In fc.Roots
        If (rt.Folders?.Count > 0) Then
          For Each f As FolderItem In rt.Folders
            If (f.IsKeyFolderCompany) Then
              f.IsKeyFolderCompany = False
              fChanged = True
            End If
          Next
        End If
      Next
    End If

    Return fChanged
  End Function

  ''' <summary>
  ''' Replaces the key-folder user set: listed UniqueIDs, matched case-insensitively, become True
  ''' and the rest False. A null or empty list clears them all.
  ''' </summary>
  Public Shared Function SetIsKeyFolderUser(ByVal fc As Cache, ByVal sUniqueIDs As Generic.List(Of String)) As Boolean
    If (fc?.Roots?.Count > 0) Then
      If (sUniqueIDs?.Count > 0) Then
        Dim fChanged As Boolean
        For Each rt As RootItem In fc.Roots
          If (rt.Folders?.Count > 0) Then
            For Each f As FolderItem In rt.Folders
              Dim fIsKeyFolderUser As Boolean = (sUniqueIDs.Find(Function(p As String) f.UniqueID.Equals(p, StringComparison.OrdinalIgnoreCase)) IsNot Nothing)
              If (fIsKeyFolderUser <> f.IsKeyFolderUser) Then
                f.IsKeyFolderUser = fIsKeyFolderUser
                fChanged = True
              End If
            Next
          End If
        Next
        Return fChanged
      End If

      ' An empty ID list falls back to clearing, so the returned change flag comes from
      ' ClearIsKeyFolderUser.
      Return ClearIsKeyFolderUser(fc)
    End If

    Return False
  End Function

  ''' <summary>
  ''' Company counterpart of SetIsKeyFolderUser.
  ''' </summary>
  Public Shared Function SetIsKeyFolderCompany(ByVal fc As Cache, ByVal sUniqueIDs As Generic.List(Of String)) As Boolean
    If (fc?.Roots?.Count > 0) Then
      If (sUniqueIDs?.Count > 0) Then
        Dim fChanged As Boolean
        For Each rt As RootItem In fc.Roots
          If (rt.Folders?.Count > 0) Then
            For Each f As FolderItem In rt.Folders
              Dim fIsKeyFolderCompany As Boolean = (sUniqueIDs.Find(Function(p As String) f.UniqueID.Equals(p, StringComparison.OrdinalIgnoreCase)) IsNot Nothing)
              If (fIsKeyFolderCompany <> f.IsKeyFolderCompany) Then
                f.IsKeyFolderCompany = fIsKeyFolderCompany
                fChanged = True
              End If
            Next
          End If
        Next
        Return fChanged
      End If

      Return ClearIsKeyFolderCompany(fc)
    End If

    ' False when the cache has no roots.
    Return False
  End Function

End Class


End Namespace
