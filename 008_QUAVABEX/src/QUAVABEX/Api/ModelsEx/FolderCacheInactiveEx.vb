' Reads, clears and sets the inactive flag on the roots of a folder cache and on their folders;
' lists are not visited. SetInactive makes the flags match an ID list, and falls back to
' GetInactiveIDs and ClearAllInactive when that list is empty. All three work on the cache in
' place and do nothing when the cache or its Roots is null or empty.
Imports System.IO
Imports System.Security.AccessControl
Imports DorvaZa
Imports DorvaZa.FolderCache

Namespace QUAVABEX.Api.ModelsEx

  ''' <summary> InactiveIDs read from / written to configuration file </summary>
  Public NotInheritable Class FolderCacheInactiveEx

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Each root comes before its folders in the result, in cache order. Without roots the result
    ''' is Nothing, but roots with no inactive items give an empty list.
    ''' </summary>
    Public Shared Function GetInactiveIDs(fc As FolderCache.Cache) As List(Of String)
      If fc?.Roots?.Count > 0 Then
        Dim lInactiveIDs As New List(Of String)
        For Each lRoot In fc.Roots
          If lRoot.IsInactive Then lInactiveIDs.Add(lRoot.UniqueID)
          If lRoot.Folders?.Count > 0 Then
            For Each lFolder In lRoot.Folders
              If lFolder.IsInactive Then lInactiveIDs.Add(lFolder.UniqueID)
            Next
          End If
        Next

        Return lInactiveIDs
      End If
      Return Nothing
    End Function

    Public Shared Function ClearAllInactive(fc As FolderCache.Cache) As Boolean
      If fc?.Roots?.Count > 0 Then
        Dim lInactiveIDs As New List(Of String)
        For Each lRoot In fc.Roots
          If lRoot.IsInactive Then lRoot.IsInactive = False
          If lRoot.Folders?.Count > 0 Then
            For Each lFolder In lRoot.Folders
              If lFolder.IsInactive Then lFolder.IsInactive = False
            Next
          End If
        Next

      End If
      Return False
    End Function

    Public Shared Function SetInactive(fc As FolderCache.Cache, ids As List(Of String)) As Boolean
      If fc?.Roots?.Count > 0 Then
        Dim lExceptionThrown As Boolean = False

        If ids?.Count > 0 Then
          'set only these inactive, set active all others
          For Each lRoot In fc.Roots
            ' An item ends up inactive exactly when its UniqueID is in ids, compared ignoring
            ' case. lExceptionThrown turns True on any flag change, so the result tells whether
            ' anything changed. For example, ids {"abc"} with an active root "ABC" makes that root
            ' inactive and returns True.
            Dim lIsInactive As Boolean = ids.Find(Function(p) lRoot.UniqueID.Equals(p, StringComparison.OrdinalIgnoreCase)) IsNot Nothing
            If lRoot.IsInactive <> lIsInactive Then
              lRoot.IsInactive = lIsInactive
              lExceptionThrown = True
            End If
            If lRoot.Folders?.Count > 0 Then
              For Each lFolder In lRoot.Folders
                lIsInactive = ids.Find(Function(p) lFolder.UniqueID.Equals(p, StringComparison.OrdinalIgnoreCase)) IsNot Nothing
                If lFolder.IsInactive <> lIsInactive Then
                  lFolder.IsInactive = lIsInactive
                  lExceptionThrown = True
                End If
              Next
            End If
          Next

          Return lExceptionThrown

        Else
          'clear all inactive
          Dim lHadInactive As Boolean = GetInactiveIDs(fc).Count > 0
          ' The count is taken before clearing, so the result is True only if some flag was
          ' actually switched off.
          ClearAllInactive(fc)
          Return lHadInactive

        End If

      End If
      Return False
    End Function

  End Class

End Namespace
