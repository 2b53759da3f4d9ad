' Fills a TreeView with one root node per user from the user-name service. Callers must set
' TreeViewControl before loading. Results come back as 0 or a negative code with ErrorDescription.
Namespace QUAVABEX
Public Class AccEMLoadSearchAllPB

    Public Property ErrorDescription As String

    Public Sub New()
    End Sub

#Region " TreeViewControl, LoadSearchAllPB"

    Private tvControl As System.Windows.Forms.TreeView
    Public Property TreeViewControl As System.Windows.Forms.TreeView
        Get
            Return tvControl
        End Get
        Set(value As System.Windows.Forms.TreeView)
            tvControl = value
        End Set
    End Property

    ''' <summary>
    ''' Passing False does nothing and returns 0, leaving the tree as it is.
    ''' </summary>
    Public Function LoadSearchAllPB(bReload As Boolean) As Integer
        Return myLoadFolders1(bReload)
    End Function

    Private Function myLoadFolders1(bReload As Boolean) As Integer

        Dim iReturn As Integer

        Try
            If bReload = True Then
                ' A missing tree sets the error, and the later iReturn = 0 checks then skip both
                ' the fetch and the fill.
                If tvControl Is Nothing Then
                    iReturn = -815
                    ErrorDescription = "Unable to load the search allpb folders. TreeViewControl is not set."
                End If

                Dim olist As List(Of DorvaZa.UserName.UserNameItem) = Nothing
                If iReturn = 0 Then
                    olist = ApiUserName.GetAll(False, ErrorDescription)
                    ' A null list counts as failure. An empty list still clears the tree and
                    ' leaves it empty with result 0.
                    If olist Is Nothing Then iReturn = -101
                End If

                If iReturn = 0 Then
                    tvControl.Nodes.Clear()
                    If olist?.Count > 0 Then
                        Dim nodec As TreeNodeCollection = tvControl.Nodes
                        For Each item As DorvaZa.UserName.UserNameItem In olist
                            ' Each node's key comes from the user ID and its text is the user's
                            ' first and last name. The "Phone" image is used for both the normal
                            ' and the selected state.
                            nodec.Add(AccFolderUniqueID.MyPBRootUniqueID(item.UserID), ApiUserNameItem.FirstAndLastName(item),
                                       "Phone", "Phone")
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            ErrorDescription = "Error in myLoadFolders1:" & ex.ToString
            iReturn = -654
        End Try

        Return iReturn

    End Function

#End Region

End Class
End Namespace
