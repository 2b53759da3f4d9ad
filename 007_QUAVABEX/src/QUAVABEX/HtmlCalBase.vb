' Shared HTML-building helpers for the calendar page generators that inherit this class: spacing
' and row constants, conversion of an integer color to hex, text escaping, table and cell markup,
' and in-page links. Every link is built by CreateHyperlink through HTML_ButtonCommand, which
' packs a command and its arguments into an "#acc" fragment rather than a real URL. The cell
' helpers share one set of alignment codes and one colspan rule. TableCellWithBG depends on
' FormatColor for its bgcolor value.
Namespace QUAVABEX
Public MustInherit Class HtmlCalBase

    Protected Const cSpace As String = "&nbsp;"
    Protected Const cSpace3 As String = "&nbsp;&nbsp;&nbsp;"
    Protected Const cBreak As String = "<br />"

    ''' <summary>
    ''' These are ReadOnly fields rather than Const because an interpolated string containing
    ''' Environment.NewLine is not a compile-time constant.
    ''' </summary>
    Protected ReadOnly cRowStart As String = $"<tr>{Environment.NewLine}"
    Protected ReadOnly cRowEnd As String = $"</tr>{Environment.NewLine}"

    ''' <summary>
    ''' The integer and the string are the same light gray. FormatColor(ciColorButtonFace) gives
    ''' csColorButtonFace, because all three bytes are equal and the byte swap changes nothing.
    ''' </summary>
    Protected Const ciColorButtonFace As Integer = 15790320 ' color(240,240,240) light gray
    Protected Const csColorButtonFace As String = "F0F0F0"

    ''' <summary>
    ''' Turns an integer that holds red in its low byte into RRGGBB text. The hex is padded to at
    ''' least six digits, only the last six are kept (higher digits are dropped), and the three byte
    ''' pairs are reversed. Example: 255 gives "FF", padded "000000FF", cut to "0000FF", reversed to
    ''' "FF0000".
    ''' </summary>
    Protected Function FormatColor(ByVal iColor As Integer) As String

        Dim sData As String = String.Concat("000000", Hex(iColor))
        sData = sData.Substring((sData.Length - 6))
        FormatColor = sData.Substring(4, 2) & sData.Substring(2, 2) & sData.Substring(0, 2)

    End Function


    ''' <summary>
    ''' Nothing or empty input returns an empty string. With bReplaceCrLf, only full
    ''' Environment.NewLine sequences get a &lt;br /&gt; in front, so the page shows the break and
    ''' the source keeps it.
    ''' </summary>
    Protected Function HTMLReplace(ByVal sData As String, Optional ByVal bReplaceCrLf As Boolean = False) As String

        If Not (String.IsNullOrEmpty(sData)) Then

            ' The ampersand is replaced first, so the entities added by the later replacements are
            ' not escaped again. Example: "A&B<" becomes "A&amp;B&lt;".
            sData = sData.Replace("&", "&amp;").Replace("""", "&quot;").Replace("<", "&lt;").Replace(">", "&gt;")

            If bReplaceCrLf Then sData = sData.Replace(Environment.NewLine, cBreak & Environment.NewLine)

            HTMLReplace = sData

        Else

            HTMLReplace = ""

        End If

    End Function

    Protected Function SimpleTableStartB(Optional iCols As Integer = 1) As String
        Return $"<table cols={iCols} width='100%' hspace='0' vspace='0' cellpadding='0' cellspacing='0' >{Environment.NewLine}"
    End Function

    Protected Function SimpleTableEnd() As String
        Return "</table>" & Environment.NewLine
    End Function

    ''' <summary>
    ''' sName is inserted without escaping, so callers can pass markup such as a styled span. The
    ''' tooltip becomes a title attribute only when it is not blank.
    ''' </summary>
    Protected Function CreateHyperlink(ByVal sLink As String, ByVal sName As String, Optional sToolTip As String = "", Optional sEntryID As String = "", Optional sDataID As String = "", Optional sParam As String = "", Optional sOwnerUid As String = "") As String

        If String.IsNullOrWhiteSpace(sToolTip) Then
            sToolTip = ""
        Else
            sToolTip = $" title='{sToolTip}'"
        End If
        Return $"<a href='{HTML_ButtonCommand(sLink, sEntryID, sDataID, sParam, sOwnerUid)}' {sToolTip} >{sName}</a>"

    End Function

    ''' <summary>
    ''' Builds "#acc" plus the command, then each non-blank argument in the fixed order EID, DataID,
    ''' Param, Owner, each with its own "?" prefix. Example: "calcatedit" with entry "42" and owner
    ''' "u7" gives "#acccalcatedit?EID=42?Owner=u7".
    ''' </summary>
    Private Function HTML_ButtonCommand(ByVal sCommand As String, Optional sEntryID As String = "", Optional sDataID As String = "", Optional sParam As String = "", Optional sOwnerUid As String = "") As String
        On Error Resume Next
        If String.IsNullOrWhiteSpace(sEntryID) Then
            sEntryID = ""
        Else
            sEntryID = "?EID=" & sEntryID
        End If
        If String.IsNullOrWhiteSpace(sDataID) Then
            sDataID = ""
        Else
            sDataID = "?DataID=" & sDataID
        End If
        If String.IsNullOrWhiteSpace(sParam) Then
            sParam = ""
        Else
            sParam = "?Param=" & sParam
        End If
        If String.IsNullOrWhiteSpace(sOwnerUid) Then
            sOwnerUid = ""
        Else
            sOwnerUid = "?Owner=" & sOwnerUid
        End If

        HTML_ButtonCommand = $"#acc{sCommand}{sEntryID}{sDataID}{sParam}{sOwnerUid}"

    End Function

    Protected Function myNoZoomScript() As String
        Return "<script type=""text/javascript"">" & Environment.NewLine & My.Resources.NoZoomJS & "</script>" & Environment.NewLine
    End Function

