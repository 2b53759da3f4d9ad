' Lets the user pick folders for one contact. The caller runs SetupForm to load the folder tree
' with the IDs already checked, then shows the form. Once it hides, the caller reads DoSave and
' CheckedUniqueIDs.
Namespace QUAVABEX
Public Class frmAddToPBNet
    Public DoSave As Boolean


    Public Property CheckedUniqueIDs As List(Of String)
    ''' <summary>
    ''' Reads the tree's current checks, unlike CheckedUniqueIDs, which holds the list captured when
    ''' Save was pressed.
    ''' </summary>
    Public Function GetCheckedUniqueIDs() As List(Of String)
        Return rbFolders1.GetCheckedList
    End Function

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        DoSave = False
        Me.Hide()
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Try

            ' Cancel never touches this list, so callers should trust it only when DoSave is True.
            CheckedUniqueIDs = rbFolders1.GetCheckedList
            DoSave = True
            Me.Hide()
        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    Public Sub SetupForm(ByVal contactname As String, ByVal sCheckedUniqueIDs As List(Of String), uFolderCache As DorvaZa.FolderCache.Cache)

        ' Any failure during setup is skipped silently, which can leave the tree partly loaded.
        On Error Resume Next

        ' Resetting here means a reused form reports no save unless Save is pressed again.
        DoSave = False
        Me.Icon = My.Resources.ico101
        lblName.Text = contactname
        With rbFolders1
            .ImageList = gDbmainFrm.imlFolderIcons
            .FolderCache = uFolderCache
            .LoadFolders(True, True, True, AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_All, False, True, True, True, sCheckedUniqueIDs, False)
        End With

    End Sub
End Class
End Namespace
