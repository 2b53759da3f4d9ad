Option Explicit On

Namespace QUAVABEX
Public Module AccPBFieldID

    ''' <summary>
    ''' Finds Index corresponding to this data field
    ''' </summary>
    Public Sub ParseDataID(ByVal sDataID As String, ByRef sFieldID As String, ByRef lIndex As Integer)
        Dim iL As Integer
        Dim i As Integer
        Dim sIndex As String

        ' The trailing digits are the index: "PAD_City2" gives "PAD_City" and 2. With no digits
        ' the index is 0, and an all-digit input leaves an empty field id.
        sDataID = sDataID.Trim
        iL = 0
        For i = sDataID.Length - 1 To 0 Step -1
            If Char.IsDigit(sDataID.Chars(i)) = False Then
                Exit For
            End If
            iL = iL + 1
        Next

        sIndex = ""
        If iL > 0 Then
            If iL = sDataID.Length Then
                sIndex = sDataID
                sDataID = ""
            Else
                sIndex = sDataID.Substring(sDataID.Length - iL)
                sDataID = sDataID.Substring(0, sDataID.Length - iL)
            End If
        End If


        sFieldID = sDataID.Trim
        ' More than four digits gives 0, which also keeps CInt from overflowing.
        If sIndex.Length > 4 Then
            'the index is expected to be very limited (<10 typically)
            lIndex = 0
        Else
            lIndex = CInt(Val(sIndex))
        End If
    End Sub

    ''' <summary>
    ''' Creates the data id given a fieldid and an order
    ''' </summary>
    ''' <param name="lOrder">to distinguish list entries in multivalued fields. Set to -1 for single value fields.</param>
    Public Function CreateDataID(ByVal sFieldID As String, _
                                     Optional ByVal lOrder As Integer = -1) As String
        ' Order 0 yields "X0", which ParseDataID reads back as index 0, the same as plain "X".
        ' Field ids must not end in a digit, or the round trip splits them.
        If lOrder >= 0 Then
            Return sFieldID + lOrder.ToString
        Else
            Return sFieldID
        End If
    End Function
End Module
End Namespace
