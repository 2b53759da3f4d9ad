' Defines an item carrying a Key, an ItemID and an ItemData string, and a list of such items kept
' in a Visual Basic Collection under a key copied from ItemID.
Option Strict Off
Option Explicit On
Namespace QUAVABEX
Public Class AccItemID

    Private _Key As String
    Private _ItemID As String
    Private _ItemData As String

    Public Property Key As String
        Get
            Key = _Key
        End Get
        Set(value As String)
            _Key = value
        End Set
    End Property

    Public Property ItemID As String
        Get
            ItemID = _ItemID
        End Get
        Set(value As String)
            _ItemID = value
        End Set
    End Property

    Public Property ItemData As String
        Get
            ItemData = _ItemData
        End Get
        Set(value As String)
            _ItemData = value
        End Set
    End Property

End Class
Public Class AccItemIDs
    Implements IEnumerable

    Private mCol As New Collection

    Public ReadOnly Default Property Item(iKey As Integer) As AccItemID
        Get
            On Error Resume Next
            ' Positions are 1-based, as in Collection; 0, negative positions and anything past
            ' Count give Nothing instead of an error.
            If iKey > 0 AndAlso iKey <= Me.Count Then
                Item = mCol(iKey)
            Else
                Item = Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mCol.Count
        End Get
    End Property

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = mCol.GetEnumerator
    End Function

    Public Sub Add(objNew As AccItemID)
        If Not objNew Is Nothing Then
            ' Key is overwritten with ItemID before the item is added. A second item with the same
            ' ItemID therefore makes Collection.Add raise an error, which reaches the caller;
            ' Nothing is ignored.
            objNew.Key = objNew.ItemID
            mCol.Add(objNew, objNew.Key)
        End If
    End Sub

End Class
End Namespace
