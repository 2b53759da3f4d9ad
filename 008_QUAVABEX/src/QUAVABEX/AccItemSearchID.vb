' Holds search items in a VB Collection, keyed by ItemID. Add copies ItemID into Key and uses it
' as the collection key. The indexer reads items by 1-based position, and the enumerator walks
' them in insertion order.
Namespace QUAVABEX
    Public Class AccItemSearchID
        Public Property Key As String
        Public Property ItemID As String
        Public Property ItemData As String
    End Class

    Public Class AccItemSearchIDs : Implements IEnumerable
        Private mCol As Collection
        Default ReadOnly Property Item(ByVal iKey As Integer) As AccItemSearchID
            Get
                On Error Resume Next
                ' Collection positions run from 1 to Count; any other value, including 0, yields
                ' Nothing.
                If (iKey > 0) AndAlso (iKey <= mCol.Count) Then
                    Item = CType(mCol.Item(iKey), AccItemSearchID)
                Else
                    Item = Nothing
                End If
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mCol.GetEnumerator
        End Function
        Public Sub Add(ByRef objNew As AccItemSearchID)
            If (objNew IsNot Nothing) Then
                ' A second item with an ItemID already present makes Collection.Add throw.
                objNew.Key = objNew.ItemID
                mCol.Add(objNew, objNew.Key)
            End If
        End Sub
        Public Sub New()
            mCol = New Collection
        End Sub
    End Class
End Namespace
