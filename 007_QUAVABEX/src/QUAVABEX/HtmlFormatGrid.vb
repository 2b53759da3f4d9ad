' Turns an array of delimited text lines into a complete HTML page with one bordered table: one
' row per line and one cell per field. FormatGrid builds the rows, and myAddBodyTags then wraps
' them with the FormatStyles rules and the no-zoom script. The class does not inherit HtmlCalBase,
' so it keeps its own space constant and script helper.
Namespace QUAVABEX
Public Class HtmlFormatGrid

    Private Const cSpace As String = "&nbsp;"

    ''' <summary>
    ''' Only indexes 0 to iItemCount - 1 are read. With bFirstItemIsHeader, item 0 is either given
    ''' class tr-header or skipped, depending on bIncludeHeader; without it, every row is tr-item.
    ''' </summary>
    Public Function FormatGrid(ByVal iItemCount As Integer, ByVal sItemText() As String, ByVal sItemColSeparator As String,
                               ByVal bFirstItemIsHeader As Boolean, ByVal bIncludeHeader As Boolean) As String

        On Error Resume Next

        Dim iColMax As Integer
        Dim sCols() As String = Nothing
        Dim sTxt As String = ""
        Dim sTD As String = ""
        Dim sRow As String = ""
        Dim sTrClass As String = "tr-item"

        'OPTIONS
        'Display First Item as a Header with Column Names
        'if bIncludeHeader is false, throw away this header and dont display it

        'set starting point
        Dim iStartAt As Integer = 0
        If bFirstItemIsHeader Then
            If bIncludeHeader Then
                'include first item as header item (column names)
                'starts at item zero
                sTrClass = "tr-header"
            Else
                'do not include first item
                iStartAt = 1
            End If
        End If

        ' split each string to build a row
        For n = iStartAt To iItemCount - 1

            ' Split of an empty line gives one empty field, so such a line becomes a single &nbsp;
            ' cell.
            sCols = Split(sItemText(n), sItemColSeparator)
            sTD = ""
            Dim iColMaxB = UBound(sCols)
            ' iColMax ends as the widest row's cell count. For example, "a;b;c" split on ";" has
            ' UBound 2, which sets it to 3. Narrower rows are not padded.
            If iColMax <= iColMaxB Then iColMax = iColMaxB + 1
            For iCol = 0 To iColMaxB
                sTxt = sCols(iCol)
                If sTxt.Length = 0 Then
                    ' &nbsp; keeps an empty cell from collapsing, so its padding and borders still
                    ' show.
                    sTxt = cSpace
                Else
                    ' Example: "a<b" becomes "a&lt;b".
                    sTxt = System.Net.WebUtility.HtmlEncode(sTxt)
                End If
                sTD &= $"<td>{sTxt}</td>"
            Next
            If sTD.Length > 0 Then
                sRow &= $"<tr class='{sTrClass}'>{sTD}</tr>{Environment.NewLine}"
            End If

            ' The header class applies only to the first row written.
            sTrClass = "tr-item"

        Next n

        ' If no rows were processed there is no table element, and the body holds only the script.
        If iColMax > 0 Then
            sRow = $"<table>{sRow}</table>{Environment.NewLine}"
        End If

        FormatGrid = myAddBodyTags(sRow)

    End Function

    Private Function myAddBodyTags(ByVal sData As String) As String

        On Error Resume Next

        myAddBodyTags = $"<!DOCTYPE html><html lang='en' xmlns='http://www.w3.org/1999/xhtml'><head><meta charset='utf-8' /><meta http-equiv='X-UA-Compatible' content='IE=edge' />{Environment.NewLine}{FormatStyles()}{Environment.NewLine}</head><body>{Environment.NewLine}{sData}{myNoZoomScript()}</body></html>"

    End Function

    Protected Function myNoZoomScript() As String
        Return "<script type=""text/javascript"">" & Environment.NewLine & My.Resources.NoZoomJS & "</script>"
    End Function

    Private Function FormatStyles() As String

        On Error Resume Next

        Dim sFont As String = "font-family: Segoe UI, Arial, Helvetica, sans-serif;"        'normal
        ' Evaluates to 11pt.
        Dim sFontBegin = $"font-size: {12 - 1}pt;"
        Dim sForeColor As String = "color: #000000;"                 'black
        Dim sBackColor As String = "background-color: #FFFFFF;"      'white

        Dim sStyle = $"<style>{Environment.NewLine}{My.Resources.reset}{String.Format("html, body {{{0}{1}{2}{3}}}", sForeColor, sBackColor, sFont, sFontBegin)}{Environment.NewLine}table {{width:100%;border:2px solid black;}}{Environment.NewLine}td {{padding: 4px;}}{Environment.NewLine}.tr-header {{border-bottom: 2px solid black;}}{Environment.NewLine}.tr-item {{border-bottom: 1px solid gray;}}{Environment.NewLine}</style>{Environment.NewLine}"

        FormatStyles = sStyle

    End Function

End Class
End Namespace
