' Renders a CatListResult of calendar categories as a complete HTML page around one three-column
' table. The table has a gray heading row with NEW and close links, an optional subheading, a
' clear-selection row, one row per category with select and EDIT links, and a show or hide
' inactive toggle. SetupCalCat must run before FormatCalCats: it resets all options through
' mySetupInit and then applies its arguments, and the heading and link flags become True only
' there. FormatCalCats passes the table from FormatCalCatsRaw to myCalCat_AddBodyTags, which adds
' the FormatStylesCalCat styles and the base no-zoom script.
Option Strict Off
Option Explicit On

Imports DorvaZa.CalView

Namespace QUAVABEX
Public Class HtmlCalCatsNet
    Inherits HtmlCalBase

    Private mbShowCalCatHeading As Boolean
    Private msCalCatHeading As String
    Private mbShowCalCatSubHeading As Boolean
    Private msCalCatSubHeading As String
    Private mbShowInactiveCalCats As Boolean
    Private mbCalCatCloseHyperlinksOn As Boolean
    Private mbCalCatNewHyperlinksOn As Boolean
    Private mbCalCatEditHyperlinksOn As Boolean
    Private mbCalCatSelectHyperlinksOn As Boolean
    Private msCalCatSelectTip As String

    ' setup
    Private mbCalCatInactiveShowHyperlinkOn As Boolean
    ''' <summary>
    ''' SetupCalCat turns on exactly one of the two toggles: the one that reverses the current
    ''' inactive setting.
    ''' </summary>
    Private mbCalCatInactiveHideHyperlinkOn As Boolean
    Private mbShowCalCatAll As Boolean
    ''' <summary>
    ''' Holds the selected category ID text. Each CatID is matched against it as a substring when
    ''' rows are styled.
    ''' </summary>
    Private msShowCalCatID As String

    Private Const cStyle1 As String = "<span class='"
    Private Const cStyle2 As String = "'>"
    Private Const cStyleEnd As String = "</span>"
    Private Const cStyleCalCatHeading As String = "oa-calcathead"
    Private Const cStyleCalCatSubHeading As String = "oa-calcatsubhead"
    Private Const cStyleCalCat As String = "oa-calcat"
    Private Const cStyleCalCatSelect As String = "oa-calcatselect"
    Private Const cStyleCalCatAll As String = "oa-calcatall"
    Private Const cStyleNewCalCat As String = "oa-newcalcat"
    Private Const cStyleEditCalCat As String = "oa-editcalcat"
    Private Const cStyleCloseCalCat As String = "oa-closecalcat"
    ''' <summary>
    ''' The inactive style reuses the oa-newcalcat class, so it looks the same as the NEW link.
    ''' </summary>
    Private Const cStyleInactiveCalCat As String = "oa-newcalcat"

    Private Const cStyleStartCalCatHeading = "<span class='oa-calcathead'>"
    Private Const cStyleStartCalCatSubHeading = "<span class='oa-calcatsubhead'>"
    Private Const cStyleStartCalCat = "<span class='oa-calcat'>"
    Private Const cStyleStartCalCatSelect = "<span class='oa-calcatselect'>"
    Private Const cStyleStartCalCatAll = "<span class='oa-calcatall'>"
    Private Const cStyleStartNewCalCat = "<span class='oa-newcalcat'>"
    Private Const cStyleStartEditCalCat = "<span class='oa-editcalcat'>"
    Private Const cStyleStartCloseCalCat = "<span class='oa-closecalcat'>"
    Private Const cStyleStartInactiveCalCat = "<span class='oa-newcalcat'>"

    Private Const cNewCalCat As String = "NEW"
    Private Const cNewCalCatTip As String = "Add a New Category"
    Private Const cEditCalCat As String = "EDIT"
    Private Const cEditCalCatTip As String = "Edit Category"
    Private Const cSelectCalCatTip As String = "Click here to Select this Category"
    Private Const cSelectCalCatAllTip As String = "Click here to clear your selection"

    Private Const cInactiveCalCatShow As String = "SHOW INACTIVE"
    Private Const cInactiveCalCatShowTip As String = "Show Inactive Categories"
    Private Const cInactiveCalCatHide As String = "HIDE INACTIVE"
    Private Const cInactiveCalCatHideTip As String = "Hide Inactive Categories"

    ''' <summary>
    ''' Appears as literal text, because HTMLReplace turns its angle brackets into &amp;lt; and
    ''' &amp;gt;.
    ''' </summary>
    Private Const cCalCatAll As String = "<clear selection>"

    ''' <summary>
    ''' Restores the defaults so that a repeated SetupCalCat call does not keep earlier options.
    ''' msShowCalCatID is not reset here, because SetupCalCat always overwrites it.
    ''' </summary>
    Private Sub mySetupInit()
        mbShowCalCatHeading = True
        msCalCatHeading = "Categories"
        msCalCatSelectTip = cSelectCalCatTip

        mbShowCalCatSubHeading = False
        msCalCatSubHeading = ""

        mbShowInactiveCalCats = False
        mbCalCatCloseHyperlinksOn = True
        mbCalCatNewHyperlinksOn = True
        mbCalCatEditHyperlinksOn = True
        mbCalCatSelectHyperlinksOn = True

        mbCalCatInactiveShowHyperlinkOn = False
        mbCalCatInactiveHideHyperlinkOn = False
        mbShowCalCatAll = False
    End Sub

    ''' <summary>
    ''' The subheading is shown only when it is not blank, and it is stored trimmed. Example: True
    ''' shows inactive rows and offers only HIDE INACTIVE; False hides them and offers only SHOW
    ''' INACTIVE.
    ''' </summary>
    Public Sub SetupCalCat(ByVal bShowInactiveCalCats As Boolean, ByVal sSubHeading As String, ByVal sShowCalCatID As String)

        On Error Resume Next

        mySetupInit()

        mbShowInactiveCalCats = bShowInactiveCalCats
        msShowCalCatID = sShowCalCatID
        mbShowCalCatSubHeading = Not (String.IsNullOrWhiteSpace(sSubHeading))
        If mbShowCalCatSubHeading Then
            msCalCatSubHeading = sSubHeading.Trim()
        End If

        mbCalCatInactiveShowHyperlinkOn = Not (bShowInactiveCalCats)
        mbCalCatInactiveHideHyperlinkOn = bShowInactiveCalCats
        mbShowCalCatAll = True

    End Sub

    ''' <summary>
    ''' Returns the whole HTML document, not just the table.
    ''' </summary>
    Public Function FormatCalCats(ByVal uCalCats As CatListResult) As String

        On Error Resume Next

        FormatCalCats = myCalCat_AddBodyTags(FormatCalCatsRaw(uCalCats))

    End Function


    Private Function HasInactiveItems(ByVal uCalCats As CatListResult) As Boolean
        ' If the result or its list is Nothing, the comparison evaluates to Nothing, which If
        ' treats as False, so the method returns False instead of failing.
        If uCalCats?.CatList?.Count > 0 Then
            For Each uItem In uCalCats.CatList
                If uItem.IsInactive Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    Private Function FormatCalCatsRaw(ByVal uCalCats As CatListResult) As String

        On Error Resume Next

        Dim sRow As String = ""
        Dim sData As String = ""
        Dim sName As String = ""
        Dim sFuncs As String = ""

        ' Checked over the whole list, so the toggle still appears when inactive rows are hidden.
        Dim bItemsExistInactive As Boolean = HasInactiveItems(uCalCats)

        Dim iColBg = ciColorButtonFace
        Dim sColBg = csColorButtonFace

        ' A 1px gray spacer row fixes the three columns, with the first at 3% of the width, before
        ' any content rows.
        sRow = "<tr class='tr-line1'>" &
            String.Format("<td class='tr-line1' style='width:3%; background-color:#{0}'></td>", sColBg) &
            String.Format("<td class='tr-line1' style='background-color:#{0}'></td>", sColBg) &
            String.Format("<td class='tr-line1' style='background-color:#{0}'></td>", sColBg) &
            "</tr>" & Environment.NewLine


        If mbShowCalCatHeading Then

            sName = msCalCatHeading
            sName = HTMLReplace(sName)
            If mbCalCatNewHyperlinksOn Then
                ' The NEW link carries only the list's owner and no entry ID.
                sFuncs = $"<span class='oa-newcalcat'>{CreateHyperlink("calcatnew", cNewCalCat, cNewCalCatTip,,,, uCalCats.OwnerUid)}{cStyleEnd}"
                sName &= " &nbsp;&nbsp;&nbsp;" & sFuncs
            End If

            sName = $"{cStyleStartCalCatHeading}{sName}{cStyleEnd}"
            If mbCalCatCloseHyperlinksOn Then
                Dim sXButton = $"<span style='color:white;background-color:#666666;padding:3px;font-weight:bold;border-radius:3px;'>&nbsp;X&nbsp;</span>"
                sFuncs = CreateHyperlink("calcatclose", sXButton,,,,, uCalCats.OwnerUid)
            Else
                sFuncs = ""
            End If

            ' The close cell keeps its span and trailing &nbsp; even when the close link is off,
            ' so the heading row always has three cells.
            sFuncs = $"{cStyleStartCloseCalCat}{sFuncs}&nbsp;</span>"

            ' All three heading cells get the button-face background. The last cell is
            ' right-aligned through iHAlign 1.
            Dim sSpaces = $"<span class='oa-calcathead'>&nbsp;</span>"

            'Add heading row of categories
            sData = cRowStart &
                TableCellWithBG(sSpaces, True, iColBg) &
                TableCellWithBG(sName, True, iColBg) &
                TableCellWithBG(sFuncs, True, iColBg, , 1) &
                cRowEnd
            sRow &= sData

        End If

        If mbShowCalCatSubHeading Then

            sName = msCalCatSubHeading
            If sName.Length > 0 Then

                sName = $"<span class='oa-calcatsubhead'>&nbsp;{HTMLReplace(sName)}{cStyleEnd}"

                Dim sSpaces = $"<span class='oa-calcathead'>&nbsp;</span>"

                'Add subheading row
                sData = $"{cRowStart}{TableCellSimple(sSpaces)}{TableCellSpan(sName, 2)}{cRowEnd}"
                sRow &= sData

            End If

        End If

        Dim sSpacesBefore = "<span class='oa-calcat'>&nbsp;</span>"
        Dim sSpacesAfter = "<span class='oa-calcat'>&nbsp;&nbsp;&nbsp;</span>"

        ' This link has no entry ID, so its href is "#acccalcatselect?Owner=" plus the owner. That
        ' sets it apart from selecting a single category.
        If mbShowCalCatAll Then
            sName = $"{cStyleStartCalCatAll}{HTMLReplace(cCalCatAll)}{cStyleEnd}"
            If mbCalCatSelectHyperlinksOn Then
                sName = CreateHyperlink("calcatselect", sName, cSelectCalCatAllTip,,,, uCalCats.OwnerUid)
            End If
            sData = $"{cRowStart}{TableCellSimple(sSpacesBefore)}{TableCellSpan(sName, 2)}{cRowEnd}"
            sRow &= sData
        End If


        If uCalCats?.CatList?.Count > 0 Then

            Dim iActiveCount As Integer = 0
            For Each uItem In uCalCats.CatList
                With uItem

                    ' Inactive categories are skipped unless SetupCalCat asked for them.
                    If mbShowInactiveCalCats OrElse Not (.IsInactive) Then

                        If Not (.IsInactive) Then
                            iActiveCount += 1
                        End If

                        sName = myFormatCalCatName(uItem)

                        ' This is a substring test: any category whose CatID appears anywhere in
                        ' msShowCalCatID gets the bold select style.
                        If Not msShowCalCatID.Contains(.CatID) Then

                            sName = $"<span class='oa-calcat'>&nbsp;{sName}{cStyleEnd}"

                        Else

                            sName = $"<span class='oa-calcatselect'>&nbsp;{sName}{cStyleEnd}"

                        End If

                        If mbCalCatSelectHyperlinksOn Then
                            ' The link wraps the whole styled name, so the full name is clickable.
                            ' It carries the item's own OwnerUid, not the list's.
                            sName = CreateHyperlink("calcatselect", sName, msCalCatSelectTip, .CatID,,, .OwnerUid)
                        End If

                        If mbCalCatEditHyperlinksOn Then
                            sFuncs = CreateHyperlink("calcatedit", cEditCalCat, cEditCalCatTip, .CatID,,, .OwnerUid)
                            sFuncs = $"{sSpacesAfter}{cStyleStartEditCalCat}{sFuncs}{cStyleEnd}"
                        Else
                            sFuncs = ""
                        End If
                        sName &= sFuncs

                        ' Each category row is a spacer cell followed by one cell spanning the
                        ' other two columns.
                        sData = $"{cRowStart}{TableCellSimple(sSpacesBefore)}{TableCellSpan(sName, 2)}{cRowEnd}"
                        sRow &= sData

                    End If

                End With

            Next

        End If

        ' Toggle rows are centered and use colspan 4 through TableCell2.
        If bItemsExistInactive Then
            If mbCalCatInactiveShowHyperlinkOn Then
                sFuncs = $"<span class='oa-newcalcat'>{CreateHyperlink("calcatinactiveshow", cInactiveCalCatShow, cInactiveCalCatShowTip,,,, uCalCats.OwnerUid)}{cStyleEnd}"
                sData = $"{cRowStart}{TableCell2(sFuncs, 4, 2)}{cRowEnd}"
                sRow &= sData
            End If
            If mbCalCatInactiveHideHyperlinkOn Then
                sFuncs = $"<span class='oa-newcalcat'>{CreateHyperlink("calcatinactivehide", cInactiveCalCatHide, cInactiveCalCatHideTip,,,, uCalCats.OwnerUid)}{cStyleEnd}"
                sData = $"{cRowStart}{TableCell2(sFuncs, 4, 2)}{cRowEnd}"
                sRow &= sData
            End If
        End If

        FormatCalCatsRaw = $"{SimpleTableStartB(3)}{sRow}{SimpleTableEnd()}"

    End Function

    ''' <summary>
    ''' Pads the display name to an even visual width. A blank name becomes "undefined", an inactive
    ''' one gets "[i]", and a colored one is framed by spaces and padded to 21 characters so its
    ''' background band is even. Names shorter than 17 characters are followed by &amp;nbsp; for
    ''' each missing character. Example: uncolored "Work" is 4 long, so 13 &amp;nbsp; follow it.
    ''' </summary>
    Private Function myFormatCalCatName(ByVal uCalCat As CatItem) As String

        On Error Resume Next

        Dim sData As String = ""
        Dim sSpaces As String = ""

        With uCalCat

            sData = .Name.Trim()

            If sData.Length = 0 Then
                sData = "undefined"
            End If

            If .IsInactive Then
                sData &= "[i]"
            End If

            If .IsColored Then

                sData = $" {sData} "

                ' Example: " Work " is 6 long and gets 15 spaces to reach 21. Because of that, the
                ' 17-character padding below adds nothing for colored names.
                If sData.Length < 21 Then
                    sData &= Space(21 - sData.Length)

                End If


            End If

            'add space as needed
            sSpaces = ""
            If sData.Length < 17 Then sSpaces = Space(17 - sData.Length)

            'handle html translatable characters
            sData = HTMLReplace(sData)

            ' Spaces in the first 17 characters become &nbsp; so the browser does not collapse
            ' them. The count is taken after escaping, so an entity such as &amp; uses up several
            ' of the 17. For the padded " Work ", the last four spaces stay plain.
            If sData.Length > 17 Then
                sData = sData.Substring(0, 17).Replace(" ", cSpace) & sData.Substring(17)
            End If

            If .IsColored Then
                sData = $"<font style='color:#{FormatColor(.ColorFore)};background-color:#{FormatColor(.ColorBack)}' >{sData}</font>"
            End If

            ' The padding goes outside the font tag, so it is not colored.
            If sSpaces.Length > 0 Then sData &= sSpaces.Replace(" ", cSpace)


        End With

        myFormatCalCatName = sData

    End Function
    Private Function myCalCat_AddBodyTags(ByVal sData As String) As String

        On Error Resume Next

        ' Puts the style block in the head, and puts the no-zoom script at the end of the body
        ' after the table.
        myCalCat_AddBodyTags = $"<!DOCTYPE html><html lang='en' xmlns='http://www.w3.org/1999/xhtml'><head><meta charset='utf-8' /><meta http-equiv='X-UA-Compatible' content='IE=edge' />{Environment.NewLine}{FormatStylesCalCat()}{Environment.NewLine}</head><body>{Environment.NewLine}{sData}{myNoZoomScript()}</body></html>"

    End Function

    Private Function FormatStylesCalCat() As String

        On Error Resume Next

        Dim sStyle As String = ""

        Dim sMargin As String = "margin:0;"
        Dim sPadding As String = "padding:0;"
        Dim sFontSmall = "font-size: 9pt;"
        Dim sFont1 = "font-size: 11pt;"
        Dim sFontPlus = "font-size: 12pt;"
        Dim sFontBegin = "font-size: 13pt;"
        Dim sFontHeading = "font-weight: bold;"
        Dim sFontListItem = "font-weight: normal;"
        Dim sNoUnderline As String = "text-decoration: none;"
        Dim sFont As String = "font-family: Segoe UI, Arial, Helvetica, sans-serif;"        'normal
        Dim sForeColor As String = "color: #000000;"                 'black
        Dim sBackColor As String = "background-color: #FFFFFF;"      'white
        Dim sLinkColorMagenta As String = "background:transparent;"

        Dim sFontBase As String = "font-style: normal; color: #000000; text-decoration: none; line-height: normal;"


        ' The class rules are named from the cStyle* constants, while the markup above writes many
        ' of the same class names as literals, so a rename must change both. The doubled braces
        ' inside String.Format produce literal CSS braces. The reset resource text comes first, so
        ' where it sets the same property with equal specificity, these later rules win.
        sStyle = $"<style>{Environment.NewLine}{My.Resources.reset}{String.Format("html, body {{{0}{1}{2}}}", sForeColor, sBackColor, sFont)}{Environment.NewLine}td {{padding: 2px;}}{Environment.NewLine}{String.Format("a {{{0}}}", sNoUnderline)}{Environment.NewLine}{String.Format("a:link, a:visited, a:active {{{0}{1}}}", sForeColor, sLinkColorMagenta)}{Environment.NewLine}{String.Format(".tr-line1 {{height:1px;{0}{1}}}", sPadding, sMargin)}{Environment.NewLine}{String.Format(".{0} {{{1} {2} {3}}}", cStyleCalCatHeading, sFontHeading, sFontPlus, sFontBase)}{Environment.NewLine}{String.Format(".{0} {{{1} {2} {3}}}", cStyleCalCatSubHeading, sFontHeading, sFont1, sFontBase)}{Environment.NewLine}{String.Format(".{0} {{{1} {2} {3}}}", cStyleCalCat, sFontListItem, sFont1, sFontBase)}{Environment.NewLine}{String.Format(".{0} {{{1} {2} {3}}}", cStyleCalCatSelect, sFontHeading, sFont1, sFontBase)}{Environment.NewLine}{String.Format(".{0} {{{1} {2} {3}}}", cStyleCalCatAll, sFontListItem, sFontBegin, sFontBase)}{Environment.NewLine}{String.Format(".{0} {{{1} {2} {3}}}", cStyleNewCalCat, sFontListItem, sFontSmall, sFontBase)}{Environment.NewLine}{String.Format(".{0} {{{1} {2} {3}}}", cStyleEditCalCat, sFontListItem, sFontSmall, sFontBase)}{Environment.NewLine}{String.Format(".{0} {{{1} {2} {3}}}", cStyleCloseCalCat, sFontListItem, sFontSmall, sFontBase)}{Environment.NewLine}{String.Format(".{0} {{{1} {2} {3}}}", cStyleNewCalCat, sFontListItem, sFontSmall, sFontBase)}{Environment.NewLine}</style>{Environment.NewLine}"
        FormatStylesCalCat = sStyle

    End Function

End Class
End Namespace
