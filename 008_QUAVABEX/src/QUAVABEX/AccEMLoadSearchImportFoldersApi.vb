' Fills a TreeView with import folders from a GetListResult and then selects one node.
' ImportFolders and TreeViewControl must both be assigned before LoadSearchImportFolders is
' called. The load clears the tree and inserts one node per folder, keyed by FolderID. It then
' passes the chosen ID to mySetDefaultSelection, which falls back to the first node when the ID is
' blank or unknown. Failures return a negative code and leave the text in ErrorDescription.
Imports DorvaZa.ImportFolder

Namespace QUAVABEX
	Public Class AccEMLoadSearchImportFoldersApi


		Private _ErrorDescription As String
		Public Property ErrorDescription() As String
			Get
				Return _ErrorDescription
			End Get
			Set(ByVal value As String)
				_ErrorDescription = value
			End Set
		End Property

		Sub New()
			ImportFolders = Nothing
			TreeViewControl = Nothing
		End Sub

		Private _ImportFolders As GetListResult
		Public Property ImportFolders() As GetListResult
			Get
				Return _ImportFolders
			End Get
			Set(ByVal value As GetListResult)
				_ImportFolders = value
			End Set
		End Property

		Private _TreeViewControl As System.Windows.Forms.TreeView
		Public Property TreeViewControl() As System.Windows.Forms.TreeView
			Get
				Return _TreeViewControl
			End Get
			Set(ByVal value As System.Windows.Forms.TreeView)
				_TreeViewControl = value
			End Set
		End Property

        Public Function LoadSearchImportFolders(Optional ByVal sDefaultID As String = "") As Integer
            Try
                If ImportFolders Is Nothing Then
                    ErrorDescription = "Unable to load the search import folders. Folders is not set."
                    Return -814
                ElseIf TreeViewControl Is Nothing Then
                    ErrorDescription = "Unable to load the search import folders. TreeViewControl is not set."
                    Return -815
                ElseIf String.IsNullOrEmpty(sDefaultID) AndAlso Not TreeViewControl.SelectedNode Is Nothing Then
                    sDefaultID = TreeViewControl.SelectedNode.Name
                End If

                TreeViewControl.Nodes.Clear()

                If (Not ImportFolders?.Folders?.Count Is Nothing AndAlso ImportFolders?.Folders?.Count() > 0) Then
                    With TreeViewControl.Nodes
                        For Each itm As ImportFolderItem In ImportFolders.Folders
                            ' Inserting at index 0 reverses the order: folders A, B, C become
                            ' nodes C, B, A, so the last folder in the list appears first. Both
                            ' image keys are "Phone".
                            .Insert(0, itm.FolderID, itm.FolderName, "Phone", "Phone")
                        Next
                    End With
                End If


                ' A nonzero code from the selection step is passed on; otherwise the Try block
                ' ends without a Return and the function yields the Integer default 0.
                Dim iRet = mySetDefaultSelection(sDefaultID)
                If iRet <> 0 Then Return iRet

            Catch ex As Exception
                ErrorDescription = "Error in myLoadFolders1:" + ex.ToString
                Return -654
            End Try

        End Function

        Private Function mySetDefaultSelection(ByVal sDefaultID As String) As Integer
            Try

                If TreeViewControl.Nodes.Count > 0 Then

                    If (Not ImportFolders?.Folders?.Count Is Nothing AndAlso ImportFolders?.Folders?.Count() > 0) Then
                        If Not String.IsNullOrWhiteSpace(sDefaultID) AndAlso Not ImportFolders?.Folders?.Count Is Nothing Then

                            Dim bIsFoundAsDefault = ImportFolders.Folders.Find(Function(p) p.FolderID = sDefaultID)

                            ' An ID that matches no FolderID is cleared, so the loop below selects
                            ' the first node instead, C in the A, B, C example.
                            If bIsFoundAsDefault Is Nothing Then sDefaultID = ""
                        End If
                    Else
                        sDefaultID = ""
                    End If

                    For Each tnNode As System.Windows.Forms.TreeNode In TreeViewControl.Nodes
                        ' A blank ID matches the first node visited, which makes it the fallback
                        ' selection.
                        If tnNode.Name.Equals(sDefaultID) OrElse String.IsNullOrWhiteSpace(sDefaultID) Then
                            TreeViewControl.SelectedNode = tnNode
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                ErrorDescription = "Error in mySetDefaultSelection:" + ex.ToString
                Return -654
            End Try
        End Function
    End Class

End Namespace
