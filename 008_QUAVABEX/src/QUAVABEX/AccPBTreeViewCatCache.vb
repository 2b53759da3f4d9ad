#If NETWINFORMS Then
Namespace QUAVABEX
Module AccPBTreeViewCatCache
    Const msAccCatClearSelection As String = " (clear the selection)"
    ''' <summary>
    ''' This is module-level and shared across calls. It counts nodes added since the last reset,
    ''' not nesting depth.
    ''' </summary>
    Private miAddedCount As Integer
    Const miAddedCount_Limit As Integer = 300

    Private Class myCatCacheItem
        Public Cid, PCid, Text As String

        Public Sub New(sCid As String, sPCid As String, sText As String)
            Cid = sCid
            PCid = sPCid
            Text = sText
        End Sub


    End Class

    ''' <summary>
    ''' Deze vult een treeview met de beschikbare DAL of Blueprint Catalogi 
    ''' </summary>
    ''' <param name="CatCache"></param>
    ''' <param name="tvCats"></param>
    ''' <param name="bLeaveInvisible"></param>
    ''' <param name="bIncludeClearSelectionOption"></param>
    ''' <param name="bCanModifyContentsOnly"></param>
    Public Sub LoadTreeviewCatCacheNet(CatCache As DorvaZa.CatCache.CacheListResult, tvCats As TreeView, Optional bLeaveInvisible As Boolean = False, Optional bIncludeClearSelectionOption As Boolean = False, Optional bCanModifyContentsOnly As Boolean = False)
        ' Resume Next lets EndUpdate run even if loading fails, so the control never stays frozen.
        On Error Resume Next

        With tvCats
            .BeginUpdate()
            .Nodes.Clear()

            'De treeview is een boom met takken, dus om de boomstam eerst te plaatsen, en de takken er aan te hangen beter te laten sorteren bij evt insert    (blueprinten maken in en boomstammen altijd onder degene kunnen bevestigen. Als tak kunnen er alleen blueprint worden aangehangen)
            myLoadCats(tvCats, CatCache, bCanModifyContentsOnly)

            If bIncludeClearSelectionOption Then
                .Nodes.Add("{00000000-0000-0000-0000-000000000000}", msAccCatClearSelection)
                .SelectedNode = .Nodes("{00000000-0000-0000-0000-000000000000}")

            ElseIf .Nodes.Count > 0 Then
                ' FirstNode is Nothing when the first root has no children, so nothing is
                ' selected.
                .SelectedNode = .Nodes.Item(0).FirstNode
                If Not .SelectedNode Is Nothing Then .SelectedNode.EnsureVisible()
            End If

            .Sort()
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' Zorg dat de catogeieen kunnen worden weergegeven
    ''' </summary>
    ''' <param name="tvCats"></param>
    ''' <param name="CatCache"></param>
    ''' <param name="bCanModifyContentsOnly"></param>
    Private Sub myLoadCats(tvCats As TreeView, CatCache As DorvaZa.CatCache.CacheListResult, bCanModifyContentsOnly As Boolean)
        Dim bAddedCatLoadUnder As Boolean
        On Error GoTo E_Exit

        Dim lstUnds As List(Of myCatCacheItem) = Nothing
        Dim sTitle As String = ""

        Dim cnt As Integer? = CatCache?.CatList?.Count
        ' A missing cache, a missing list or an empty list all leave the tree empty.
        If (cnt > 0) = True Then

            'Eerst de stammen toevoegen....................
            Dim MST As TreeNodeCollection = tvCats.Nodes
            lstUnds = New List(Of myCatCacheItem)

            'eerst eventuele parents nodes toevoegen aan de hoofdcatalogus van het Catalogus Cache bestand
            For Each Cat As DorvaZa.CatCache.CacheItem In CatCache.CatList
                If Cat.ParentCatID = "{00000000-0000-0000-0000-000000000000}" Then
                    ' The edit filter applies only to roots. Children of a hidden root are never
                    ' shown, because they are only attached under nodes that already exist.
                    If Not bCanModifyContentsOnly OrElse Cat.CanEditLink Then
                        sTitle = Cat.Name
                        If (Cat.IsDeleted = True) Then
                            sTitle += " (deleted)"
                        End If

                        'Die hebben geen parent dus worden ze zo toegevoegd
                        MST.Add(Cat.CatID, sTitle)
                    End If
                Else
                    bAddedCatLoadUnder = True
                    sTitle = Cat.Name
                    If (Cat.IsDeleted = True) Then
                        sTitle += " (deleted)"
                    End If

                    lstUnds.Add(New myCatCacheItem(Cat.CatID, Cat.ParentCatID, sTitle))
                End If
            Next

            ' With no roots there is nothing to hang children on, so all sub-catalogues are
            ' dropped.
            If MST.Count > 0 Then
                'dan de mogelijk overgebleven subnodes eraan plakken.........
                If bAddedCatLoadUnder Then
                    'dan de mogelijk overgebleven subnodes eraan plakken.........
                    miAddedCount = 0
                    ' At this point tvCats.Nodes holds only the roots, because the clear-selection
                    ' node is added after myLoadCats returns.
                    For Each nod As TreeNode In tvCats.Nodes
                        'verwijder gelijk de pCid zodat die niet nog een keer genomen kan worden..
                        myLoadCatChildren(nod, lstUnds)

                        If miAddedCount > miAddedCount_Limit Then
                            'in het geval dat de gebruiker een verouderd Catalogus Cache bestand gebruikt zouden er ongeveer een paar dingetjes niet gevonden kunnen worden (stack overflow)
                            'dit wordt in ieder geval voorkomen.
                            miAddedCount = 0
                            'verwijder alle items die niet meer geldig hebben
                            Dim lst As New List(Of myCatCacheItem)
                            For n As Integer = 0 To lstUnds.Count - 1
                                If lstUnds.Item(n).PCid IsNot Nothing Then
                                    lst.Add(lstUnds.Item(n))
                                End If
                            Next

                            lstUnds = lst
                        End If
                    Next
                End If
            End If

        End If

        Exit Sub
