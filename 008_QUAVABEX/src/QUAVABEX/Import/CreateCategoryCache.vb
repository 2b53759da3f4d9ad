' Builds a tree of the categories named by the imported contacts, matches it level by level
' against the categories already on the server, and creates the ones that are missing. CreateCache
' drives the work. AddRootCats and AddSubCats merge every contact's category paths into
' CategoryCache by name, ignoring case. SetIDs then walks that tree, asks the server for each
' level's children, and either fills in IDs or marks nodes new. CreateNewCats creates the new
' nodes top-down, so each child gets its parent's ID. All steps share CategoryCache,
' ErrorDescription and CreatedCategories on the instance, and each returns 0 or the first nonzero
' code, which stops the walk.
Imports DorvaZa.ContactImport
Namespace QUAVABEX.Import
    ''' <summary>
    ''' One node of the category tree. CatID and ParentCatID stay empty until SetIDs matches the
    ''' node to a server category or CreateNewCats creates it.
    ''' </summary>
    Public Class CategoryCacheItem
        Public Property CatName As String = ""
        Public Property CatID As String = ""
        Public Property ParentCatID As String = ""
        ''' <summary>
        ''' Set True only by SetIDs, when the node matched an existing server category. SetIDs
        ''' searches a node's children on the server only when this is set.
        ''' </summary>
        Public Property CanAddContacts As Boolean
        ''' <summary>
        ''' Marks the nodes CreateNewCats must create. It is set on any node with no server match at
        ''' its level and on all of that node's descendants, because their parent does not yet exist
        ''' on the server.
        ''' </summary>
        Public Property IsNewCat As Boolean
        ''' <summary>
        ''' Stays Nothing until AddSubCats adds a first child, so every walker checks for Nothing or
        ''' uses ?.Count.
        ''' </summary>
        Public Property SubCats As List(Of CategoryCacheItem)
    End Class
    Public Class CreateCategoryCache
        Public Property ErrorDescription As String = ""
        Public Property CreatedCategories As Boolean
        Public Property CategoryCache As List(Of CategoryCacheItem)
        ''' <summary>
        ''' Resets the result state first so one instance can be reused. Returns 0 when there are no
        ''' contacts or no categories, -46 with the exception text on an unexpected error, or else
        ''' the code from SetIDs or CreateNewCats. Without the Category_Modify right it returns
        ''' SetIDs's result, and nodes marked new keep no IDs.
        ''' </summary>
        Public Function CreateCache(contacts As List(Of ImportContact)) As Integer
            Try
                ErrorDescription = ""
                CreatedCategories = False
                CategoryCache = New List(Of CategoryCacheItem)()
                If contacts?.Count > 0 Then
                    For Each contact As ImportContact In contacts
                        If contact.Cats?.Count > 0 Then
                            AddRootCats(contact.Cats)
                        End If
                    Next
                End If
                If CategoryCache.Count > 0 Then

                    ' Passing Nothing as the parent asks the server for the top-level categories.
                    Dim iret As Integer = SetIDs(Nothing, CategoryCache)
                    If iret = 0 AndAlso gPBUserRights.Category_Modify Then
                        iret = CreateNewCats(CategoryCache)
                    End If
                    Return iret
                End If
            Catch ex As Exception
                ErrorDescription = ex.ToString()
                Return -46
            End Try
            Return 0
        End Function
        ''' <summary>
        ''' Merges one contact's top-level categories into CategoryCache by name, ignoring case.
        ''' "Clients" from one contact and "clients" from another share one node, which keeps the
        ''' first spelling, and each category's children are merged under that node.
        ''' </summary>
        Private Sub AddRootCats(cats As List(Of ImportCat))
            For Each impCat As ImportCat In cats
                Dim cat As CategoryCacheItem
                ' This empty-cache branch gives the same result as a Find that returns Nothing.
                If CategoryCache.Count = 0 Then
                    cat = New CategoryCacheItem()
                    cat.CatName = impCat.CatName
                    CategoryCache.Add(cat)
                Else
                    cat = CategoryCache.Find(Function(p) p.CatName.Equals(impCat.CatName, StringComparison.OrdinalIgnoreCase))
                    If cat Is Nothing Then
                        cat = New CategoryCacheItem()
                        cat.CatName = impCat.CatName
                        CategoryCache.Add(cat)
                    End If
                End If
                If impCat.SubCats?.Count > 0 Then
                    AddSubCats(cat, impCat.SubCats)
                End If
            Next
        End Sub
        ''' <summary>
        ''' Performs the same merge one level down, to any depth the import tree has. Names are
        ''' unique only among siblings, so "Leads" under two different parents stays two nodes.
        ''' </summary>
        Private Sub AddSubCats(cat As CategoryCacheItem, cats As List(Of ImportCat))
            If cat.SubCats Is Nothing Then
                cat.SubCats = New List(Of CategoryCacheItem)()
            End If
            For Each impCat As ImportCat In cats
                Dim newCat As CategoryCacheItem
                If cat.SubCats.Count = 0 Then
                    newCat = New CategoryCacheItem()
                    newCat.CatName = impCat.CatName
                    cat.SubCats.Add(newCat)
                Else
                    newCat = cat.SubCats.Find(Function(p) p.CatName.Equals(impCat.CatName, StringComparison.OrdinalIgnoreCase))
                    If newCat Is Nothing Then
                        newCat = New CategoryCacheItem()
                        newCat.CatName = impCat.CatName
                        cat.SubCats.Add(newCat)
                    End If
                End If
                If impCat.SubCats?.Count > 0 Then
                    AddSubCats(newCat, impCat.SubCats)
                End If
            Next
        End Sub
        ''' <summary>
        ''' Fetches the server's children of sParentCatID and pairs them with cache nodes by name,
        ''' ignoring case. A matched node takes the server IDs and is searched again one level down,
        ''' while an unmatched node is marked new along with its whole subtree. Returns -101 on HTTP
        ''' failure, -102 when permission is denied, -46 on an exception and 0 otherwise, and
        ''' returns the first nonzero code from any level at once.
        ''' </summary>
        Private Function SetIDs(sParentCatID As String, cache As List(Of CategoryCacheItem)) As Integer
            Try
                If cache?.Count > 0 Then
                    Dim cacheItems As List(Of DorvaZa.CatCache.CacheItem) = Nothing

                    Dim getChildrenRequest As DorvaZa.CatCache.GetChildrenRequest = New DorvaZa.CatCache.GetChildrenRequest() With {
                        .aid = ApiCredentials.gApiAid,
                        .sid = ApiCredentials.gApiSid,
                        .tzid = TimeZoneInfo.Local.Id,
                        .ParentCatID = sParentCatID
                    }
                    Dim cacheGetChildren As OaApiClient.CatCache.GetChildren = New OaApiClient.CatCache.GetChildren(ApiHttpClient.gApiHttpClient)
                    Dim iret = cacheGetChildren.DoAction(getChildrenRequest)
                    If iret <> 0 Then
                        ErrorDescription = cacheGetChildren.HttpError.Message
                        Return -101
                    End If
                    Dim getChildrenResult As DorvaZa.CatCache.GetChildrenResult = cacheGetChildren.ResultObject
                    If getChildrenResult.PermissionDenied Then
                        ErrorDescription = "You don't have permission to the categories."
                        Return -102
                    End If
                    cacheItems = getChildrenResult.CatList
                    ' When the server returns no list, neither loop runs, so nodes at this level
                    ' end up neither matched nor marked new.
                    If cacheItems IsNot Nothing Then
                        For Each cacheItem As DorvaZa.CatCache.CacheItem In cacheItems
                            ' Only nodes without a valid brace-format GUID are candidates. If the
                            ' server lists two categories named "Clients", the first takes the
                            ' node and the second is skipped, so it cannot overwrite that ID.
                            Dim cat As CategoryCacheItem = cache.Find(Function(p) p.CatName.Equals(cacheItem.Name, StringComparison.OrdinalIgnoreCase) AndAlso Not AccGuidHelper.IsValidGuidAndNotNullGuid(p.CatID, "B"))
                            If cat IsNot Nothing Then
                                cat.ParentCatID = cacheItem.ParentCatID
                                cat.CatID = cacheItem.CatID
                                cat.CanAddContacts = True
                            End If
                        Next
                        For Each cat As CategoryCacheItem In cache
                            If cat.CanAddContacts Then
                                Dim iret2 = SetIDs(cat.CatID, cat.SubCats)
                                If iret2 <> 0 Then
                                    Return iret2
                                End If
                            Else
                                cat.IsNewCat = True
                                SetSubCatsToNew(cat.SubCats)
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                ErrorDescription = ex.ToString()
                Return -46
            End Try
            Return 0
        End Function
        ''' <summary>
        ''' Marks a whole subtree new, and does nothing for Nothing or an empty list.
        ''' </summary>
        Private Sub SetSubCatsToNew(cats As List(Of CategoryCacheItem))
            If cats?.Count > 0 Then
                For Each cat As CategoryCacheItem In cats
                    cat.IsNewCat = True
                    SetSubCatsToNew(cat.SubCats)
                Next
            End If
        End Sub
        ''' <summary>
        ''' Creates every node marked new, depth first and parent before children, so each child
        ''' request carries the CatID just returned for its parent. Existing nodes are walked too,
        ''' which places new children under existing categories. It stops at the first failure;
        ''' categories created before it stay created, and CreatedCategories stays True.
        ''' </summary>
        Private Function CreateNewCats(cache As List(Of CategoryCacheItem), Optional parentCatID As String = Nothing, Optional ownerUid As String = Nothing, Optional CatAccess As DorvaZa.Constants.Cat.CatAccess_Enum = DorvaZa.Constants.Cat.CatAccess_Enum.AccessPublic) As Integer
            Try
                If cache?.Count > 0 Then
                    ' Only the top call has no parent ID (VB's = also treats an empty string as
                    ' Nothing here). That call uses the null GUID as the parent and fixes the
                    ' owner and access, which pass unchanged to every lower level, so all created
                    ' categories get the API user as owner and public access.
                    If parentCatID = Nothing Then
                        parentCatID = "{00000000-0000-0000-0000-000000000000}"
                        ownerUid = ApiCredentials.gApiUid
                        CatAccess = DorvaZa.Constants.Cat.CatAccess_Enum.AccessPublic
                    End If
                    For Each cat As CategoryCacheItem In cache
                        If cat.IsNewCat Then

                            Dim createRequest As DorvaZa.Cat.CreateRequest = New DorvaZa.Cat.CreateRequest() With {
                                .aid = ApiCredentials.gApiAid,
                                .sid = ApiCredentials.gApiSid,
                                .tzid = TimeZoneInfo.Local.Id,
                                .ParentCatID = parentCatID,
                                .Name = cat.CatName,
                                .OwnerUid = ownerUid,
                                .IsAccessOwner = CatAccess = DorvaZa.Constants.Cat.CatAccess_Enum.AccessOwner,
                                .IsAccessProxy = CatAccess = DorvaZa.Constants.Cat.CatAccess_Enum.AccessProxy,
                                .IsAccessPublicReadOnly = CatAccess = DorvaZa.Constants.Cat.CatAccess_Enum.AccessPublicReadOnly
                            }
                            Dim createCat As OaApiClient.Cat.Create = New OaApiClient.Cat.Create(ApiHttpClient.gApiHttpClient)
                            Dim iret = createCat.DoAction(createRequest)
                            If iret <> 0 Then
                                ErrorDescription = createCat.HttpError.Message
                                Return -101
                            End If
                            Dim createResult As DorvaZa.Cat.CreateResult = CType(createCat.ResultObject, DorvaZa.Cat.CreateResult)
                            If createResult.PermissionDenied Then
                                ErrorDescription = "You don't have permission to create the category."
                                Return -102
                            End If
                            CreatedCategories = True
                            cat.ParentCatID = createResult.ParentCatID
                            cat.CatID = createResult.CatID
                        End If
                        ' Runs for every node, new or not, so new subcategories of an existing
                        ' category are still created.
                        Dim iret2 = CreateNewCats(cat.SubCats, cat.CatID, ownerUid, CatAccess)
                        If iret2 <> 0 Then
                            Return iret2
                        End If
                    Next
                End If
            Catch ex As Exception
                ErrorDescription = ex.ToString()
                Return -46
            End Try
            Return 0
        End Function
    End Class
End Namespace
