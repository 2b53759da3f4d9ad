' Builds the HTML fragments that calendar renderers concatenate into a page: tables, rows, cells,
' links, a script block and escaped text. Each helper returns a string, and most end with NewLine
' so callers can join the pieces directly. Colors arrive as integers and pass through FormatColor
' before they reach a bgcolor attribute. Links go through HTML_ButtonCommand, which builds an
' in-page "#acc" fragment rather than a real URL.
Imports System.Environment

Namespace QUAVABEX.CalHtml
Public MustInherit Class CalHtmlBase

#Region "Constants"

#Disable Warning CA1707 ' Identifiers should not contain underscores
    Protected Const cSpace As String = "&nbsp;"
    Protected Const cSpace3 As String = "&nbsp;&nbsp;&nbsp;"
#Enable Warning CA1707 ' Identifiers should not contain underscores
    Protected Const cBreak As String = "<br />"

    ''' <summary>
    ''' Set in the constructor rather than as constants because NewLine is a runtime property, not a
    ''' compile-time value.
    ''' </summary>
    Protected ReadOnly cRowStart As String
    Protected ReadOnly cRowEnd As String

    ''' <summary>
    ''' 15790320 is hex F0F0F0, so FormatColor(ciColorButtonFace) gives the same string as
    ''' csColorButtonFace.
    ''' </summary>
    Protected Const ciColorButtonFace As Integer = 15790320
    Protected Const csColorButtonFace As String = "F0F0F0"

#End Region

#Region "Constructor"
    Protected Sub New()
        MyBase.New()
        cRowStart = $"<tr>{NewLine}"
        cRowEnd = $"</tr>{NewLine}"
    End Sub

#End Region