E_Exit:
        Resume Next
    End Sub

    ''' <summary>
    ''' Vult treeview layer per layer ...
    ''' </summary>
    ''' <param name="nodParent"></param>
    ''' <param name="lstChildren"></param>
    Private Sub myLoadCatChildren(ByRef nodParent As TreeNode, ByRef lstChildren As List(Of myCatCacheItem))
        Dim bAddedCatChildren As Boolean
        On Error GoTo E_Exit

        Dim nodL As TreeNode
        Dim MST1 As TreeNodeCollection
        Dim sCatCid As String = nodParent.Name

        MST1 = nodParent.Nodes

        For Each Cat As myCatCacheItem In lstChildren
            With Cat
                If .PCid IsNot Nothing AndAlso .PCid.Equals(sCatCid) Then
                    MST1.Add(.Cid, .Text)
                    bAddedCatChildren = True
                    ' Clearing PCid marks the item as placed so no later parent can attach it
                    ' again. This works because myCatCacheItem is a class, so the change sticks on
                    ' the list item.
                    .PCid = Nothing
                    miAddedCount += 1
                End If
            End With
        Next

        If bAddedCatChildren Then
            'nu de subnodes weer aanroepen..
            For Each nodL In MST1
                ' After more than miAddedCount_Limit additions, the list is shrunk to the items
                ' not yet placed and the count restarts. Because lstChildren is ByRef, the shorter
                ' list also replaces the caller's list.
                If miAddedCount > miAddedCount_Limit Then
                    miAddedCount = 0
                    'verwijder alle items die niet meer geldig hebben
                    Dim lst As New List(Of myCatCacheItem)
                    For n As Integer = 0 To lstChildren.Count - 1
                        If lstChildren.Item(n).PCid IsNot Nothing Then
                            lst.Add(lstChildren.Item(n))
                        End If
                    Next

                    lstChildren = lst
                End If

                myLoadCatChildren(nodL, lstChildren)
            Next
        End If

        Exit Sub
E_Exit:   'Als het Catalogus Cache bestand verouderd is kunnen de Categorieen dubbel bestaan; dan is het noodzakelijk om een nieuw Catalogus Cache bestand te gebruiken of dat te verversen.
        ' Resume Next skips only the failing statement, so one bad item does not stop the rest of
        ' the tree from loading.
        Resume Next
    End Sub
End Module
End Namespace
#End If
