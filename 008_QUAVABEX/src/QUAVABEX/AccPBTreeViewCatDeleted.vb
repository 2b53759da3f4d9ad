' Fills a TreeView with categories, including deleted ones, from a deleted-category list result.
' Items whose parent ID equals the fixed root ID become root nodes keyed by their CatID. Every
' other item waits in a side list until a recursive walk finds a node whose Name equals its parent
' ID and nests it there. A placed child is marked by clearing its parent ID, and a shared counter
' triggers pruning of marked items so later scans cover fewer entries.
Namespace QUAVABEX
Module AccPBTreeViewCatDeleted

    Private Const msAccCatClearSelection As String = " (clear the selection)"

    'Some categories may not be loaded. Track & ensure they do get added.
    Private miAddedCount As Integer
    ''' <summary>
    ''' Once more than this many children have been placed since the last prune, the side list is
    ''' rebuilt from unplaced items only. For example, the 301st placement triggers a rebuild at the
    ''' next check.
    ''' </summary>
    Private Const miAddedCount_Limit As Integer = 300

    Public Sub LoadTreeviewCatDeletedNet(CatDeleted As DorvaZa.CatCache.DeletedListResult, tvCats As TreeView)

        On Error Resume Next

        With tvCats
            .BeginUpdate()
            .Nodes.Clear()
            myLoadCats(tvCats, CatDeleted)

            If .Nodes.Count > 0 Then
                ' Selects the first child of the first root. If that root has no children the
                ' selection is Nothing and nothing is scrolled into view.
                .SelectedNode = .Nodes.Item(0).FirstNode
                If .SelectedNode IsNot Nothing Then
                    .SelectedNode.EnsureVisible()
                End If
            End If

            .Sort()
            .EndUpdate()
        End With
    End Sub


    Private Sub myLoadCats(tvCats As TreeView, CatDeleted As DorvaZa.CatCache.DeletedListResult)

        On Error GoTo L0
        Dim colTVChildren As Generic.List(Of myCatDeletedItem) = Nothing
        Dim sCatKey As String = ""
        Dim bHadChild As Boolean = False

        If CatDeleted?.CatList?.Count > 0 Then
            Dim nodRoot As TreeNodeCollection = tvCats.Nodes
            colTVChildren = New Generic.List(Of myCatDeletedItem)

            For Each I As DorvaZa.CatCache.DeletedItem In CatDeleted.CatList
                If I.ParentCatID = "{00000000-0000-0000-0000-000000000000}" Then
                    sCatKey = I.Name
                    If I.IsDeleted Then 'Mark as deleted item
                        ' Deleted items show as the name followed by the deletion date, converted
                        ' from UTC to local time, in short date form.
                        sCatKey &= " (deleted " & I.DeleteUTCDate.ToLocalTime.ToShortDateString & ")"
                    End If
                    nodRoot.Add(I.CatID, sCatKey)
                Else
                    bHadChild = True 'Have child cats to deal with
                    sCatKey = I.Name
                    If I.IsDeleted Then 'Mark as deleted item
                        sCatKey &= " (deleted " & I.DeleteUTCDate.ToLocalTime.ToShortDateString & ")"
                    End If
                    colTVChildren.Add(New myCatDeletedItem(I.CatID, I.ParentCatID, sCatKey))
                End If
            Next I

            If nodRoot.Count > 0 Then
                'Have child categories; need to nest properly
                If bHadChild Then
                    miAddedCount = 0
                    ' Deeper levels are reached by the recursion, since each newly added node is
                    ' itself searched. Items whose parent never appears in the tree are not added
                    ' at all.
                    For Each nodCat As TreeNode In tvCats.Nodes
                        'Do a recursive load of the children of each of the root cats
                        myLoadCatChildren(nodCat, colTVChildren)

                        'Clean up so we don't go infinetly long when only a few cats are left!
                        If miAddedCount > miAddedCount_Limit Then
                            miAddedCount = 0
                            Dim colNewChildren As New Generic.List(Of myCatDeletedItem)
                            Dim lChildrenCount As Integer = colTVChildren.Count - 1
                            For J As Integer = 0 To lChildrenCount
                                Dim cChild1 As myCatDeletedItem = colTVChildren(J)
                                If cChild1.PCid IsNot Nothing Then
                                    colNewChildren.Add(cChild1)
                                End If
                            Next
                            colTVChildren = colNewChildren
                        End If
                    Next
                End If
            End If
        End If
        Exit Sub

L0:
        Resume Next
    End Sub


    ''' <summary>
    ''' Both parameters are ByRef so a prune inside the recursion replaces the caller's list as
    ''' well, keeping every level on the same shrunken list.
    ''' </summary>
    Private Sub myLoadCatChildren(ByRef nodParent As TreeNode, ByRef lstChildren As Generic.List(Of myCatDeletedItem))

        On Error GoTo L0
        Dim sCatKey As String = nodParent.Name
        Dim nodCats As TreeNodeCollection = nodParent.Nodes
        Dim bAdded As Boolean = False

        For Each ccChild1 As myCatDeletedItem In lstChildren
            With ccChild1
                If .PCid IsNot Nothing Then
                    If .PCid.Equals(sCatKey) Then
                        nodCats.Add(.Cid, .Text)
                        bAdded = True
                        ' Clearing the parent ID marks the item as placed, so no later scan adds
                        ' it again and the next prune drops it.
                        .PCid = Nothing
                        miAddedCount += 1
                    End If
                End If
            End With
        Next

        If bAdded Then
            For Each nodCat As TreeNode In nodCats
                If miAddedCount > miAddedCount_Limit Then
                    miAddedCount = 0
                    Dim colNewChildren As New Generic.List(Of myCatDeletedItem)
                    Dim lChildrenCount As Integer = lstChildren.Count - 1
                    For J As Integer = 0 To lChildrenCount
                        Dim cChild1 As myCatDeletedItem = lstChildren(J)
                        If cChild1.PCid IsNot Nothing Then
                            colNewChildren.Add(cChild1)
                        End If
                    Next
                    lstChildren = colNewChildren
                End If
                ' Recurses into each new child node with the possibly pruned list, so
                ' grandchildren are matched against that node's Name, which is its CatID.
                myLoadCatChildren(nodCat, lstChildren)
            Next
        End If
        Exit Sub

L0:
        Resume Next
    End Sub


    Private Class myCatDeletedItem
        Public Cid As String
        Public PCid As String
        Public Text As String
        Public Sub New(sCid As String, sPCid As String, sText As String)
            Cid = sCid
            PCid = sPCid
            Text = sText
        End Sub
    End Class
End Module
End Namespace
