' Shows keys as checkable items grouped under folder nodes in a tree, drawing each check state as
' a state-image key instead of the built-in checkboxes. A node counts as checked or unchecked only
' when its StateImageKey equals msCheckOn or msCheckOff, the pair that myUpdateCheckboxImages
' picks from the style flags. Callers add, set, clear and remove entries by key and read them back
' through GetKeys or GetKeyList. Space-bar presses and clicks just left of a node's text toggle
' it, then pass through myUserCheckChange, which can propagate the change before raising
' UserCheckChange. Nodes keep the key string they were given, so changing style after adding nodes
' needs UpdateCheckboxImages to re-key them.
Namespace QUAVABEX.CYVEVEXControls
''' <summary>
''' Carries a user toggle: bValue is the new checked state and sKey the toggled node's Name; the
''' constructor only reads its ByRef arguments into the fields.
''' </summary>
<System.Runtime.InteropServices.ProgId("UserCheckChangedEventArgs_NET.UserCheckChangedEventArgs")> _
Public NotInheritable Class UserCheckChangedEventArgs
    Inherits System.EventArgs
    Public bValue As Boolean
    Public sKey As String
    Public Sub New(ByRef bValue As Boolean, ByRef sKey As String)
        Me.bValue = bValue
        Me.sKey = sKey
    End Sub
End Class

