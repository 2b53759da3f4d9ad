Namespace QUAVABEX
Public NotInheritable Class StringListHelper
    ''' <summary>
    ''' The constructor is private, so the class is never created and only its shared members are
    ''' used.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' A null list counts as empty and order is ignored. A difference in count alone means changed.
    ''' </summary>
    Public Shared Function IsListChanged(lst1 As List(Of String), lst2 As List(Of String)) As Boolean
        Dim cnt1 As Integer, cnt2 As Integer
        ' For a null list, ?.Count gives Nothing, so the comparison is Nothing and If treats it as
        ' False, leaving the count at 0.
        If lst1?.Count > 0 Then cnt1 = lst1.Count
        If lst2?.Count > 0 Then cnt2 = lst2.Count
        If cnt1 <> cnt2 Then
            Return True
        End If
        If cnt1 = 0 Then
            Return False
        End If
        ' Only lst1's items are looked up in lst2, so duplicates can hide a change: {"a","a"}
        ' against {"a","b"} returns False.
        For Each ID As String In lst1
            If Not lst2.Contains(ID) Then
                Return True
            End If
        Next
        Return False
    End Function
    'Returns True if something was removed
    Public Shared Function RemoveCommon(lst1 As List(Of String), lst2 As List(Of String)) As Boolean
        If lst1?.Count > 0 Then
            If lst2?.Count > 0 Then
                Dim common As List(Of String)
                common = New List(Of String)
                ' Matches are collected first because removing items from lst1 inside this loop
                ' would throw.
                For Each ID As String In lst1
                    If lst2.Contains(ID) Then
                        common.Add(ID)
                    End If
                Next
                If common.Count > 0 Then
                    For Each ID As String In common
                        ' Each Remove drops one occurrence; for example, lst1 {a,b,a} with lst2
                        ' {a,c} gives common {a,a}, leaving lst1 {b} and lst2 {c}.
                        lst1.Remove(ID)
                        lst2.Remove(ID)
                    Next
                    Return True
                End If
            End If
        End If
        Return False
    End Function
End Class
End Namespace
