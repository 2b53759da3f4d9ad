Namespace QUAVABEX
''' <summary>
''' The start of a WordPerfect 6.0 merge data file: the file prefix and a field-name record (the
''' merge id, then FIELD1 to FIELDn), each name ended with the same field and record codes that
''' AccMenuMerge2ContactApi writes after each value, so the records that follow line up with it.
''' </summary>
Public Class AccMenuMergeHeaderWP
    ''' <summary>The fields each contact record holds before its custom fields (AccMenuMerge2ContactApi: 0 to 20).</summary>
    Friend Const mcStandardFieldCount As Integer = 21
    Public Property Header As String = ""
    Public Property HeaderRecord As String = ""

    ''' <summary>
    ''' lFieldCount is the number of custom merge fields; the names cover the standard fields too.
    ''' Report documents use the same columns as the other documents, so bIsReport changes nothing
    ''' in the names.
    ''' </summary>
    Public Sub SetValues(ByVal lFieldCount As Integer, ByVal bIsReport As Boolean)
        Dim sEndField As String = Chr(222) & vbLf & vbLf & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(0) & vbLf & ChrW(0) & Chr(222) & Chr(204)
        Dim sEndRecord As String = Chr(222) & System.Environment.NewLine & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(12) & ChrW(0) &
            Chr(222) & Chr(208) & Chr(9) & ChrW(12) & ChrW(0) & ChrW(0) & ChrW(2) & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(12) & ChrW(0) & Chr(208)

        ' The 16-byte prefix: signature, document start (16), product 1, file type 10 (document),
        ' version 2.0, no encryption.
        Header = Chr(255) & "WPC" & ChrW(16) & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(1) & ChrW(10) & ChrW(2) & ChrW(0) &
            ChrW(0) & ChrW(0) & ChrW(0) & ChrW(0)

        Dim sb As New System.Text.StringBuilder("ID" & sEndField)
        For lField As Integer = 1 To mcStandardFieldCount + lFieldCount
            sb.Append("FIELD" & lField.ToString & sEndField)
        Next
        sb.Append(sEndRecord)
        HeaderRecord = sb.ToString
    End Sub
End Class

''' <summary>
''' The parts of a Word (RTF) merge data file: the document start, a field-name row (the merge id,
''' then FIELD1 to FIELDn) in the tab and paragraph codes of the data rows, and the closing brace.
''' </summary>
Public Class AccMenuMergeHeaderWord
    Public Property Header As String = ""
    Public Property HeaderRecord As String = ""
    Public Property Footer As String = ""

    ''' <summary>
    ''' lFieldCount is the number of custom merge fields; the names cover the standard fields too.
    ''' Report documents use the same columns as the other documents, so bIsReport changes nothing
    ''' in the names.
    ''' </summary>
    Public Sub SetValues(ByVal lFieldCount As Integer, ByVal bIsReport As Boolean)
        Header = "{\rtf1\ansi\deff0{\fonttbl{\f0 Times New Roman;}}\pard\plain\f0\fs20 "
        Dim sb As New System.Text.StringBuilder("ID")
        For lField As Integer = 1 To AccMenuMergeHeaderWP.mcStandardFieldCount + lFieldCount
            sb.Append("\tab FIELD" & lField.ToString)
        Next
        sb.Append("\par ")
        HeaderRecord = sb.ToString
        Footer = "}"
    End Sub
End Class
End Namespace
