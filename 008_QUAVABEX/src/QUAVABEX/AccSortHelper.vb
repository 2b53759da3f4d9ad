' Sorts the first iCount strings of an array in place by ordinal comparison, optionally ignoring
' case, using a bottom-up merge. Runs of length 1, 2, 4 and so on are merged in pairs by inserting
' each element of the right run into the left run and shifting the rest up. Only a strict
' less-than moves an element, so equal strings keep their order. Any runtime error, such as iCount
' exceeding the array length, is caught and reported as False, and the array may be left partly
' reordered.
Option Explicit On

Namespace QUAVABEX
''' <summary>
''' Sorts arrays either case-sensitive or case-insensitive. Case is preserved.
''' </summary>
Public NotInheritable Class AccSortHelper

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Sorts a string array alphabetically
    ''' </summary>
    ''' <returns>True if it succeeds, false otherwise</returns>
    Public Shared Function SortArray(ByRef sSort() As String, ByVal iCount As Integer, ByVal bCaseInsensitive As Boolean) As Boolean
        On Error GoTo L1

        Dim bRes As Boolean = False

        Dim iGaps As Integer
        Dim iStep As Integer
        Dim i As Integer
        Dim iM As Integer
        Dim j As Integer
        Dim jG As Integer
        Dim k As Integer
        Dim iU As Integer
        Dim iJ As Integer
        Dim iK As Integer
        Dim bSwapped As Boolean
        Dim sSwap As String = ""

        ' A negative iCount skips both branches and returns False without touching the array.
        If iCount = 0 Then
            bRes = True
        ElseIf iCount > 0 Then
            bRes = True

            If iCount > 2 Then
                iGaps = 2
                iStep = 1

                ' iStep is the length of the runs already sorted and iGaps the span of one
                ' left/right pair. For c,a,b the first pass gives a,c,b and the second inserts b
                ' between a and c.
                Do While iStep < iCount
                    iM = (iCount + iGaps - 1) \ iGaps
                    For j = 0 To iM - 1
                        jG = j * iGaps + iStep
                        If jG >= iCount Then
                            Exit For
                        End If
                        ' iU clips the right run at the array end when iCount is not a power of
                        ' two.
                        iU = jG + iStep - 1
                        If (iU >= iCount) Then
                            iU = iCount - 1
                        End If

                        iJ = 0
                        ' iJ and iK bound the part of the left run still to compare, counted from
                        ' jG - iStep; iK grows as insertions lengthen that run.
                        iK = iStep - 1

                        For i = jG To iU
                            For k = iJ To iK
                                bSwapped = False
                                If bCaseInsensitive Then
                                    If (String.Compare(sSort(i), sSort(jG - iStep + k), StringComparison.OrdinalIgnoreCase) < 0) Then
                                        bSwapped = True
                                    End If
                                Else
                                    If (String.Compare(sSort(i), sSort(jG - iStep + k), StringComparison.Ordinal) < 0) Then
                                        bSwapped = True
                                    End If
                                End If

                                If bSwapped Then
                                    sSwap = sSort(i)
                                    ' Shifts the rest of the left run up one slot; the last move
                                    ' lands on position i, whose value is already saved in sSwap.
                                    For n As Integer = (jG - iStep + iK) To jG - iStep + k Step -1
                                        sSort(n + 1) = sSort(n)
                                    Next
                                    sSort(jG - iStep + k) = sSwap
                                    iJ = iJ + 1
                                    iK = iK + 1
                                    Exit For
                                End If

                                ' Once iJ passes iK, the remaining right-run elements are no
                                ' smaller than the merged run, so they stay where they are.
                                iJ = iJ + 1
                            Next
                        Next
                    Next

                    iStep = iGaps
                    iGaps = iGaps * 2
                Loop
            ElseIf iCount = 2 Then
                'optimising swap for array count = 2
                bSwapped = False
                If bCaseInsensitive Then
                    If (String.Compare(sSort(1), sSort(0), StringComparison.OrdinalIgnoreCase) < 0) Then
                        bSwapped = True
                    End If
                Else
                    If (String.Compare(sSort(1), sSort(0), StringComparison.Ordinal) < 0) Then
                        bSwapped = True
                    End If
                End If

                If bSwapped Then
                    sSwap = sSort(1)
                    sSort(1) = sSort(0)
                    sSort(0) = sSwap
                End If
            End If
        End If

L0:
        On Error Resume Next

        Return bRes
L1:
        ' Resume L0 clears the error state and returns False.
        bRes = False
        Resume L0
    End Function
End Class
End Namespace
