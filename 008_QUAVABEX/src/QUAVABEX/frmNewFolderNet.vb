Namespace QUAVABEX
''' <summary>
''' Asks where a new folder goes (one of the roots that take folders) and its name. When bContinue is
''' True the caller creates it from RootFolderID, RootFolderType (the parts of the root's unique ID,
''' 2 for public folders) and NewFolderName.
''' </summary>
Public Class frmNewFolderNet
    ''' <summary>
    ''' This stays False until OK passes every check, so the caller should read RootFolderID,
    ''' RootFolderType and NewFolderName only when it is True.
    ''' </summary>
    Public bContinue As Boolean
    Public RootFolderID As String = ""
    Public RootFolderType As Integer
    Public NewFolderName As String = ""
    ''' <summary>
    ''' SetupForm sets this: a message when no root qualifies, or the full exception text when setup
    ''' fails.
    ''' </summary>
    Public ErrorDescription As String = ""

    ''' <summary>
    ''' Returns 0 when at least one root can take a new folder, otherwise -1 with ErrorDescription.
    ''' </summary>
    Public Function SetupForm(ByVal cache As DorvaZa.FolderCache.Cache, ByVal imlIcons As ImageList) As Integer
        Try
            Me.Icon = My.Resources.ico101
            bContinue = False
            ErrorDescription = ""
            ' The image list must be attached before nodes are added, so the "Folder" and
            ' "FolderShared" keys resolve to icons.
            tvRoots.ImageList = imlIcons
            tvRoots.Nodes.Clear()

            If cache IsNot Nothing AndAlso cache.Roots IsNot Nothing Then
                For Each root As DorvaZa.FolderCache.RootItem In cache.Roots
                    ' A root is listed only when it is active, can both have and manage folders,
                    ' and is a My, Proxy or Public folders root.
                    If root Is Nothing OrElse root.IsInactive Then Continue For
                    If Not (root.CanHaveFolders AndAlso root.CanManageFolders) Then Continue For
                    If Not (root.IsMyFolders OrElse root.IsProxyFolders OrElse root.IsPublicFolders) Then Continue For

                    ' The node key is the root's UniqueID, which cmdOK_Click parses back into the
                    ' ID and type.
                    Dim node As TreeNode = tvRoots.Nodes.Add(root.UniqueID, root.Name)
                    If root.IsPublicFolders Then
                        node.ImageKey = "FolderShared"
                    Else
                        node.ImageKey = "Folder"
                    End If
                    node.SelectedImageKey = node.ImageKey
                    node.Tag = root
                Next
            End If

            ' A null cache, no roots, or no qualifying root all lead here and return -1.
            If tvRoots.Nodes.Count = 0 Then
                ErrorDescription = "You are not allowed to create a folder."
                Return -1
            End If
            ' The first root is preselected, so OK works without a click in the tree.
            tvRoots.SelectedNode = tvRoots.Nodes(0)
            Return 0

        Catch ex As Exception
            ' Any exception during setup returns -101 with the exception text.
            ErrorDescription = ex.ToString
            Return -101
        End Try
    End Function

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        bContinue = False
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOK.Click
        On Error Resume Next
        Dim node As TreeNode = tvRoots.SelectedNode
        If node Is Nothing Then
            oaMsgBox(Me, "Select where to create the folder.", "")
            Exit Sub
        End If
        Dim sName As String = txtName.Text.Trim
        If sName.Length = 0 Then
            oaMsgBox(Me, "You must enter a name for the folder.", "")
            txtName.Focus()
            Exit Sub
        End If

        Dim sRootID As String = ""
        Dim iRootType As Integer
        ' If the key cannot be parsed, the form stays open and none of the results change.
        If Not AccFolderUniqueID.ParseRootUniqueID(node.Name, sRootID, iRootType) Then
            oaMsgBox(Me, "Unable to find the root of the folder.", "")
            Exit Sub
        End If

        ' The results are written only after every check has passed, and bContinue is set last.
        RootFolderID = sRootID
        RootFolderType = iRootType
        NewFolderName = sName
        bContinue = True
        Me.Close()
    End Sub
End Class
End Namespace
