' Provides three WinForms controls: two TreeView subclasses that show checkable category and
' folder trees filled from assigned caches, and a Label subclass that carries an integer Index.
' Each tree holds a WithEvents reference to itself so that its own AfterCheck handler can cascade
' state: checking a node checks its ancestors, and unchecking it clears its descendants. A guard
' flag keeps the nested AfterCheck events caused by that cascade from cascading again. After
' loading, each tree re-checks a list of node names by finding each node, checking its ancestors
' first and recording handled names in a bracket-delimited string.
Option Strict Off
Option Explicit On

Imports DorvaZa
Imports System.ComponentModel
Imports QUAVABEX.Api.ModelsEx
Imports QUAVABEX.Api.Models
Imports System.Net.Http

Namespace QUAVABEX.CYVEVEXControls

''' <summary>
''' Category tree. After its own cascade it re-raises AfterCheck to subscribers, so callers see one
''' event for each node whose check changes, including changes made by the cascade or by LoadCats.
''' </summary>
Public Class cyvevexTreeViewCatsNet2
    Inherits TreeView

    ''' <summary>
    ''' Points at Me so the Handles clause below can bind the control's own base AfterCheck event.
    ''' </summary>
    Private WithEvents mTreeView As TreeView

    Public Event AfterCheck(ByVal Sender As Object, ByVal e As TreeViewEventArgs)

    ''' <summary>
    ''' Source for LoadCats. When it is Nothing, LoadCats empties the tree.
    ''' </summary>
    Private _CatItems As CatCache.CacheListResult

    Public Sub New()
        MyBase.New()
        mTreeView = Me
    End Sub

    Public Property CatItems As CatCache.CacheListResult
        Get
            Return _CatItems
        End Get
        Set(value As CatCache.CacheListResult)
            _CatItems = value
        End Set
    End Property

    ''' <summary>
    ''' Does nothing unless checkboxes are shown and nodes exist. The block flag is not set, so each
    ''' unchecked node still passes through the AfterCheck handler and is re-raised.
    ''' </summary>
    Public Sub ClearAllCheckboxes()
        On Error Resume Next
        If mTreeView?.CheckBoxes AndAlso mTreeView.Nodes?.Count > 0 Then
            myClearAllCheckboxes(mTreeView.Nodes)
        End If
    End Sub
    Private Sub myClearAllCheckboxes(nods As TreeNodeCollection)
        On Error Resume Next
        For Each nod As TreeNode In nods
            ' Children are cleared before their parent, depth-first.
            If nod.Nodes?.Count > 0 Then
                myClearAllCheckboxes(nod.Nodes)
            End If
            If nod.Checked Then nod.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Walks the tree pre-order, so a parent's name comes before its children's names. For example,
    ''' a checked root A with a checked child B gives {"A","B"}. An empty tree gives an empty list.
    ''' </summary>
    Public Function GetCheckedList() As List(Of String)
        Dim oList As New List(Of String)
        If mTreeView?.Nodes?.Count > 0 Then
            myGetCheckedList(mTreeView.Nodes, oList)
        End If
        Return oList
    End Function
    Private Sub myGetCheckedList(nods As TreeNodeCollection, sCheckedList As List(Of String))
        For Each nod As TreeNode In nods
            If nod.Checked Then
                sCheckedList.Add(nod.Name)
            End If
            If nod.Nodes?.Count > 0 Then
                myGetCheckedList(nod.Nodes, sCheckedList)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds or resets the tree and re-checks sCheckedIDs. Any error jumps to L1 and resumes at
    ''' L0, so the block flag is cleared on both the normal and the error path.
    ''' </summary>
    Friend Sub LoadCats(
        Optional ByVal bLeaveInvisible As Boolean = False,
        Optional ByVal bIncludeClearSelectionOption As Boolean = False,
        Optional ByVal bCanModifyContentsOnly As Boolean = False,
        Optional ByVal bCheckboxes As Boolean = True,
        Optional ByVal sCheckedIDs As List(Of String) = Nothing,
        Optional ByVal bReloadTreeView As Boolean = True)

        On Error GoTo L1

        ' Suppresses the ancestor and descendant cascade while loading, so only the listed IDs and
        ' their ancestors end up checked. Subscribers still receive AfterCheck.
        mbBlockAfterCheckEvent = True
        mTreeView.CheckBoxes = bCheckboxes
        If CatItems Is Nothing Then
            mTreeView.Nodes.Clear()
        Else
            If bReloadTreeView Then
                AccPBTreeViewCatCache.LoadTreeviewCatCacheNet(CatItems, mTreeView, bLeaveInvisible, bIncludeClearSelectionOption, bCanModifyContentsOnly)
            ElseIf bCheckboxes Then
                For Each nod As TreeNode In mTreeView.Nodes
                    nod.Checked = False
                    If nod.GetNodeCount(False) > 0 Then
                        myUncheckChildren(nod)
                    End If
                Next
            End If

            If bCheckboxes Then
                If sCheckedIDs?.Count > 0 Then
                    ' Shared across all IDs so that an ancestor common to several IDs is checked
                    ' only once.
                    Dim sAllChecked As String = ""
                    For Each ID As String In sCheckedIDs
                        CheckUniqueID(ID, sAllChecked)
                    Next
                End If
            End If

            If (mTreeView.Nodes?.Count > 0) Then
                mTreeView.Nodes(0).EnsureVisible()
            End If
        End If

