' Carries a tree node plus optional X and Y coordinates as event data; the one-node constructor
' sets both coordinates to zero, and ByRef arguments are only read, never written back.
Imports System.Runtime.InteropServices

Namespace QUAVABEX.CYVEVEXControls
<ProgId("TreeViewSelectEventArgs_NET.TreeViewSelectEventArgs")>
Public NotInheritable Class TreeViewSelectEventArgs
    Inherits EventArgs

    Public Node As TreeNode
    Public X As Integer
    Public Y As Integer

#Region "Code to Allow Use of Outer Class cyvevexTreeView"
    Public Sub New(ByRef Node As TreeNode)
        Me.Node = Node
        X = 0
        Y = 0
    End Sub

    Public Sub New(ByRef Node As TreeNode, ByRef X As Integer, ByRef Y As Integer)
        Me.Node = Node
        Me.X = X
        Me.Y = Y
    End Sub
#End Region

End Class
End Namespace
