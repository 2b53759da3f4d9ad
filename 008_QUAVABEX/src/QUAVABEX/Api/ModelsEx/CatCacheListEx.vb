Imports DorvaZa.CatCache

Namespace QUAVABEX.Api.ModelsEx
Public NotInheritable Class CatCacheListEx
    Private Sub New()
    End Sub
    ''' <summary>
    ''' If indent form return only the value to indent the catname
    ''' </summary>
    Public Shared Function FormatFullName(CatCache As CacheListResult, sCatID As String, Optional bIndentForm As Boolean = False, Optional sIndentValue As String = "      ", Optional iIndentLevel As Integer = 0, Optional sSubCatSeparator As String = "\") As String
        ' Recurses up ParentCatID. With Top at top level, Mid under Top and Leaf under Mid, Leaf
        ' gives "Top\Mid\Leaf". In indent form Leaf gives two copies of sIndentValue followed by
        ' "Leaf", and Top gives just "Top".
        Dim cat As CacheItem
        Dim base As String
        Dim prefix As String

        base = "" ' return empty string if no catcache
        Try
            ' A null cache or list compares as Nothing, which If treats as false, so an empty
            ' string is returned.
            If CatCache?.CatList?.Count > 0 Then
                cat = CatCache.CatList.Find(Function(p) p.CatID = sCatID)
                If cat IsNot Nothing Then
                    base = cat.Name
                    If Not cat.ParentCatID.Equals("{00000000-0000-0000-0000-000000000000}") Then
                        prefix = FormatFullName(CatCache, cat.ParentCatID, bIndentForm, sIndentValue, iIndentLevel + 1, sSubCatSeparator)
                        ' If a parent is missing from the list, the prefix is empty and the name
                        ' comes back without its branch.
                        If Not String.IsNullOrEmpty(prefix) Then
                            If bIndentForm Then
                                If iIndentLevel > 0 Then
                                    ' indent catname with sIndentValue
                                    base = prefix & sIndentValue
                                Else
                                    base = prefix & base
                                End If
                            Else
                                ' add CatParent\ branch to CatName (only if a sub category)
                                base = prefix & sSubCatSeparator & base
                            End If
                        End If
                    ElseIf bIndentForm AndAlso iIndentLevel > 0 Then
                        ' catparent was root, but since we have an indent compare by iIndentLevel greater then zero means SubCatname was found, if so then indent the subcatname
                        base = sIndentValue
                    End If
                End If
            End If
        Catch
        End Try
        Return base
    End Function
    Public Shared Function FindCat(CatCache As CacheListResult, sCatID As String) As CacheItem
        Try
            If CatCache?.CatList?.Count > 0 Then
                Return CatCache.CatList.Find(Function(p) p.CatID = sCatID)
            End If
        Catch
        End Try
        Return Nothing
    End Function
    Public Shared Function FindRootCat(catcache As CacheListResult, sCatID As String) As CacheItem
        Dim cat As CacheItem
        Dim i As Integer
        Try
            If catcache?.CatList?.Count > 0 Then
                cat = catcache.CatList.Find(Function(p) p.CatID = sCatID)

                ' i starts at 0, so at most 40 parent steps are taken. A longer chain, or a parent
                ' missing from the list, ends with Nothing below.
                While cat IsNot Nothing AndAlso cat.ParentCatID <> "{00000000-0000-0000-0000-000000000000}" AndAlso i < 40  ' this is prevention to infinite loop which a programming error or corrupt cache could be the cause of
                    cat = catcache.CatList.Find(Function(p) p.CatID = cat.ParentCatID)
                    i += 1
                End While

                ' A category that is already top level is returned as is.
                If cat?.ParentCatID = "{00000000-0000-0000-0000-000000000000}" Then
                    Return cat
                End If
            End If
        Catch
        End Try
        Return Nothing
    End Function
End Class
End Namespace