L0:
        On Error Resume Next
        mbBlockAfterCheckEvent = False
        Exit Sub

L1:
        Resume L0
    End Sub

    ''' <summary>
    ''' Looks up the node by Name in the whole tree and uses the first match. An unknown ID is
    ''' ignored. It recurses to the parent before checking the node, so ancestors are checked
    ''' top-down. Example: for ID C under B under A, sAllIDs becomes "[A][B][C]". A later ID D under
    ''' B then finds "[A]" and "[B]" already present and checks only D.
    ''' </summary>
    Private Sub CheckUniqueID(ByVal sUniqueID As String, ByRef sAllIDs As String)
        On Error Resume Next
        Dim fnd() As TreeNode = mTreeView.Nodes.Find(sUniqueID, True)
        If fnd?.Count > 0 Then
            Dim nod As TreeNode = fnd(0)
            If nod.Parent IsNot Nothing Then
                CheckUniqueID(nod.Parent.Name, sAllIDs)
            End If
            ' The brackets keep an ID such as "1" from matching inside "[12]" in the Contains
            ' test.
            Dim sKey As String = "[" & sUniqueID & "]"
            If Not sAllIDs.Contains(sKey) Then
                sAllIDs &= sKey
                nod.Checked = True
                nod.EnsureVisible()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set during LoadCats and during the handler's own cascade.
    ''' </summary>
    Dim mbBlockAfterCheckEvent As Boolean

    Private Sub mTreeView_AfterCheck(ByVal Sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles mTreeView.AfterCheck
        On Error Resume Next
        Dim nod As TreeNode = e.Node
        ' Changing other nodes' Checked below raises nested AfterCheck events. The flag makes
        ' those nested calls skip cascading, but they still reach RaiseEvent.
        If Not mbBlockAfterCheckEvent Then
            mbBlockAfterCheckEvent = True
            If nod.Checked Then
                myCheckParent(nod)
            Else
                myUncheckChildren(nod)
            End If
            mbBlockAfterCheckEvent = False
        End If
        mTreeView.Tag = ""

        RaiseEvent AfterCheck(Sender, e)
    End Sub

    Private Sub myCheckParent(Node As TreeNode)
        On Error Resume Next
        Dim nodParent As TreeNode = Node.Parent
        If nodParent IsNot Nothing Then
            nodParent.Checked = True
            myCheckParent(nodParent)
        End If
    End Sub

    ''' <summary>
    ''' Clears all descendants depth-first. The node itself is left unchanged.
    ''' </summary>
    Private Sub myUncheckChildren(Node As TreeNode)
        On Error Resume Next
        For Each nod As TreeNode In Node.Nodes
            nod.Checked = False
            If nod.GetNodeCount(False) > 0 Then
                myUncheckChildren(nod)
            End If
        Next
    End Sub