Public Class cyvevexTreeViewKeyFolders
    Inherits TreeView
    '---USE GENERIC TREE TO DISPLAY INPUT KEYS IN STRUCTURED TREE---
    '---PARENTS ARE ALWAYS TWO LEVELS DEEP--> SO SHALL BE THE KEY---
    '---THIS IMPLIES PARENTS MUST BE "FOLDERS" CONTAINING CHILDREN---
    Private WithEvents mTreeView As System.Windows.Forms.TreeView

    ''' <summary>
    ''' Images for top-level folder nodes; because these keys match neither msCheckOn nor
    ''' msCheckOff, such nodes are skipped by key reading and click toggling, while the space bar
    ''' expands or collapses them.
    ''' </summary>
    Const imgkey_FolderClose As String = "FolderClose"
    Const imgkey_FolderOpen As String = "FolderOpen"

    ''' <summary>
    ''' Names looked up in the StateImageList assigned in the constructor, so each must exist there
    ''' to be drawn.
    ''' </summary>
    Const imgkey_CheckOff As String = "CheckOff"
    Const imgkey_CheckOn As String = "CheckOn"
    Const imgkey_FolderOff As String = "FolderOff"
    Const imgkey_FolderOn As String = "FolderOn"
    Const imgkey_FolderOnBlue As String = "FolderOnBlue"
    Const imgkey_FolderOnRed As String = "FolderOnRed"

    ''' <summary>
    ''' Current on/off key pair; every check test compares a node's StateImageKey to these strings.
    ''' </summary>
    Dim msCheckOn As String
    Dim msCheckOff As String
    ''' <summary>
    ''' Setting any of the four style flags True clears the other three, but setting one False
    ''' selects nothing else, so all four can be False, which myUpdateCheckboxImages treats as the
    ''' CheckOn/CheckOff style.
    ''' </summary>
    Dim mbCheckboxIsFolder As Boolean
    Dim mbCheckboxIsFolderBlue As Boolean
    Dim mbCheckboxIsFolderRed As Boolean
    Dim mbCheckboxIsGreen As Boolean
    Public Event UserCheckChange(ByVal Sender As Object, ByVal e As UserCheckChangedEventArgs)
    ''' <summary>
    ''' Set True in the constructor; when False, keyboard and click toggles and UpdateCheckboxImages
    ''' do nothing.
    ''' </summary>
    Dim mbCheckboxEnabled As Boolean

    ''' <summary>
    ''' mTreeView points at this control itself, so the WithEvents handlers below receive its own
    ''' KeyPress and NodeMouseClick events. Defaults are folder style, propagation on and toggling
    ''' enabled.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        mTreeView = Me
        mTreeView.StateImageList = ImageList1
        mTreeView.HotTracking = True
        mbCheckboxIsFolder = True
        Me.msCheckOn = cyvevexTreeViewKeyFolders.imgkey_FolderOn
        Me.msCheckOff = cyvevexTreeViewKeyFolders.imgkey_FolderOff
        Me.mbPropagateCheckboxes = True
        Me.mbCheckboxEnabled = True
    End Sub

    Public Property CheckboxIsFolder() As Boolean
        Get
            CheckboxIsFolder = Me.mbCheckboxIsFolder
        End Get
        Set(ByVal Value As Boolean)
            ' Only a change to True refreshes the key pair; turning the flag off leaves msCheckOn
            ' and msCheckOff as they were until another style is switched on.
            If Me.mbCheckboxIsFolder <> Value Then
                Me.mbCheckboxIsFolder = Value
                If Value Then
                    Me.mbCheckboxIsFolderBlue = False
                    Me.mbCheckboxIsFolderRed = False
                    Me.mbCheckboxIsGreen = False
                    Me.myUpdateCheckboxImages()
                End If
            End If
        End Set
    End Property
    Public Property CheckboxIsFolderBlue() As Boolean
        Get
            CheckboxIsFolderBlue = Me.mbCheckboxIsFolderBlue
        End Get
        Set(ByVal Value As Boolean)
            If Me.mbCheckboxIsFolderBlue <> Value Then
                Me.mbCheckboxIsFolderBlue = Value
                If Value Then
                    Me.mbCheckboxIsFolder = False
                    Me.mbCheckboxIsFolderRed = False
                    Me.mbCheckboxIsGreen = False
                    Me.myUpdateCheckboxImages()
                End If
            End If
        End Set
    End Property
    Public Property CheckboxIsFolderRed() As Boolean
        Get
            CheckboxIsFolderRed = Me.mbCheckboxIsFolderRed
        End Get
        Set(ByVal Value As Boolean)
            If Me.mbCheckboxIsFolderRed <> Value Then
                Me.mbCheckboxIsFolderRed = Value
                If Value Then
                    Me.mbCheckboxIsFolder = False
                    Me.mbCheckboxIsFolderBlue = False
                    Me.mbCheckboxIsGreen = False
                    Me.myUpdateCheckboxImages()
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' With all folder flags cleared, myUpdateCheckboxImages falls to its last branch and uses
    ''' CheckOn/CheckOff.
    ''' </summary>
    Public Property CheckboxIsGreen() As Boolean
        Get
            CheckboxIsGreen = Me.mbCheckboxIsGreen
        End Get
        Set(ByVal Value As Boolean)
            If Me.mbCheckboxIsGreen <> Value Then
                Me.mbCheckboxIsGreen = Value
                If Value Then
                    Me.mbCheckboxIsFolder = False
                    Me.mbCheckboxIsFolderBlue = False
                    Me.mbCheckboxIsFolderRed = False
                    Me.myUpdateCheckboxImages()
                End If
            End If
        End Set
    End Property

    Private mbPropagateCheckboxes As Boolean
    ''' <summary>
    ''' Read only by myUserCheckChange, so it affects user toggles and not SetCheckboxValue or
    ''' ClearAllCheckboxes.
    ''' </summary>
    Public Property PropagateCheckboxes() As Boolean
        Get
            PropagateCheckboxes = Me.mbPropagateCheckboxes
        End Get
        Set(ByVal Value As Boolean)
            Me.mbPropagateCheckboxes = Value
        End Set
    End Property

    ''' <summary>
    ''' Recomputes only the key pair and leaves existing nodes untouched. Flags are tested in the
    ''' order Folder, Blue, Red; the three folder styles share FolderOff as their off key.
    ''' </summary>
    Sub myUpdateCheckboxImages()
        On Error Resume Next
        If Me.mbCheckboxIsFolder Then
            Me.msCheckOn = cyvevexTreeViewKeyFolders.imgkey_FolderOn
            Me.msCheckOff = cyvevexTreeViewKeyFolders.imgkey_FolderOff
        ElseIf Me.mbCheckboxIsFolderBlue Then
            Me.msCheckOn = cyvevexTreeViewKeyFolders.imgkey_FolderOnBlue
            Me.msCheckOff = cyvevexTreeViewKeyFolders.imgkey_FolderOff
        ElseIf Me.mbCheckboxIsFolderRed Then
            Me.msCheckOn = cyvevexTreeViewKeyFolders.imgkey_FolderOnRed
            Me.msCheckOff = cyvevexTreeViewKeyFolders.imgkey_FolderOff
        Else    'assume checkbox is green/red selector
            Me.msCheckOn = cyvevexTreeViewKeyFolders.imgkey_CheckOn
            Me.msCheckOff = cyvevexTreeViewKeyFolders.imgkey_CheckOff
        End If
    End Sub
    ''' <summary>
    ''' Re-keys every node to the current pair. A key containing "OFF" in any case becomes
    ''' msCheckOff and any other key becomes msCheckOn, so CheckOff becomes FolderOff, and a
    ''' top-level node keyed FolderClose (no "OFF") becomes the on image.
    ''' </summary>
    Sub UpdateCheckboxImages()
        On Error Resume Next
        If Me.mbCheckboxEnabled = False Then
            Exit Sub
        End If
        Me.myUpdateCheckboxImages()
        For Each oNode As TreeNode In mTreeView.Nodes
            If oNode.StateImageKey.ToUpper.Contains("OFF") Then
                oNode.StateImageKey = Me.msCheckOff
            Else
                oNode.StateImageKey = Me.msCheckOn
            End If
            Me.myUpdateChildren(oNode)
        Next
    End Sub
    ''' <summary>
    ''' Applies the same OFF/ON rule depth first to every descendant of uParentNode.
    ''' </summary>
    Sub myUpdateChildren(ByVal uParentNode As TreeNode)
        For Each oNode As TreeNode In uParentNode.Nodes()
            If oNode.StateImageKey.ToUpper.Contains("OFF") Then
                oNode.StateImageKey = Me.msCheckOff
            Else
                oNode.StateImageKey = Me.msCheckOn
            End If
            Me.myUpdateChildren(oNode)
        Next
    End Sub
    ''' <summary>
    ''' Adds one leaf under a parent found by key, creating the parent as a top-level folder if
    ''' needed; an empty string in any argument makes it return without adding.
    ''' </summary>
    Sub AddCheckbox(ByVal sParentDesc As String, ByVal sParentKey As String, ByVal sItemDesc As String, ByVal sItemKey As String, Optional ByVal bChecked As Boolean = False)
        On Error Resume Next
        If sParentDesc.Length = 0 Then Exit Sub
        If sParentKey.Length = 0 Then Exit Sub
        If sItemDesc.Length = 0 Then Exit Sub
        If sItemKey.Length = 0 Then Exit Sub
        Dim nodParent As TreeNode = Nothing
        ' Find searches the whole tree by Name, so sParentKey may match a node at any depth, and
        ' the first match is used as the parent.
        Dim ftnods As TreeNode() = mTreeView.Nodes.Find(key:=sParentKey, searchAllChildren:=True)
        If ftnods IsNot Nothing Then
            If ftnods.Length > 0 Then
                If ftnods.Count > 0 Then nodParent = ftnods(0)
            End If
        End If
        If nodParent Is Nothing Then
            nodParent = mTreeView.Nodes.Add(key:=sParentKey, text:=sParentDesc)
            ' New parents get the folder image, so they are not read as checkboxes.
            nodParent.StateImageKey = imgkey_FolderClose
        End If
        If nodParent IsNot Nothing Then
            ' A repeated item key adds a second node with the same Name; later lookups by key act
            ' on the first match Find returns.
            Dim nodChild As TreeNode = nodParent.Nodes.Add(key:=sItemKey, text:=sItemDesc)
            ' The leaf stores the key pair current at this moment; after a style change it no
            ' longer matches until UpdateCheckboxImages runs.
            If bChecked Then
                nodChild.StateImageKey = Me.msCheckOn
            Else
                nodChild.StateImageKey = Me.msCheckOff
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes the first node whose Name equals sKey and, when bRemoveEmptyParent is set, also
    ''' removes its parent if that parent is left with no children. Only one level is pruned:
    ''' removing X, the sole item in folder A, removes X and then A, but never A's parent. Any error
    ''' is swallowed.
    ''' </summary>
    Sub RemoveCheckbox(ByVal sKey As String, Optional ByVal bRemoveEmptyParent As Boolean = True)
        Try
            If sKey.Length > 0 Then
                Dim nodItem As TreeNode = Nothing
                Dim nodParent As TreeNode = Nothing
                Dim nodGrandParent As TreeNode = Nothing
                Dim ftnods As TreeNode() = Me.mTreeView.Nodes.Find(key:=sKey, searchAllChildren:=True)
                If ftnods IsNot Nothing Then
                    If ftnods.Length > 0 Then
                        If ftnods.Count > 0 Then
                            nodItem = ftnods(0)
                        End If
                    End If
                End If
                If nodItem IsNot Nothing Then
                    ' Parent and grandparent are captured before removal, because a removed node
                    ' no longer reports its Parent.
                    If bRemoveEmptyParent Then
                        If nodItem.Parent IsNot Nothing Then
                            nodParent = nodItem.Parent
                            If nodParent.Parent IsNot Nothing Then
                                nodGrandParent = nodParent.Parent
                            End If
                        End If
                    End If
                    ' A node is removed from the collection that owns it: the tree's root
                    ' collection for top-level nodes, otherwise its parent's child collection.
                    If nodItem.Parent Is Nothing Then
                        mTreeView.Nodes.RemoveByKey(key:=sKey)
                    Else
                        nodItem.Parent.Nodes.RemoveByKey(key:=sKey)
                    End If
                    nodItem = Nothing
                End If
                If nodParent IsNot Nothing Then
                    ' GetNodeCount(False) counts direct children only.
                    If nodParent.GetNodeCount(False) = 0 Then   'then remove parent if NO children
                        sKey = nodParent.Name
                        nodParent = Nothing
                        If nodGrandParent Is Nothing Then
                            mTreeView.Nodes.RemoveByKey(key:=sKey)
                        Else
                            nodGrandParent.Nodes.RemoveByKey(key:=sKey)
                        End If
                    End If
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Sets a state from code without propagating and without raising UserCheckChange. It re-keys
    ''' whatever node is found, folder nodes included; an unknown key changes nothing, and lookup
    ''' errors are swallowed.
    ''' </summary>
    Sub SetCheckboxValue(ByVal sKey As String, ByVal bChecked As Boolean)
        Try
            Dim ftnods As TreeNode() = Me.mTreeView.Nodes.Find(key:=sKey, searchAllChildren:=True)
            If ftnods IsNot Nothing Then
                If ftnods.Length > 0 Then
                    If ftnods.Count > 0 Then
                        Dim nodItem As TreeNode = ftnods(0)
                        If bChecked Then
                            If Not nodItem.StateImageKey = Me.msCheckOn Then nodItem.StateImageKey = Me.msCheckOn
                        Else
                            If Not nodItem.StateImageKey = Me.msCheckOff Then nodItem.StateImageKey = Me.msCheckOff
                        End If
                        nodItem = Nothing
                    End If
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Turns every on key off below the top level; top-level nodes themselves are not examined, and
    ''' no event is raised.
    ''' </summary>
    Sub ClearAllCheckboxes()
        On Error Resume Next
        For Each oNode As TreeNode In mTreeView.Nodes
            Me.myClear(oNode)
        Next
    End Sub
    ''' <summary>
    ''' Recurses depth first through all descendants; only nodes keyed msCheckOn change, so folder
    ''' images stay as they are.
    ''' </summary>
    Sub myClear(ByVal uParentNode As TreeNode)
        Try
            For Each oNode As TreeNode In uParentNode.Nodes()
                If oNode.StateImageKey = Me.msCheckOn Then oNode.StateImageKey = Me.msCheckOff
                Me.myClear(oNode)
            Next
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Returns how many nodes it expanded. When bWithCheckedOnly is set, a top-level node opens
    ''' only if one of its direct children is keyed msCheckOn, and otherwise collapses. Example:
    ''' folders A (one checked item) and B (none) with ExpandFolders(True, False, False) expands A,
    ''' collapses B and returns 1.
    ''' </summary>
    Function ExpandFolders(ByVal bWithCheckedOnly As Boolean, ByVal bExpandSubFolders As Boolean, ByVal bSubFoldersWithCheckedOnly As Boolean) As Integer
        On Error Resume Next
        Dim nExpanded As Integer
        Dim bExpand As Boolean
        For Each oNode As TreeNode In mTreeView.Nodes
            If bWithCheckedOnly Then
                bExpand = False
                For Each oSubNod As TreeNode In oNode.Nodes
                    If oSubNod.StateImageKey = Me.msCheckOn Then
                        bExpand = True
                        Exit For
                    End If
                Next
            Else    'must be all
                bExpand = True
            End If
            If bExpand Then
                oNode.Expand()
                nExpanded += 1
                If bExpandSubFolders Then
                    nExpanded += Me.myExpandSubs(oNode, bSubFoldersWithCheckedOnly)
                End If
            Else
                oNode.Collapse()
            End If
        Next
        If mTreeView.Nodes.Count > 0 Then
            ' Scrolls to the first child of the first top-level node; if that node has no children
            ' FirstNode is Nothing and the error is skipped.
            mTreeView.Nodes.Item(0).FirstNode.EnsureVisible()
        End If
        Return nExpanded
    End Function
    ''' <summary>
    ''' Same rule one level down; each expanded node counts 1 plus whatever its own descendants add,
    ''' and collapsed subtrees are not visited.
    ''' </summary>
    Private Function myExpandSubs(ByVal nod1 As TreeNode, ByVal bWithCheckedOnly As Boolean) As Integer
        On Error Resume Next
        Dim nExpanded As Integer
        Dim bExpand As Boolean
        For Each nod2 As TreeNode In nod1.Nodes
            If bWithCheckedOnly Then
                bExpand = False
                For Each nod3 As TreeNode In nod2.Nodes
                    If nod3.StateImageKey = Me.msCheckOn Then
                        bExpand = True
                        Exit For
                    End If
                Next
            Else    'must be all
                bExpand = True
            End If
            If bExpand Then
                nod2.Expand()
                nExpanded += 1 + Me.myExpandSubs(nod2, bWithCheckedOnly)
            Else
                nod2.Collapse()
            End If
        Next
        Return nExpanded
    End Function
    ''' <summary>
    ''' Expands the first child of the first top-level node, not the top-level node itself;
    ''' EnsureVisible opens its ancestors as needed.
    ''' </summary>
    Sub ExpandFirstFolder()
        On Error Resume Next
        If mTreeView.Nodes.Count > 0 Then
            Dim nod2 As TreeNode = mTreeView.Nodes.Item(0).FirstNode
            nod2.Expand()
            nod2.EnsureVisible()
        End If
    End Sub
    ''' <summary>
    ''' Matches top-level nodes by displayed Text, not by key, renames only the first match, and
    ''' leaves its Name unchanged.
    ''' </summary>
    Sub RenameFolder(ByVal sOldName As String, ByVal sNewName As String)
        Try
            For Each oNode As TreeNode In mTreeView.Nodes
                If oNode.Text = sOldName Then oNode.Text = sNewName : Exit For
            Next
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Returns 0 on success or -1 on the first error. lCount restarts at 0 and each match grows
    ''' sKeys by ReDim Preserve, so the array ends with exactly lCount entries; with no match sKeys
    ''' is returned as passed in. Top-level nodes are not tested, only their descendants.
    ''' </summary>
    Function GetKeys(ByRef lCount As Integer, ByRef sKeys() As String, Optional ByVal bGetCheckedKeys As Boolean = True) As Integer
        Dim vReturn As Integer
        On Error GoTo err
        lCount = 0
        For Each oNode As TreeNode In mTreeView.Nodes
            vReturn = Me.myGetKeys(oNode, lCount, sKeys, bGetCheckedKeys)
            If vReturn <> 0 Then Exit For
        Next
bye:
        On Error Resume Next
        GetKeys = vReturn
        Exit Function
err:
        vReturn = -1
        Resume bye
    End Function
    ''' <summary>
    ''' Walks every descendant depth first, adding matching Names in tree order and stopping at the
    ''' first nested failure.
    ''' </summary>
    Private Function myGetKeys(ByVal uParentNode As TreeNode, ByRef lCount As Integer, ByRef sKeys() As String, Optional ByVal bGetCheckedKeys As Boolean = True) As Integer
        Dim vReturn As Integer
        Dim bImageMatchesCheck As Boolean
        On Error GoTo err
        Dim sImage As String = ""
        Dim bImageIsCheck As Boolean
        For Each oNode As TreeNode In uParentNode.Nodes
            sImage = oNode.StateImageKey
            If sImage = Me.msCheckOn Then
                bImageMatchesCheck = True
                bImageIsCheck = True
            ElseIf sImage = Me.msCheckOff Then
                bImageMatchesCheck = False
                bImageIsCheck = True
            Else
                bImageIsCheck = False
            End If
            If bImageIsCheck Then
                ' Not (A Xor B) is true when A equals B: with bGetCheckedKeys True it picks nodes
                ' keyed msCheckOn, with False those keyed msCheckOff; nodes with any other key are
                ' never picked.
                If Not (bImageMatchesCheck Xor bGetCheckedKeys) Then
                    ReDim Preserve sKeys(lCount)
                    sKeys(lCount) = oNode.Name
                    lCount = lCount + 1
                End If
            End If
            vReturn = Me.myGetKeys(oNode, lCount, sKeys, bGetCheckedKeys)
            If vReturn <> 0 Then Exit For
        Next
bye:
        On Error Resume Next
        myGetKeys = vReturn
        Exit Function
err:
        vReturn = -1
        Resume bye
    End Function
    ''' <summary>
    ''' Returns Nothing for an empty tree but an empty list when nodes exist and none match, so
    ''' callers should test for both. A Nothing from the ?. chain makes the comparison Nothing,
    ''' which If treats as False.
    ''' </summary>
    Function GetKeyList(Optional ByVal bGetCheckedKeys As Boolean = True) As List(Of String)
        If mTreeView?.Nodes?.Count > 0 Then
            Dim lstKeys As New List(Of String)
            For Each oNode As TreeNode In mTreeView.Nodes
                Me.myGetKeyList(oNode, lstKeys, bGetCheckedKeys)
            Next
            Return lstKeys
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Same selection rule as myGetKeys, recursing through all descendants; errors here are not
    ''' caught.
    ''' </summary>
    Private Sub myGetKeyList(ByVal uParentNode As TreeNode, ByVal sKeys As List(Of String), Optional ByVal bGetCheckedKeys As Boolean = True)
        If uParentNode?.Nodes?.Count > 0 Then
            Dim sImage As String = ""
            Dim bImageMatchesCheck As Boolean
            Dim bImageIsCheck As Boolean
            For Each oNode As TreeNode In uParentNode.Nodes
                sImage = oNode.StateImageKey
                If sImage = Me.msCheckOn Then
                    bImageMatchesCheck = True
                    bImageIsCheck = True
                ElseIf sImage = Me.msCheckOff Then
                    bImageMatchesCheck = False
                    bImageIsCheck = True
                Else
                    bImageIsCheck = False
                End If
                If bImageIsCheck Then
                    If Not (bImageMatchesCheck Xor bGetCheckedKeys) Then
                        sKeys.Add(oNode.Name)
                    End If
                End If
                myGetKeyList(oNode, sKeys, bGetCheckedKeys)
            Next
        End If
    End Sub

    Private Sub mTreeView_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mTreeView.KeyPress
        '---INTECEPT ALL KEYPOESSES, ACT ON SPACE BAR ONLY---
        On Error Resume Next
        ' Space toggles the selected node's check, or expands or collapses a folder node;
        ' expansion works even when toggling is disabled.
        Dim KeyAscii As Integer = AscW(eventArgs.KeyChar)
        If KeyAscii = 32 Then       '---handle the space bar---
            KeyAscii = 0            '---set the keyascii to zero to kill the beep on native treeview---
            Dim bValue As Boolean
            Dim oNode As TreeNode = mTreeView.SelectedNode
            ' Nodes with any other key ignore the space bar, but KeyAscii is still zeroed, so the
            ' key press is marked handled.
            Select Case oNode.StateImageKey
                Case Me.msCheckOn
                    If Me.mbCheckboxEnabled Then
                        oNode.StateImageKey = Me.msCheckOff
                        bValue = False
                        Me.myUserCheckChange(mTreeView.SelectedNode, bValue)
                    End If
                Case Me.msCheckOff
                    If Me.mbCheckboxEnabled Then
                        oNode.StateImageKey = Me.msCheckOn
                        bValue = True
                        Me.myUserCheckChange(mTreeView.SelectedNode, bValue)
                    End If
                Case imgkey_FolderOpen, imgkey_FolderClose
                    '--collapse/expand with space bar--
                    bValue = Not oNode.IsExpanded
                    If bValue Then
                        oNode.Expand()
                    Else
                        oNode.Collapse()
                    End If
            End Select
            oNode = Nothing
        End If
        ' For other keys KeyChar is written back unchanged; for space the null character plus
        ' Handled stops default processing.
        eventArgs.KeyChar = Convert.ToChar(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' A click toggles only when it lands in the 16 pixels left of the node's text bounds, where
    ''' the state image is drawn. Example: with Bounds.X = 40, clicks at X 25 through 39 toggle; X
    ''' 24 or 40 do not. Nodes keyed with neither on nor off are left alone and raise no event.
    ''' </summary>
    Private Sub mTreeView_NodeClick(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles mTreeView.NodeMouseClick
        Dim bValue As Boolean
        Dim bChecked As Boolean
        Try
            If Me.mbCheckboxEnabled Then
                Dim oNod As TreeNode = e.Node   'comes from treeview so its clicked node already
                With oNod
                    If .Bounds.X - 16 < e.X Then
                        If e.X < .Bounds.X Then
                            '--click is on the checkbox--toggle checked state
                            If .StateImageKey = Me.msCheckOn Then
                                .StateImageKey = Me.msCheckOff
                                bValue = False
                                bChecked = True
                            ElseIf .StateImageKey = Me.msCheckOff Then
                                .StateImageKey = Me.msCheckOn
                                bValue = True
                                bChecked = True
                            End If
                            If bChecked Then Me.myUserCheckChange(oNod, bValue)
                        End If
                    End If
                End With        'with the node
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Propagation runs before the event is raised, so handlers see the tree already updated; only
    ''' the toggled node gets an event, not the nodes changed by propagation.
    ''' </summary>
    Private Sub myUserCheckChange(ByVal myNode As TreeNode, ByVal bValue As Boolean)
        On Error Resume Next
        Dim msKey As String = ""
        If Me.mbPropagateCheckboxes Then
            If bValue Then
                Me.CheckParent(myNode)
            Else
                Me.UncheckChildren(myNode)
            End If
        End If
        msKey = myNode.Name
        RaiseEvent UserCheckChange(Me, New UserCheckChangedEventArgs(bValue, msKey))
    End Sub
    ''' <summary>
    ''' Walks upward setting ancestors on, but only those that themselves have a parent, so
    ''' top-level folders keep their images. Example: in Top &gt; Mid &gt; Leaf, checking Leaf turns
    ''' Mid on and stops at Top; in a plain two-level tree nothing changes.
    ''' </summary>
    Private Sub CheckParent(ByVal myNode As TreeNode)
        On Error Resume Next
        Dim myParent As TreeNode = myNode.Parent
        If myParent IsNot Nothing Then
            If myParent.Parent IsNot Nothing Then
                '--Note, parent has to be "checkboxable"--
                myParent.StateImageKey = Me.msCheckOn
                Me.CheckParent(myParent)
            End If
        End If
    End Sub
    ''' <summary>
    ''' For any node below the top level, turns every descendant off depth first via FirstNode and
    ''' NextNode; called on a top-level node it changes nothing.
    ''' </summary>
    Private Sub UncheckChildren(ByVal myNode As TreeNode)
        On Error Resume Next
        If myNode.Parent IsNot Nothing Then
            '--Note.. parent must be "checkboxable"--
            If myNode.GetNodeCount(False) > 0 Then
                Dim myNext As TreeNode = myNode.FirstNode
                While myNext IsNot Nothing
                    myNext.StateImageKey = Me.msCheckOff
                    '--check to see if ITS children are to be unchecked--
                    Me.UncheckChildren(myNext)
                    myNext = myNext.NextNode
                End While
            End If
        End If
    End Sub

End Class
End Namespace