#Region "Protected"

    ''' <summary>
    ''' Pads the hex value to six digits and reverses the byte pairs, so the low byte becomes the
    ''' first (red) pair; for example 255 gives "0000FF", which becomes "FF0000". Higher bytes are
    ''' dropped by taking only the last six digits.
    ''' </summary>
    Protected Function FormatColor(ByVal iColor As Integer) As String
        Dim s As String = "000000" & Hex(iColor)
        s = s.Substring((s.Length - 6))
        Return s.Substring(4, 2) & s.Substring(2, 2) & s.Substring(0, 2)
    End Function

    Protected Function HTMLReplace(ByVal sData As String, Optional ByVal bReplaceCrLf As Boolean = False) As String

        If Not String.IsNullOrEmpty(sData) Then
            ' The "&" must be escaped first; otherwise the ampersands in the entities added
            ' afterwards would be escaped a second time.
            sData = sData.Replace("&", "&amp;").Replace(Chr(34), "&quot;").Replace("<", "&lt;").Replace(">", "&gt;")
            ' Keeps each NewLine and puts a <br /> in front of it, so line breaks show in the
            ' rendered HTML.
            If bReplaceCrLf Then sData = sData.Replace(NewLine, $"{cBreak}{NewLine}")
            Return sData
        Else
            ' Both null and empty input give an empty string, so callers can append the result
            ' without checking it.
            Return ""
        End If

    End Function

    ''' <summary>
    ''' The two table starts differ only in cellpadding: A uses 2 and B uses 0.
    ''' </summary>
    Protected Function SimpleTableStartA(Optional ByVal iCols As Integer = 1) As String
        Return $"<table cols={iCols} width='100%' hspace='0' vspace='0' cellpadding='2' cellspacing='0' >{NewLine}"
    End Function

    Protected Function SimpleTableStartB(Optional ByVal iCols As Integer = 1) As String
        Return $"<table cols={iCols} width='100%' hspace='0' vspace='0' cellpadding='0' cellspacing='0' >{NewLine}"
    End Function

    Protected Function SimpleTableEnd() As String
        Return $"</table>{NewLine}"
    End Function

    Protected Function SimpleTableRow(ByVal sData As String) As String
        Return $"<tr><td align='left' valign='top' >{sData}</td></tr>{NewLine}"
    End Function

    Protected Function SimpleTableRowShaded(ByVal sData As String) As String
        Return $"<tr><td align='left' valign='top' bgcolor='#{csColorButtonFace}'>{sData}</td></tr>{NewLine}"
    End Function

    Protected Function CreateHyperlink(ByVal sLink As String,
                                       ByVal sName As String,
                                       Optional ByVal sToolTip As String = "",
                                       Optional ByVal sEntryID As String = "",
                                       Optional ByVal sDataID As String = "",
                                       Optional ByVal sParam As String = "",
                                       Optional ByVal sOwnerUid As String = "") As String
        'Used to create a link that executes in this thread.
        '   <a href='#acc[sLink]?EID=[sEntryID]?DataID=[sDataID]?Param=[sParam]?Owner=[sOwnerUid]' >[sName]</a>
        '   NO NEED TO html Encode these 2 items
        '   So make sure teh source info for sLink and sName are html encoded before calling this sub
        If (String.IsNullOrWhiteSpace(sToolTip)) Then
            ' A blank tooltip leaves out the title attribute altogether instead of writing an
            ' empty one.
            sToolTip = ""
        Else
            sToolTip = $" title='{sToolTip}'"
        End If
        Return $"<a href='{HTML_ButtonCommand(sLink, sEntryID, sDataID, sParam, sOwnerUid)}' {sToolTip} >{sName}</a>"
    End Function

    Private Function HTML_ButtonCommand(ByVal sCommand As String,
                                       Optional ByVal sEntryID As String = "",
                                       Optional ByVal sDataID As String = "",
                                       Optional ByVal sParam As String = "",
                                       Optional ByVal sOwnerUid As String = "") As String
        ' If an argument is Nothing, its .Length check fails and the line is skipped; the Nothing
        ' value then adds nothing when interpolated.
        On Error Resume Next
        '  Do NOT return the full path name.  Just take the incoming button location from the HTML <button location=xxxx >
        If sEntryID.Length > 0 Then sEntryID = $"?EID={sEntryID}"
        If sDataID.Length > 0 Then sDataID = $"?DataID={sDataID}"
        If sParam.Length > 0 Then sParam = $"?Param={sParam}"
        If sOwnerUid.Length > 0 Then sOwnerUid = $"?Owner={sOwnerUid}"
        ' Only non-empty parts are added, each with its own "?" prefix; for example command "Edit"
        ' with EntryID "5" and Param "x" gives "#accEdit?EID=5?Param=x".
        Return $"#acc{sCommand}{sEntryID}{sDataID}{sParam}{sOwnerUid}"

    End Function

    Protected Function myNoZoomScript() As String
        'This script disables mouse scroll wheel zooming
        Return $"<script type=""text/javascript"">{NewLine}{My.Resources.NoZoomJS}</script>{NewLine}"
    End Function

    Protected Function TableCellSimple(ByVal sData As String) As String
        Return $"<td align='left' valign='top'>{sData}</td>{NewLine}"
    End Function

    Protected Function TableCellSpan(ByVal sData As String, ByVal iSpan As Integer) As String
        Dim sSpan As String = ""
        ' A colspan is written only for values above 1, because a single column is the default.
        If iSpan > 1 Then sSpan = $" colspan='{iSpan}' "
        Return $"<td align='left' valign='top' {sSpan}>{sData}</td>{NewLine}"
    End Function

    Protected Function TableCell2(ByVal sData As String, Optional ByVal iSpan As Integer = 1,
                                  Optional ByVal iHAlign As Integer = 0) As String
        On Error Resume Next
        Dim sSpan As String = ""
        If iSpan > 1 Then sSpan = $" colspan='{iSpan}' "
        Dim sAlign As String
        ' The alignment codes are 1 for right and 2 for center; 0 and any other value give left.
        If iHAlign = 1 Then
            sAlign = " align='right' "
        ElseIf iHAlign = 2 Then
            sAlign = " align='center' "
        Else
            sAlign = " align='left' "
        End If
        Return $"<td {sAlign}{sSpan} valign='top'>{sData}</td>{NewLine}"

    End Function

    Protected Function TableCellWithBG(ByVal sData As String, ByVal bUseBackgroundColor As Boolean, ByVal iBackgroundColor As Integer,
                                     Optional iSpan As Integer = 1,
                                     Optional ByVal iHAlign As Integer = 0) As String
        On Error Resume Next
        Dim sSpan As String = ""
        If iSpan > 1 Then sSpan = $" colspan='{iSpan}' "

        Dim sBColor As String = ""
        ' Adds a background only when asked, so iBackgroundColor is ignored if bUseBackgroundColor
        ' is False.
        If bUseBackgroundColor Then sBColor = $" bgcolor='#{FormatColor(iBackgroundColor)}' "

        Dim sAlign As String
        If iHAlign = 1 Then
            sAlign = " align='right' "
        ElseIf iHAlign = 2 Then
            sAlign = " align='center' "
        Else
            sAlign = " align='left' "
        End If
        Return $"<td {sBColor}{sAlign}{sSpan} valign='top'>{sData}</td>{NewLine}"

    End Function

    Protected Function SimpleTableLine(Optional ByVal sColor As String = "#000000",
                                      Optional ByVal iColSpan As Integer = 1, Optional ByVal iHeight As Integer = 1) As String

        ' Height and colspan are raised to at least 1, and a blank color falls back to black, so
        ' the markup always stays well formed.
        If iHeight < 1 Then iHeight = 1
        If iColSpan < 1 Then iColSpan = 1
        If String.IsNullOrWhiteSpace(sColor) Then sColor = "#000000"
        Dim sClass As String
        If iHeight = 1 Then
            sClass = "tr-line1"
        ElseIf iHeight = 2 Then
            sClass = "tr-line2"
        Else
            ' Any height of 3 or more uses the same tr-line4 class; the cell itself stays empty,
            ' and the line's look comes from the class and the bgcolor.
            sClass = "tr-line4"
        End If
        Return $"<tr class='{sClass}'><td class='{sClass}' colspan='{iColSpan}' bgcolor='{sColor}'></td></tr>{NewLine}"

    End Function

#End Region

End Class
End Namespace