End Class

''' <summary>
''' Folder tree. Unlike the category tree, it raises no event of its own, and it treats root nodes
''' specially when checks change.
''' </summary>
Public Class cyvevexTreeViewFoldersNet
    Inherits System.Windows.Forms.TreeView


#Region "Declarations"

    Private WithEvents mTreeView As TreeView

    ''' <summary>
    ''' Delimiters that wrap each recorded ID in CheckUniqueID's bookkeeping string, for the same
    ''' whole-ID matching as the category tree.
    ''' </summary>
    Private Const Folder_Sep1 As String = "["
    Private Const Folder_Sep2 As String = "]"

#End Region

#Region "  Properties  "

    Private msErrorDescription As String = ""

    Friend ReadOnly Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
    End Property


    ''' <summary>
    ''' Used to fill the tree in LoadFolders and to look up root permissions in CanDropContactRoot.
    ''' </summary>
    Private mFolderCache As FolderCache.Cache

    Friend Property FolderCache() As FolderCache.Cache
        Get
            Return mFolderCache
        End Get
        Set(ByVal Value As FolderCache.Cache)
            mFolderCache = Value
        End Set
    End Property

#End Region


#Region "Constructor"
    Public Sub New()
        MyBase.New()
        mTreeView = Me
        mTreeView.StateImageList = ImageList1
        mFolderCache = Nothing
    End Sub

#End Region


    Public Function GetCheckedList() As List(Of String)
        Dim oList As New List(Of String)
        If mTreeView?.Nodes?.Count > 0 Then
            myGetCheckedList(mTreeView.Nodes, oList)
        End If
        Return oList
    End Function
    Private Sub myGetCheckedList(nods As TreeNodeCollection, sCheckedList As List(Of String))
        For Each nod As TreeNode In nods
            If nod.Checked Then
                sCheckedList.Add(nod.Name)
            End If
            If nod.Nodes?.Count > 0 Then
                myGetCheckedList(nod.Nodes, sCheckedList)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Copies the parameters into load options and lets FolderCacheNet build the nodes. No guard is
    ''' set around loading, so each check made by CheckItems runs through the AfterCheck handler.
    ''' Errors end the call silently through L1/L0.
    ''' </summary>
    Public Sub LoadFolders(
            Optional ByVal bFreshLoad As Boolean = True,
            Optional ByVal bActiveOnly As Boolean = True,
            Optional ByVal bLoadLists As Boolean = True,
            Optional ByVal lFolders As AccPBTreeView2.accPBLoadTreeviewFolders_Enum = AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_All,
            Optional ByVal bSetActiveCheckBox As Boolean = False,
            Optional ByVal bRemoveEmptyRootsWithNoDrop As Boolean = False,
            Optional ByVal bRemoveSubFoldersWithNoDrop As Boolean = False,
            Optional ByVal bCheckboxes As Boolean = True,
            Optional ByVal sCheckedIDs As List(Of String) = Nothing,
            Optional ByVal bExpandCheckedItems As Boolean = False)

        On Error GoTo L1

        mTreeView.CheckBoxes = bCheckboxes
        If FolderCache Is Nothing Then
            mTreeView.Nodes.Clear()
        Else
            Dim oOptions As New FolderCacheNetLoadOptions
            With oOptions
                .ActiveOnly = bActiveOnly
                .LoadLists = bLoadLists
                .Folders = lFolders
                .SetActiveCheckBox = bSetActiveCheckBox
                .RemoveEmptyRootsWithNoDrop = bRemoveEmptyRootsWithNoDrop
                .RemoveSubFoldersWithNoDrop = bRemoveSubFoldersWithNoDrop
                .LoadFolders = True
            End With
            FolderCacheNet.LoadFolderCacheTV(FolderCache, mTreeView, oOptions)
            If bCheckboxes Then
                If sCheckedIDs?.Count > 0 Then
                    CheckItems(sCheckedIDs, bExpandCheckedItems)
                End If
            End If
        End If

