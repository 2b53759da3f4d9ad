' Normalizes CustomItem entries and looks them up within a list. CleanList passes each entry to
' CleanItem, which trims FieldID and TypedValue or blanks them, and ClearItem empties an item or
' creates one for a Nothing reference. Both lookups return the first matching entry, or Nothing
' when the list is Nothing or empty, the key is blank or nothing matches.
Imports DorvaZa.Contact

Namespace QUAVABEX
    Public NotInheritable Class ApiContactCustomItem

        ''' <summary>
        ''' Items are cleaned in place through their references; a Nothing list becomes a new empty
        ''' list through ByRef.
        ''' </summary>
        Public Shared Sub CleanList(ByRef lst As List(Of CustomItem))
            If lst Is Nothing Then
                lst = New List(Of CustomItem)
            Else
                If lst.Count > 0 Then
                    For Each item In lst
                        CleanItem(item)
                    Next
                End If
            End If
        End Sub

        Public Shared Sub CleanItem(obj As CustomItem)
            On Error Resume Next
            If obj Is Nothing Then
                ClearItem(obj)
            Else
                If Not String.IsNullOrWhiteSpace(obj.FieldID) Then
                    obj.FieldID = obj.FieldID.Trim
                Else
                    obj.FieldID = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.TypedValue) Then
                    obj.TypedValue = obj.TypedValue.Trim
                Else
                    obj.TypedValue = ""
                End If
            End If
        End Sub

        Public Shared Sub ClearItem(ByRef obj As CustomItem)
            On Error Resume Next
            If obj Is Nothing Then
                obj = New CustomItem
            End If

            obj.FieldID = ""
            obj.TypedValue = ""
        End Sub

        Public Shared Function ItemByFieldID(lst As List(Of CustomItem), sFieldID As String) As CustomItem
            If lst?.Count > 0 AndAlso Not String.IsNullOrWhiteSpace(sFieldID) Then
                For Each obj In lst
                    ' Compared with the = operator, unlike ItemByFieldName's explicit ordinal,
                    ' case-insensitive match.
                    If obj.FieldID = sFieldID Then
                        Return obj
                    End If
                Next
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' CleanItem never touches FieldName, so it is compared exactly as stored.
        ''' </summary>
        Public Shared Function ItemByFieldName(lst As List(Of CustomItem), sFieldName As String) As CustomItem
            If lst?.Count > 0 AndAlso Not String.IsNullOrWhiteSpace(sFieldName) Then
                For Each obj In lst
                    If obj.FieldName.Equals(sFieldName, StringComparison.OrdinalIgnoreCase) Then
                        Return obj
                    End If
                Next
            End If
            Return Nothing
        End Function

    End Class
End Namespace
