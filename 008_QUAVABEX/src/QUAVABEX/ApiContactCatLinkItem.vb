' Cleans and filters category link items in place. CleanList walks a list and hands each item to
' CleanItem, which trims CatID, Name and ParentCatID and turns null or whitespace-only values into
' empty strings, while ClearItem blanks all three. ItemsByParentCatID picks the direct children of
' one category, which ApiContactDataValue uses to build category name lists.
Option Compare Binary
Option Explicit On
Option Infer On
Option Strict On

Imports DorvaZa.Contact


Namespace QUAVABEX

Public NotInheritable Class ApiContactCatLinkItem
    ''' <summary>
    ''' ByRef lets a Nothing list come back to the caller as a new empty list; items already in the
    ''' list are cleaned where they are.
    ''' </summary>
    Public Shared Sub CleanList(ByRef lst As List(Of CatLinkItem))
        If lst Is Nothing Then
            lst = New List(Of CatLinkItem)
        Else
            If lst.Count > 0 Then
                For Each item In lst
                    CleanItem(item)
                Next
            End If
        End If
    End Sub

    Public Shared Sub CleanItem(obj As CatLinkItem)
        On Error Resume Next
        If obj Is Nothing Then
            ClearItem(obj)
        Else
            If Not String.IsNullOrWhiteSpace(obj.CatID) Then
                obj.CatID = obj.CatID.Trim()
            Else
                obj.CatID = ""
            End If

            If Not String.IsNullOrWhiteSpace(obj.Name) Then
                obj.Name = obj.Name.Trim()
            Else
                obj.Name = ""
            End If

            If Not String.IsNullOrWhiteSpace(obj.ParentCatID) Then
                obj.ParentCatID = obj.ParentCatID.Trim()
            Else
                obj.ParentCatID = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' ByRef lets a Nothing argument come back as a new item; all three fields end as empty strings
    ''' either way.
    ''' </summary>
    Public Shared Sub ClearItem(ByRef obj As CatLinkItem)
        On Error Resume Next
        If obj Is Nothing Then
            obj = New CatLinkItem
        End If

        obj.CatID = ""
        obj.Name = ""
        obj.ParentCatID = ""
    End Sub

    ''' <summary>
    ''' The match uses VB string equality under Option Compare Binary, so it is case-sensitive and
    ''' treats Nothing and "" as equal. Returns Nothing, not an empty list, when the input is empty
    ''' or nothing matches, so callers must test for Nothing.
    ''' </summary>
    Public Shared Function ItemsByParentCatID(lst As List(Of CatLinkItem), sParentCatID As String) As List(Of CatLinkItem)
        Dim lstfound As List(Of CatLinkItem) = Nothing

        If lst?.Count > 0 Then
            For Each item In lst
                If item.ParentCatID = sParentCatID Then
                    If lstfound Is Nothing Then
                        lstfound = New List(Of CatLinkItem)
                    End If
                    lstfound.Add(item)
                End If
            Next
        End If

        Return lstfound
    End Function

End Class

End Namespace