L0:
        On Error Resume Next
        Exit Sub

L1:
        Resume L0
    End Sub

    ''' <summary>
    ''' One bookkeeping string is shared across the whole list, so common ancestors are recorded and
    ''' checked once.
    ''' </summary>
    Private Sub CheckItems(ByVal sCheckedIDs As List(Of String), bExpandCheckedItems As Boolean)
        On Error GoTo L1

        Dim sAllChecked As String = ""
        For Each ID As String In sCheckedIDs
            CheckUniqueID(ID, sAllChecked, bExpandCheckedItems)
        Next

L0:
        On Error Resume Next
        Exit Sub

L1:
        Resume L0
    End Sub

    ''' <summary>
    ''' Same ancestor-first walk as in the category tree, but without EnsureVisible.
    ''' </summary>
    Private Sub CheckUniqueID(ByVal sUniqueID As String, ByRef sAllIDs As String, bExpandCheckedItems As Boolean)
        On Error Resume Next
        Dim fnd() As TreeNode = mTreeView.Nodes.Find(sUniqueID, True)
        If fnd IsNot Nothing AndAlso fnd.Count > 0 Then
            Dim nod As TreeNode = fnd(0)
            If nod.Parent IsNot Nothing Then
                CheckUniqueID(nod.Parent.Name, sAllIDs, bExpandCheckedItems)
            End If
            Dim sKey As String = Folder_Sep1 & sUniqueID & Folder_Sep2
            If Not sAllIDs.Contains(sKey) Then
                sAllIDs &= sKey
                nod.Checked = True
            End If
            ' Runs even when the ID was already recorded, so every listed node's parent is
            ' expanded when requested.
            If bExpandCheckedItems AndAlso nod.Parent IsNot Nothing Then
                nod.Parent.Expand()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when checkboxes are shown. A Static local in an instance method keeps bBlock per
    ''' control, and it suppresses the nested events that the cascade causes. Checking a root does
    ''' not cascade, while checking any other node checks its ancestors. Unchecking clears
    ''' descendants.
    ''' </summary>
    Private Sub mTreeView_AfterCheck(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles mTreeView.AfterCheck
        On Error Resume Next
        Dim nod As TreeNode = e.Node
        Dim rootCheckedID As String = ""
        If mTreeView.CheckBoxes Then
            Static bBlock As Boolean
            If Not bBlock Then
                bBlock = True
                If nod.Checked Then
                    If nod.Parent Is Nothing Then
                        rootCheckedID = nod.Name
                    Else
                        CheckParent(nod)
                    End If
                Else
                    UncheckChildren(nod)
                    If nod.Parent IsNot Nothing Then
                        ' If the unchecked node sits directly under a root whose
                        ' CanEditContactLinks is false, the root stays checked only while some
                        ' child remains checked. Example: root R with checked S1 and S2.
                        ' Unchecking S1 leaves R checked. Unchecking S2 then unchecks R.
                        If nod.Parent.Parent Is Nothing Then 'root
                            rootCheckedID = nod.Parent.Name
                            If Not CanDropContactRoot(rootCheckedID) Then
                                Dim bAnySubfolderChecked As Boolean
                                Dim sfol As TreeNode = nod.Parent.FirstNode
                                While sfol IsNot Nothing
                                    If sfol.Checked Then
                                        bAnySubfolderChecked = True
                                        Exit While
                                    End If
                                    sfol = sfol.NextNode
                                End While
                                sfol = Nothing
                                If Not bAnySubfolderChecked Then
                                    nod.Parent.Checked = False
                                End If
                            End If
                        End If
                    End If
                End If
                bBlock = False
            End If
            mTreeView.Tag = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the root is not found in the cache, so unknown roots get the stricter
    ''' rule above.
    ''' </summary>
    Private Function CanDropContactRoot(ByVal sRootID As String) As Boolean
        Dim rt As FolderCache.RootItem = FolderCacheFindEx.FindRoot(mFolderCache, sRootID)
        If rt IsNot Nothing Then
            CanDropContactRoot = rt.CanEditContactLinks
        Else
            CanDropContactRoot = False
        End If
    End Function

    Private Sub CheckParent(ByVal Node As TreeNode)
        On Error Resume Next
        Dim ndParent As TreeNode

        ndParent = Node.Parent
        If ndParent IsNot Nothing Then
            ndParent.Checked = True
            CheckParent(ndParent)
        End If
    End Sub

    ''' <summary>
    ''' Walks the children through FirstNode/NextNode and recurses into each one.
    ''' </summary>
    Private Sub UncheckChildren(ByVal Node As TreeNode)
        On Error Resume Next
        Dim ndChild As TreeNode

        If Node.GetNodeCount(False) > 0 Then
            ndChild = Node.FirstNode
            While ndChild IsNot Nothing
                ndChild.Checked = False
                UncheckChildren(ndChild)
                ndChild = ndChild.NextNode
            End While
        End If
    End Sub



    ''' <summary>
    ''' Returns True only when the ID is non-empty, the node is found and the whole ancestor path
    ''' expands without an exception. An empty ID or an error returns the default False.
    ''' </summary>
    Public Function ExpandUniqueID(ByVal sUniqueID As String, ByVal bForceChecked As Boolean) As Boolean
        On Error GoTo L1

        Dim fnd() As TreeNode
        If sUniqueID.Length > 0 Then
            fnd = mTreeView.Nodes.Find(sUniqueID, True)
            If fnd?.Length > 0 Then
                If myExpandMe(fnd(0), bForceChecked) Then
                    fnd(0).EnsureVisible()
                    ExpandUniqueID = True
                End If
            End If
        End If

