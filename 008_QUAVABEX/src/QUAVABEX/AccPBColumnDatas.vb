' Holds AccPBColumnData items in a VB Collection keyed by EntryID. Looking up an absent key
' returns Nothing and removing one does nothing, instead of raising.
Namespace QUAVABEX
Public Class AccPBColumnDatas
    Private mCol As New Collection

    Default Public ReadOnly Property Item(ByVal sKey As String) As AccPBColumnData
        Get

            On Error Resume Next

            If mCol.Contains(sKey) = True Then
                Item = mCol(sKey)
            Else
                Item = Nothing
            End If
        End Get
    End Property


    Public Sub AddFast(ByVal objNew As AccPBColumnData)
        Try
            ' Key is reset to EntryID before adding, so a repeated EntryID makes Add throw and
            ' that item is quietly dropped.
            objNew.Key = objNew.EntryID
            mCol.Add(objNew, objNew.Key)
        Catch
        End Try
    End Sub


    Public Sub Remove(ByVal sKey As String)
        On Error Resume Next

        If mCol.Contains(sKey) = True Then
            mCol.Remove(sKey)
        End If
    End Sub


    Public Sub Clear()
        mCol = Nothing
        mCol = New Collection
    End Sub


    Public Function IsKeyValid(ByVal sKey As String) As Boolean
        On Error Resume Next

        IsKeyValid = mCol.Contains(sKey)
    End Function
End Class
End Namespace
