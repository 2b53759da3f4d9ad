Namespace QUAVABEX.CYVEVEXControls
''' <summary>
''' Raises NodeSelected only for a node the user left-clicked. Raises ShowContextMenu for a right
''' button release over a node with no modifier keys. Nodes are matched by Name only, so nodes
''' sharing a Name count as the same node.
''' </summary>
Public Class cyvevexTreeViewSelect

    Inherits System.Windows.Forms.TreeView

    Event NodeSelected(sender As Object, e As TreeViewSelectEventArgs)
    Event ShowContextMenu(sender As Object, e As TreeViewSelectEventArgs)
    '
    Private WithEvents mTreeView As TreeView = Me
    '
    Private msNodeMouseClickNodeName As String = ""
    Private msAfterExpandNodeName As String = ""
    Private mdAfterExpandDate As Date = Now
    Private msAfterCollapseNodeName As String = ""
    Private mdAfterCollapseDate As DateTime = Now
    '
    ' The AfterExpand and AfterCollapse handlers record the node and the time (msAfterExpandNodeName, mdAfterExpandDate,
    ' msAfterCollapseNodeName and mdAfterCollapseDate), which are later used in the mTreeView_NodeMouseClick code,
    ' so that a click within 500 ms of an expand or collapse of the same node does not select it.
    '
    Private Sub mTreeView_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles mTreeView.MouseUp
        Try
            If eventArgs.Button = MouseButtons.Right AndAlso ModifierKeys = 0 Then
                ' find the node that was right clicked
                Dim clickedNode As TreeNode = mTreeView.GetNodeAt(eventArgs.X, eventArgs.Y)
                If Not clickedNode Is Nothing Then
                    Dim X As Integer = eventArgs.X
                    Dim Y As Integer = eventArgs.Y
                    ' ok.  let's convert the coordinates to the active form coordinates.
                    Dim control_screen_point As Point = Me.PointToScreen(New Point(0, 0))
                    Dim host_form As Form = Me.FindForm()
                    Dim form_screen_point As Point = If(host_form Is Nothing, control_screen_point, host_form.PointToScreen(New Point(Me.ClientRectangle.Left, Me.ClientRectangle.Top)))
                    ' Converts to the form's client coordinates. Example: tree at screen
                    ' (300,200), form client at (100,50) and click at (10,20) give (210,170).
                    X = control_screen_point.X - form_screen_point.X + X
                    Y = control_screen_point.Y - form_screen_point.Y + Y
                    ' now ready to raise the event
                    RaiseEvent ShowContextMenu(Me, New TreeViewSelectEventArgs(clickedNode, X, Y))
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub mTreeView_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles mTreeView.NodeMouseClick
        Try
            ' Copied and cleared first, so any click consumes a pending expand or collapse mark.
            Dim nodename As String = msAfterExpandNodeName
            Dim nodename2 As String = msAfterCollapseNodeName
            msAfterExpandNodeName = ""
            msAfterCollapseNodeName = ""
            '
            If e.Button = MouseButtons.Left Then
                ' Recorded before the checks so that a following AfterSelect for this node counts
                ' as clicked.
                msNodeMouseClickNodeName = e.Node.Name
                ' A click here selects only if the node is already the selected one and X is over
                ' 10 pixels.
                If mTreeView.SelectedNode IsNot Nothing AndAlso e.Node.Name = mTreeView.SelectedNode.Name AndAlso e.X > 10 Then
                    ' Example: expanding a node at t and clicking it at t+300 ms raises nothing.
                    ' Clicking it at t+600 ms raises NodeSelected.
                    If Now >= mdAfterExpandDate.AddMilliseconds(500) OrElse nodename <> msNodeMouseClickNodeName Then
                        If Now >= mdAfterCollapseDate.AddMilliseconds(500) OrElse nodename2 <> msNodeMouseClickNodeName Then
                            mySelectNode(e.Node)
                        End If
                    End If
                End If
            End If
            '
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub mTreeView_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles mTreeView.AfterExpand
        Try
            ' required ...
            msAfterExpandNodeName = e.Node.Name
            mdAfterExpandDate = Now
        Catch ex As Exception
        End Try

    End Sub
    Private Sub mTreeView_AfterCollapse(sender As Object, e As TreeViewEventArgs) Handles mTreeView.AfterCollapse
        Try
            ' required ...
            msAfterCollapseNodeName = e.Node.Name
            mdAfterCollapseDate = Now
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mTreeView_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles mTreeView.NodeMouseDoubleClick
        Try
            ' RESET VARIABLES FOR MOUSE_CLICK
            msAfterExpandNodeName = ""
            msAfterCollapseNodeName = ""
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mTreeView_AfterSelect(Sender As Object, e As TreeViewEventArgs) Handles mTreeView.AfterSelect
        Try
            ' A selection with no recorded left click on this node, such as by keyboard, raises
            ' nothing.
            mySelectNode(e.Node)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ' SUBROUTINES

    Private Sub mySelectNode(Node As TreeNode)
        ' This next code guarantees that a node can only be selected once it has been clicked
        Try
            ' DON'T WANT THINGS TO CHANGE JUST BECAUSE THE CURSOR IS OVER THE NODE.  INSTEAD, NEED TO CLICK
            Dim IsClicked As Boolean = msNodeMouseClickNodeName = Node.Name
            ' RESET NodeClickMouse
            msNodeMouseClickNodeName = ""
            ' RESET THESE VARIABLES
            msAfterExpandNodeName = ""
            msAfterCollapseNodeName = ""
            '
            ' IF WE DIDN'T CLICK IT, FORGET IT.  WANT TO MAKE SURE IT IS CLICKED.  MAY BE CONFUSING OTHERWISE
            '
            If IsClicked Then
                RaiseEvent NodeSelected(Me, New TreeViewSelectEventArgs(Node))
            End If
            '
        Catch ex As Exception
            Throw
        Finally
            ' RESET NodeClickMouse
            msNodeMouseClickNodeName = ""
            ' RESET THESE VARIABLES
            msAfterExpandNodeName = ""
            msAfterCollapseNodeName = ""
        End Try
    End Sub

End Class
End Namespace