L0:
        On Error Resume Next
        Exit Function

L1:
        Resume L0
    End Function

    ''' <summary>
    ''' Recurses up to the root first and then expands on the way back down. Each node that has a
    ''' parent is expanded, including the target, but the root is not. The caller's EnsureVisible
    ''' opens the rest of the path. With bForceChecked, every node on the path is checked, the root
    ''' included. An exception anywhere returns False, which stops expansion further down.
    ''' </summary>
    Private Function myExpandMe(ByVal nod As TreeNode, ByVal bForceChecked As Boolean) As Boolean
        myExpandMe = True
        Try
            If nod.Parent IsNot Nothing Then
                myExpandMe = myExpandMe(nod.Parent, bForceChecked)
                If myExpandMe Then
                    nod.Expand()
                End If
            End If
            If bForceChecked Then
                nod.Checked = True
            End If
        Catch ex As Exception
            myExpandMe = False
        End Try
    End Function

End Class
''' <summary>
''' Label subclass that only carries an integer Index, starting at 0.
''' </summary>
Public Class cyvevexLabel
    Inherits System.Windows.Forms.Label

    Private WithEvents mLabel As System.Windows.Forms.Label

    Private mIndex As Integer

#Region "Constructor"
    Public Sub New()
        MyBase.New()
        mLabel = Me
        mIndex = 0
    End Sub

#End Region

#Region "  Properties  "

    Public Property Index() As Integer
        Get
            Return mIndex
        End Get
        Set(ByVal Value As Integer)
            mIndex = Value
        End Set
    End Property

#End Region


End Class

End Namespace
