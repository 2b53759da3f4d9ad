Imports DorvaZa.CalDayColor

Namespace QUAVABEX
    ''' <summary>
    ''' Builds the day colour key as an HTML table from a DayColorListResult. Call one of the Setup
    ''' methods before formatting, because New leaves every flag False and every string Nothing.
    ''' With no Setup call there is no heading and no hyperlinks.
    ''' </summary>
    Public Class HtmlCalDayColors
        Inherits HtmlCalBase

        'Notes: 
        '   This class does not inherit from the QUAVABEXCalError and therefore does not contain ClearError or ErrorDescription.
        '   Routines return a string, empty if an error (similar to ClearError and ErrorDescription, with String.IsNullOrEmpty(sReturn) used instead of ErrorDescription.Length > 0

        'Customizations in this Class
        Private mbShowDayColorKeyHeading As Boolean                     'default is True
        Private msDayColorKeyHeading As String                          'default is "Day Colors", used when ShowDayColorKeyHeading = True
        Private mbShowDayColorKeySubHeading As Boolean                  'default is False
        Private msDayColorKeySubHeading As String                       'default is empty, used when ShowDayColorKeySubHeading = True

        Private mbShowInactiveDayColorKeys As Boolean                   'default is False
        Private mbDayColorKeyNewHyperlinksOn As Boolean                 'default:  DayColorKey NEW  hyperlink with tooltip
        Private mbDayColorKeyEditHyperlinksOn As Boolean                'default:  DayColorKey name (attached to ColorChip) hyperlinks with tooltip
        Private mbDayColorKeySelectHyperlinksOn As Boolean              'default:  DayColorKey name (attached to ColorChip) hyperlinks with tooltip
        Private msDayColorKeySelectTip As String                        'default is "Click here to Select this Day Color"
        Private mbDayColorKeyInactiveShowHyperlinkOn As Boolean         'default: no, greyed SHOW INACTIVE HyperLink
        Private mbDayColorKeyInactiveHideHyperlinkOn As Boolean         'default: no, greyed HIDE INACTIVE HyperLink

        Private mbShowDayColorKeyMulticolor As Boolean                  'default is False   >>>>  displays Multicolored with color chip when more than two active colors

        'DayColors display styles


        ' span tag for HTML
        Private Const cStyle1 As String = "<span class='"
        Private Const cStyle2 As String = "'>"
        Private Const cStyleEnd As String = "</span>"
        ' style class names
        Private Const cStyleColorKeyHeading As String = "oa-colorkeyhead"
        Private Const cStyleColorKeySubHeading As String = "oa-colorkeysubhead"
        Private Const cStyleColorKey As String = "oa-colorkey"
        Private Const cStyleNewColorKey As String = "oa-newcolorkey"
        Private Const cStyleInactiveColorKey As String = "oa-newcolorkey" 'i.e. same as New, for now at least

        'private constants
        '   these are not in modVisualStyles because they are exclusively used here.

        Private Const cStyleStartColorKeyHeading As String = cStyle1 & cStyleColorKeyHeading & cStyle2
        Private Const cStyleStartColorKeySubHeading As String = cStyle1 & cStyleColorKeySubHeading & cStyle2
        Private Const cStyleStartColorKey As String = cStyle1 & cStyleColorKey & cStyle2
        Private Const cStyleStartNewColorKey As String = cStyle1 & cStyleNewColorKey & cStyle2
        Private Const cStyleStartInactiveColorKey As String = cStyle1 & cStyleInactiveColorKey & cStyle2
        Private Const cNewColor As String = "NEW"
        Private Const cNewColorTip As String = "Add a New Day Color"

        Private Const cEditColorTip As String = "Edit Day Color"

        Private Const cInactiveColorKeyShow As String = "SHOW INACTIVE"
        Private Const cInactiveColorKeyShowTip As String = "Show Inactive Colors"
        Private Const cInactiveColorKeyHide As String = "HIDE INACTIVE"
        Private Const cInactiveColorKeyHideTip As String = "Hide Inactive Colors"

        ''' <summary>
        ''' Colors Default initialization
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Colors the default initialization.
        ''' </summary>
        Private Sub mySetupInit()
            On Error Resume Next
            ' The defaults listed beside the fields take effect only here. Each Setup method calls
            ' this first, so settings from an earlier Setup call never carry over.
            mbShowDayColorKeyHeading = True
            msDayColorKeyHeading = "Day Colors"

            msDayColorKeySelectTip = "Click here to Select this Day Color"
            mbShowDayColorKeySubHeading = False
            msDayColorKeySubHeading = ""

            '  ColorKey DayColor and DayColorFilter associations
            mbShowInactiveDayColorKeys = False
            mbDayColorKeyNewHyperlinksOn = True
            mbDayColorKeyEditHyperlinksOn = True
            mbDayColorKeySelectHyperlinksOn = False
            mbDayColorKeyInactiveShowHyperlinkOn = False
            mbDayColorKeyInactiveHideHyperlinkOn = False

            mbShowDayColorKeyMulticolor = False

        End Sub

        ''' <summary>
        ''' Setups the color of the day.
        ''' </summary>
        ''' <param name="bShowInactiveColorKeys"> whether to display inactive day colors</param>
        ''' <param name="sSubHeading"> an optional color key subheading that might be used as a caution or instruction.</param>
        Public Sub SetupDayColorKey(bShowInactiveColorKeys As Boolean, sSubHeading As String)
            On Error Resume Next
            ' Reset to the defaults before applying the arguments, so a previous select or list
            ' setup does not leave its links or tips behind.
            mySetupInit()
            mbShowInactiveDayColorKeys = bShowInactiveColorKeys
            ' A Nothing, empty or whitespace-only subheading hides the subheading row. Otherwise
            ' the text is stored trimmed.
            mbShowDayColorKeySubHeading = Not String.IsNullOrWhiteSpace(sSubHeading)
            If mbShowDayColorKeySubHeading Then msDayColorKeySubHeading = sSubHeading.Trim
            ' Exactly one of the two toggle links is on. SHOW INACTIVE appears while inactive
            ' colours are hidden, and HIDE INACTIVE while they are shown.
            mbDayColorKeyInactiveShowHyperlinkOn = Not bShowInactiveColorKeys
            mbDayColorKeyInactiveHideHyperlinkOn = bShowInactiveColorKeys
            ' The "3 or more colors" row is only enabled in this key mode, not in either select
            ' mode.
            mbShowDayColorKeyMulticolor = True

        End Sub

        ''' <summary>
        ''' Setups the day color select key.
        ''' </summary>
        Public Sub SetupDayColorSelectKey()
            On Error Resume Next
            mySetupInit()
            msDayColorKeyHeading = "Available Day Colors"
            msDayColorKeySelectTip = "Click here to Select this Day Color"
            ' Edit links must be turned off, because they take precedence over select links when
            ' the rows are built.
            mbDayColorKeyNewHyperlinksOn = False
            mbDayColorKeyEditHyperlinksOn = False
            mbDayColorKeySelectHyperlinksOn = True
            mbDayColorKeyInactiveShowHyperlinkOn = False
            mbDayColorKeyInactiveHideHyperlinkOn = False
        End Sub

        Public Sub SetupDayColorSelectList()
            On Error Resume Next
            mySetupInit()
            msDayColorKeyHeading = "Selected Colors"
            ' The hyperlink command is still "daycolorkeyselect". Only this tooltip tells the user
            ' that clicking removes the colour from the list.
            msDayColorKeySelectTip = "Click here to Remove this Day Color"
            mbDayColorKeyNewHyperlinksOn = False
            mbDayColorKeyEditHyperlinksOn = False
            mbDayColorKeySelectHyperlinksOn = True
            mbDayColorKeyInactiveShowHyperlinkOn = False
            mbDayColorKeyInactiveHideHyperlinkOn = False
        End Sub

        ''' <summary>
        ''' Format a Day Color list for display as a Day Color Key HTML string
        ''' </summary>
        ''' <param name="uDayColorKeys"></param>
        ''' <returns>HTML string when successful, returns empty string on ERROR</returns>
        Public Function FormatDayColorsApi(uDayColorKeys As DayColorListResult) As String
            On Error Resume Next

            ' A Nothing list makes the raw table empty, so the result is then a page with an empty
            ' body.
            Return myColorKey_AddBodyTags(FormatDayColorsRawApi(uDayColorKeys))
        End Function

        ''' <summary>
        ''' Format a Day Color list for display as a Day Color Key HTML string
        ''' </summary>
        ''' <param name="uDayColorKeys"></param>
        ''' <returns>HTML string when successful, returns empty string on ERROR</returns>
        Private Function FormatDayColorsRawApi(uDayColorKeys As DayColorListResult) As String
            On Error Resume Next

            Dim sReturn As String = ""
            Dim sRow As String = ""
            Dim sCol As String = ""
            Dim sCaption As String = ""

            ' A Nothing DayColors is replaced in the caller's object. The heading and NEW link are
            ' still produced for an empty list.
            If uDayColorKeys Is Nothing Then Return ""

            If uDayColorKeys.DayColors Is Nothing Then uDayColorKeys.DayColors = New List(Of DayColorItem)

            '  show heading Event Colors
            Dim bHaveInactiveColors As Boolean
            ' Inactive colours are scanned across the whole list, including ones that will not be
            ' displayed. This decides whether a SHOW/HIDE INACTIVE row is needed at all.
            For Each uDayColorItem As DayColorItem In uDayColorKeys.DayColors
                If uDayColorItem.IsInactive Then
                    bHaveInactiveColors = True
                    Exit For
                End If
            Next

            ' Used for the thin top row and the heading cell background. The 15% first cell in the
            ' top row fixes the width of the chip column for every row below.
            Dim iColorButtonFace As Integer = ciColorButtonFace
            Dim sColorButtonFace As String = csColorButtonFace

            'TR for the Color Chip
            sReturn = "<tr class='tr-line1'>" & String.Format("<td class='tr-line1' style='width:15%; background-color:#{0}'></td>", sColorButtonFace) _
                    & String.Format("<td class='tr-line1' style='background-color:#{0}'></td>", sColorButtonFace) _
                    & "</tr>" & Environment.NewLine
            'Caption and Color Name are in the Label TD
            If mbShowDayColorKeyHeading Then

                ' The heading is escaped before the span and link markup is added, so only the
                ' user text is escaped.
                sCaption = HTMLReplace(msDayColorKeyHeading, False)
                If mbDayColorKeyNewHyperlinksOn Then
                    Dim sNewColor As String = cStyleStartNewColorKey & CreateHyperlink("daycolorkeynew", cNewColor, cNewColorTip, "", "", "",
                                                                                        uDayColorKeys.OwnerUid) & cStyleEnd
                    sCaption = sCaption & " " & sNewColor
                End If
                sCaption = cStyleStartColorKeyHeading & "&nbsp;" & sCaption & cStyleEnd
                '  heading with BackColor is needed to allow setting ColorKey to hidden when unfiltered.

                sRow = cRowStart & TableCellWithBG(sCaption, True, iColorButtonFace, 2, 0) & cRowEnd
                sReturn = sReturn & sRow
            End If

            If mbShowDayColorKeySubHeading Then
                sCaption = msDayColorKeySubHeading
                If sCaption.Length > 0 Then
                    sCaption = cStyleStartColorKeySubHeading & "&nbsp;&nbsp;&nbsp;" & HTMLReplace(sCaption, False) & cStyleEnd
                    sRow = cRowStart & TableCellSpan(sCaption, 2) & cRowEnd
                    sReturn = sReturn & sRow
                End If
            End If

            '  Color Key items
            Dim DayColor As DayColorItem
            Dim iDayColorCount As Integer
            For Each DayColor In uDayColorKeys.DayColors
                With DayColor
                    ' Inactive colours are listed only when they are switched on. Active colours
                    ' are always listed.
                    If mbShowInactiveDayColorKeys OrElse Not .IsInactive Then 'display all or active
                        '        Label in underlined, colored text
                        '        Apply style tags
                        sCol = .ColorName.Trim
                        ' A blank or whitespace-only name still gets a visible, clickable label.
                        If sCol.Length = 0 Then sCol = "undefined"
                        ' Inactive names get an "[i]" suffix and are not counted. The multicolour
                        ' row therefore depends only on active colours shown.
                        If .IsInactive Then
                            sCol = sCol & "[i]"
                        Else
                            iDayColorCount += 1
                        End If
                        '        pad the name to a constant width to have the colors all match up
                        If sCol.Length < 17 Then sCol = sCol & Space(17 - sCol.Length)
                        sCol = HTMLReplace(sCol, False)
                        ' Spaces are replaced by cSpace only within the first 17 characters.
                        ' Anything after position 17 is appended unchanged.
                        sCol = Left(sCol, 17).Replace(" ", cSpace) & Mid(sCol, 18)
                        sCol = cStyleStartColorKey & "&nbsp;" & sCol & cStyleEnd
                        ' If both edit and select links are on, only the edit link is produced.
                        If mbDayColorKeyEditHyperlinksOn Then
                            sCol = CreateHyperlink("daycolorkeyedit", sCol, cEditColorTip, .ColorID, "", "", .OwnerUid)
                        ElseIf mbDayColorKeySelectHyperlinksOn Then
                            sCol = CreateHyperlink("daycolorkeyselect", sCol, msDayColorKeySelectTip, .ColorID, "", "", .OwnerUid)
                        End If
                        Dim sMenuColWithChip As String = String.Format("<div style='width:20px;height:20px;background-color:#{0}'>&nbsp;</div>", FormatColor(.ColorBack))    'color chip
                        sRow = cRowStart &
                                TableCellSimple(sMenuColWithChip) &
                                TableCellSimple(sCol) &
                               cRowEnd
                        sReturn = sReturn & sRow
                    End If
                End With
            Next DayColor
            ' More than two active colours means 3 or more, which matches the label. The chip uses
            ' a fixed colour instead of any item's colour.
            If mbShowDayColorKeyMulticolor AndAlso iDayColorCount > 2 Then
                sCol = HTMLReplace("3 or more colors", False)
                sCol = cStyleStartColorKey & "&nbsp;" & sCol & cStyleEnd
                Dim sMenuColWithChip As String = String.Format("<div style='width:20px;height:20px;background-color:#{0}'>&nbsp;</div>", FormatColor(4210752))    'color chip
                sRow = cRowStart &
                        TableCellSimple(sMenuColWithChip) &
                        TableCellSimple(sCol) &
                       cRowEnd
                sReturn = sReturn & sRow
            End If

            'if the filter isn't active, then the hyperlink is SHOW INACTIVE
            If bHaveInactiveColors Then
                Dim sText As String = ""
                If mbDayColorKeyInactiveShowHyperlinkOn Then
                    sText = cStyleStartNewColorKey & CreateHyperlink("daycolorkeyinactiveshow", cInactiveColorKeyShow, cInactiveColorKeyShowTip, "", "", "",
                                                                     uDayColorKeys.OwnerUid) & cStyleEnd
                ElseIf mbDayColorKeyInactiveHideHyperlinkOn Then
                    sText = cStyleStartNewColorKey & CreateHyperlink("daycolorkeyinactivehide", cInactiveColorKeyHide, cInactiveColorKeyHideTip, "", "", "",
                                                                     uDayColorKeys.OwnerUid) & cStyleEnd
                End If
                If sText.Length > 0 Then
                    sRow = cRowStart & TableCell2(sText, 2, 2) & cRowEnd
                    sReturn = sReturn & sRow
                End If
            End If

            Return SimpleTableStartB(4) & sReturn & SimpleTableEnd()
        End Function

        ''' <summary>
        ''' Wraps the table in a full page. The X-UA-Compatible meta asks an Internet Explorer based
        ''' host to use its newest document mode. The no-zoom script goes after the data inside the
        ''' body.
        ''' </summary>
        Private Function myColorKey_AddBodyTags(sData As String) As String
            On Error Resume Next

            Return "<!DOCTYPE html><html lang='en' xmlns='http://www.w3.org/1999/xhtml'><head><meta charset='utf-8' /><meta http-equiv='X-UA-Compatible' content='IE=edge' />" & Environment.NewLine &
                FormatStylesColorKey() & Environment.NewLine &
                "</head><body>" & Environment.NewLine &
                sData & myNoZoomScript() &
                "</body></html>"

        End Function
        ''' <summary>
        ''' The reset resource comes first so the rules after it override it. Class selectors use
        ''' the same constants as the spans, so renaming a constant updates both.
        ''' </summary>
        Private Function FormatStylesColorKey() As String
            On Error Resume Next
            Dim sMarginAll As String = "margin:0;"
            Dim sPaddingAll As String = "padding:0;"
            Dim sFontTiny As String = "font-size: 8pt;"
            Dim sFontSmall As String = "font-size: 10pt;"
            Dim sFontLarge As String = "font-size: 11pt;"
            Dim sBoldOn As String = "font-weight: bold;"
            Dim sBoldOff As String = "font-weight: normal;"
            Dim sNoUnderline As String = "text-decoration: none;"
            Dim sFontAll As String = "font-family: Segoe UI, Arial, Helvetica, sans-serif;"
            Dim sBlack As String = "color: #000000;"
            Dim sBkWhite As String = "background-color: #FFFFFF;"
            Dim sTransparent As String = "background:transparent;"      'applies to hyperlinks in any color, i.e. transparent on a colored background

            Dim sStyleFont As String = "font-style: normal; color: #000000; text-decoration: none; line-height: normal;"
            ' Braces are doubled so String.Format emits literal CSS braces. For example "a
            ' {{{0}}}" with sNoUnderline gives "a {text-decoration: none;}".
            Return "<style>" & Environment.NewLine &
                    My.Resources.Resources.reset &
                    String.Format("html, body {{{0}{1}{2}}}", sBlack, sBkWhite, sFontAll) & Environment.NewLine &
                    "td {padding: 2px;}" & Environment.NewLine &
                    String.Format("a {{{0}}}", sNoUnderline) & Environment.NewLine &
                    String.Format("a:link, a:visited, a:active {{{0}{1}}}", sBlack, sTransparent) & Environment.NewLine &
                    String.Format(".tr-line1 {{height:1px;{0}{1}}}", sPaddingAll, sMarginAll) & Environment.NewLine &
                    String.Format(".{0} {{{1}{2}{3}}}", cStyleColorKeyHeading, sBoldOn, sFontLarge, sStyleFont) & Environment.NewLine &
                    String.Format(".{0} {{{1}{2}{3}}}", cStyleColorKeySubHeading, sBoldOn, sFontSmall, sStyleFont) & Environment.NewLine &
                    String.Format(".{0} {{{1}{2}{3}}}", cStyleColorKey, sBoldOff, sFontSmall, sStyleFont) & Environment.NewLine &
                    String.Format(".{0} {{{1}{2}{3}}}", cStyleNewColorKey, sBoldOff, sFontTiny, sStyleFont) & Environment.NewLine &
                    String.Format(".{0} {{{1}{2}{3}}}", cStyleInactiveColorKey, sBoldOff, sFontTiny, sStyleFont) & Environment.NewLine &
                    "</style>" & Environment.NewLine

        End Function

    End Class

End Namespace
