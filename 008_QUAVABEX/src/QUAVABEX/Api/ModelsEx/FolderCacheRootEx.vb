Imports DorvaZa
Imports DorvaZa.FolderCache
Imports QUAVABEX.Api.Models

Namespace QUAVABEX.Api.ModelsEx
    ''' <summary>
    ''' Root lookups over the folder cache. A null cache or one with no roots gives Nothing.
    ''' Single-root lookups return the first match in Roots order, so later roots with the same flag
    ''' are never returned. The per-user lookups compare UserID ordinally and ignore case. The
    ''' any-user variants test own and proxy roots in one pass, so whichever matching root comes
    ''' first in Roots wins.
    ''' </summary>
    Public NotInheritable Class FolderCacheRootEx

        Private Sub New()
        End Sub

        ' all contacts
        Public Shared Function AllContacts(cache As FolderCache.Cache) As RootItem

            ' cache filled ?
            If cache?.Roots?.Count > 0 Then
                ' loop roots
                For Each f As RootItem In cache.Roots
                    ' all contacts found ?
                    If f.IsAllContacts Then
                        ' return
                        Return f
                    End If
                Next
            End If
            ' unable to find
            Return Nothing

        End Function

        ' my phonebook
        Public Shared Function MyPhoneBook(cache As FolderCache.Cache) As RootItem

            ' cache filled ?
            If cache?.Roots?.Count > 0 Then
                ' loop roots
                For Each f As RootItem In cache.Roots
                    ' my phonebook found ?
                    If f.IsMyPB Then
                        ' return
                        Return f
                    End If
                Next
            End If
            ' unable to find
            Return Nothing

        End Function

        ' my folders
        Public Shared Function MyFolders(cache As FolderCache.Cache) As RootItem

            ' cache filled ?
            If cache?.Roots?.Count > 0 Then
                ' loop roots
                For Each f As RootItem In cache.Roots
                    ' my folders found ?
                    If f.IsMyFolders Then
                        ' return
                        Return f
                    End If
                Next
            End If
            ' unable to find
            Return Nothing

        End Function

        ' my proxy phonebooks
        Public Shared Function MyProxyPhoneBooks(cache As FolderCache.Cache) As List(Of RootItem)

            ' cache filled ?
            If cache?.Roots?.Count > 0 Then
                ' loop roots
                Dim lst As List(Of RootItem) = Nothing
                ' Unlike the Format methods, a non-empty cache with no proxy phone book gives
                ' Nothing, not an empty list. Callers must check for Nothing before reading Count.
                For Each f As RootItem In cache.Roots
                    ' my proxy phonebook found ?
                    If f.IsProxyPB Then
                        ' The list is created on the first match only. That is what makes a result
                        ' with no matches Nothing.
                        If lst Is Nothing Then
                            lst = New List(Of RootItem)
                        End If
                        ' add
                        lst.Add(f)
                    End If
                Next
                ' return
                Return lst
            End If
            ' unable to find
            Return Nothing

        End Function

        ' my proxy folders
        Public Shared Function MyProxyFolders(cache As FolderCache.Cache) As List(Of RootItem)

            ' cache filled ?
            If cache?.Roots?.Count > 0 Then
                ' loop roots
                Dim lst As List(Of RootItem) = Nothing
                ' Same contract as MyProxyPhoneBooks. Nothing means no proxy folder roots, and
                ' every returned list holds at least one root.
                For Each f As RootItem In cache.Roots
                    ' my proxy folder found ?
                    If f.IsProxyFolders Then
                        If lst Is Nothing Then
                            lst = New List(Of RootItem)
                        End If
                        ' add
                        lst.Add(f)
                    End If
                Next
                ' return
                Return lst
            End If
            ' unable to find
            Return Nothing

        End Function

        ' my proxy phonebook by userid
        Public Shared Function MyProxyPhoneBook(cache As FolderCache.Cache, userID As String) As RootItem

            ' cache filled ?
            If cache?.Roots?.Count > 0 Then
                ' loop roots
                For Each f As RootItem In cache.Roots
                    ' my proxy phonebook for user found ?
                    If f.IsProxyPB AndAlso
                        f.UserID.Equals(userID, StringComparison.OrdinalIgnoreCase) Then
                        ' return
                        Return f
                    End If
                Next
            End If
            ' unable to find
            Return Nothing

        End Function

        ' my proxy folder by userid
        Public Shared Function MyProxyFolder(cache As FolderCache.Cache, userID As String) As RootItem

            ' cache filled ?
            If cache?.Roots?.Count > 0 Then
                ' loop roots
                For Each f As RootItem In cache.Roots
                    ' my proxy folder for user found ?
                    If f.IsProxyFolders AndAlso
                        f.UserID.Equals(userID, StringComparison.OrdinalIgnoreCase) Then
                        ' return
                        Return f
                    End If
                Next
            End If
            ' unable to find
            Return Nothing

        End Function

        ' my any user phonebook by userid
        Public Shared Function MyAnyUserPhoneBook(cache As FolderCache.Cache, userID As String) As RootItem

            ' cache filled ?
            If cache?.Roots?.Count > 0 Then
                ' loop roots
                For Each f As RootItem In cache.Roots
                    ' proxy/my phobebook found ?
                    If f.IsProxyPB OrElse f.IsMyPB Then
                        ' check userid
                        If f.UserID.Equals(userID, StringComparison.OrdinalIgnoreCase) Then
                            ' return
                            Return f
                        End If
                    End If
                Next
            End If
            ' unable to find
            Return Nothing

        End Function

        ' my any user folder by userid
        Public Shared Function MyAnyUserFolder(cache As FolderCache.Cache, userID As String) As RootItem

            ' cache filled ?
            If cache?.Roots?.Count > 0 Then
                ' loop roots
                For Each f As RootItem In cache.Roots
                    ' proxy/my folder found ?
                    If f.IsProxyFolders OrElse f.IsMyFolders Then
                        ' check userid
                        If f.UserID.Equals(userID, StringComparison.OrdinalIgnoreCase) Then
                            ' return
                            Return f
                        End If
                    End If
                Next
            End If
            ' unable to find
            Return Nothing

        End Function

        ' shared folders
        Public Shared Function SharedFolders(cache As FolderCache.Cache) As RootItem

            ' cache filled ?
            If cache?.Roots?.Count > 0 Then
                ' loop roots
                For Each f As RootItem In cache.Roots
                    ' shared folders found ?
                    If f.IsSharedFolders Then
                        ' return
                        Return f
                    End If
                Next
            End If
            ' unable to find
            Return Nothing

        End Function

        ' public folders
        Public Shared Function PublicFolders(cache As FolderCache.Cache) As RootItem

            ' cache filled ?
            If cache?.Roots?.Count > 0 Then
                ' loop roots
                For Each f As RootItem In cache.Roots
                    ' public folders found ?
                    If f.IsPublicFolders Then
                        ' return
                        Return f
                    End If
                Next
            End If
            ' unable to find
            Return Nothing

        End Function

    End Class
End Namespace
