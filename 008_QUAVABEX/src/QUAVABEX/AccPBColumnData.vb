' Keeps one entry's column values in a string array that is used from index 1, while miColumnCount
' holds the highest index in use. Values come in through SetColumnData (bulk copy),
' SetColumnDataItem (set one index) or AddToColumnData (append). GetColumnData returns a copy in
' which slot 0 is filled from EntryID.
Namespace QUAVABEX
Public Class AccPBColumnData
    Dim miColumnCount As Integer
    Dim msColumnData() As String

    Public Property Key As String
    Public Property EntryID As String

    Public Sub SetColumnData(ByVal sData() As String, ByVal iColumnCount As Integer)
        If iColumnCount < 0 Then
            iColumnCount = 0
        End If

        ' ReDim to n gives indexes 0..n. Slots 1..n are copied, so sData needs at least n+1
        ' elements.
        ReDim msColumnData(iColumnCount)
        For iIndex As Integer = 1 To iColumnCount
            msColumnData(iIndex) = sData(iIndex)
        Next

        miColumnCount = iColumnCount
    End Sub

    Public Sub SetColumnDataItem(ByVal sData As String, ByVal lIndex As Integer)
        If lIndex >= 0 Then
            ' The array grows only when the index is past the current count. For example, count 3
            ' with index 5 resizes to 0..5 and sets the count to 5.
            If miColumnCount < lIndex OrElse miColumnCount = 0 Then
                ReDim Preserve msColumnData(lIndex)
                miColumnCount = lIndex
            End If
            msColumnData(lIndex) = sData
        End If
    End Sub

    Public Sub GetColumnData(ByRef sData() As String, ByRef lColumnCount As Integer)
        lColumnCount = miColumnCount
        If lColumnCount < 0 Then
            lColumnCount = 0
        End If

        ' A count of 2 yields a three-slot array: slot 0 gets EntryID and slots 1–2 get the stored
        ' values.
        ReDim sData(lColumnCount)
        sData(0) = EntryID
        For iIndex As Integer = 1 To lColumnCount
            sData(iIndex) = msColumnData(iIndex)
        Next
    End Sub

    Public Sub AddToColumnData(ByVal sData As String)
        If miColumnCount < 0 Then
            miColumnCount = 0
        End If
        ' Example: with a count of 2, the array is resized to 0..3, the value goes to index 3, and
        ' the count becomes 3.
        ReDim Preserve msColumnData(miColumnCount + 1)
        msColumnData(miColumnCount + 1) = sData
        miColumnCount += 1
    End Sub

    Public Function IsInColumnData(ByVal sData As String) As Boolean
        On Error GoTo Error_Routine
        Dim bFound As Boolean

        For iIndex As Integer = 1 To miColumnCount
            If sData = msColumnData(iIndex) Then
                bFound = True
            End If
        Next

lbl_Exit:
        On Error GoTo 0
        IsInColumnData = bFound
        Exit Function

' Any runtime error during the scan makes the function report False.
Error_Routine:
        bFound = False
        Resume lbl_Exit
    End Function
End Class
End Namespace