#Region "TableCell"
    Protected Function TableCellSimple(ByVal sData As String) As String
        Return $"<td align='left' valign='top'>{sData}</td>{Environment.NewLine}"
    End Function
    Protected Function TableCellSpan(ByVal sData As String, ByVal iSpan As Integer) As String
        Dim sSpan As String = ""
        If iSpan > 1 Then sSpan = $" colspan='{iSpan}' "
        Return $"<td align='left' valign='top' {sSpan}>{sData}</td>{Environment.NewLine}"
    End Function

    ''' <summary>
    ''' iHAlign 1 means right and 2 means center; any other value means left. A span of 1 or less
    ''' adds no colspan.
    ''' </summary>
    Protected Function TableCell2(ByVal sData As String, Optional iSpan As Integer = 1, Optional iHAlign As Integer = 0) As String

        On Error Resume Next

        Dim sSpan As String = ""
        Dim sAlign As String

        If iSpan > 1 Then sSpan = $" colspan='{iSpan}' "
        If iHAlign = 1 Then
            sAlign = " align='right' "
        ElseIf iHAlign = 2 Then
            sAlign = " align='center' "
        Else
            sAlign = " align='left' "
        End If

        TableCell2 = $"<td {sAlign}{sSpan} valign='top'>{sData}</td>{Environment.NewLine}"

    End Function

    Protected Function TableCellWithBG(ByVal sData As String, ByVal bUseBackgroundColor As Boolean, ByVal iBackgroundColor As Integer, Optional iSpan As Integer = 1, Optional iHAlign As Integer = 0) As String

        On Error Resume Next

        Dim sSpan As String = ""

        If iSpan > 1 Then sSpan = $" colspan='{iSpan}' "
        Dim sBGColor As String = ""
        ' iBackgroundColor is ignored unless bUseBackgroundColor is set.
        If bUseBackgroundColor Then sBGColor = $" bgcolor='#{FormatColor(iBackgroundColor)}' "

        Dim sAlign As String
        If iHAlign = 1 Then
            sAlign = " align='right' "
        ElseIf iHAlign = 2 Then
            sAlign = " align='center' "
        Else
            sAlign = " align='left' "
        End If

        TableCellWithBG = $"<td {sBGColor}{sAlign}{sSpan} valign='top'>{sData}</td>{Environment.NewLine}"

    End Function
#End Region

End Class
End Namespace
