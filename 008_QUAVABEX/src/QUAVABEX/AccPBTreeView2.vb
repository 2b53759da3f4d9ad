' Tree-view helper that selects a node by key, plus a bit-flag enum naming the folder groups to
' load.
Namespace QUAVABEX
Public Module AccPBTreeView2

    ''' <summary>
    ''' Searches the whole tree for a node whose key equals sUniqueID, then reveals and selects the
    ''' first match. Returns True only if a node was selected. Any exception is swallowed and gives
    ''' False.
    ''' </summary>
    Public Function ExpandToUniqueID(ByVal tvFolders As TreeView, ByVal sUniqueID As String) As Boolean
        Dim bExpanded As Boolean = False

        Try
            ' Passing True makes Find search all descendants, not just the top-level nodes.
            Dim foundNodes As TreeNode() = tvFolders.Nodes.Find(sUniqueID, True)

            '' if node is found - we simply must select it!!!!
            If foundNodes IsNot Nothing AndAlso foundNodes.Length > 0 AndAlso foundNodes.Count > 0 Then
                Dim tn As TreeNode = foundNodes(0)

                ' EnsureVisible expands the node's ancestors and scrolls to it before it is
                ' selected.
                tn.EnsureVisible()
                tvFolders.SelectedNode = tn
                bExpanded = True
            End If

        Catch ex As Exception

        End Try

        Return bExpanded
    End Function

    ''' <summary>
    ''' Members are single bits meant to be combined with Or. All sets the low 28 bits.
    ''' </summary>
    Public Enum accPBLoadTreeviewFolders_Enum
        accPBLoadTreeviewFolders_All = &HFFFFFFF

        'note: AllContacts is always part of these search
        accPBLoadTreeviewFolders_MyPhoneBook = 1
        accPBLoadTreeviewFolders_MyEvents = 2
        accPBLoadTreeviewFolders_ProxyPhoneBook = 4
        accPBLoadTreeviewFolders_ProxyEvents = 8
        accPBLoadTreeviewFolders_AllContacts = 16
        accPBLoadTreeviewFolders_Public = 32
        accPBLoadTreeviewFolders_SharedRoot = 64
        accPBLoadTreeviewFolders_AllMyPhoneBook = 128
        ''' <summary>
        ''' AllContacts is one of the bits set in All, so subtracting it clears just that bit:
        ''' &amp;HFFFFFFF − 16 = &amp;HFFFFFEF.
        ''' </summary>
        accPBLoadTreeviewFolders_All_ExceptAllContacts = accPBLoadTreeviewFolders_All - accPBLoadTreeviewFolders_AllContacts
        accPBLoadTreeviewFolders_MyOtherFolders = 16384
        accPBLoadTreeviewFolders_ProxyOtherFolders = 32768

        accPBLoadTreeviewFolders_EnabledProxyPhoneBook = 2097152
        accPBLoadTreeviewFolders_EnabledProxyEvents = 4194304
        accPBLoadTreeviewFolders_EnabledProxyOtherFolders = 8388608
    End Enum

End Module
End Namespace
