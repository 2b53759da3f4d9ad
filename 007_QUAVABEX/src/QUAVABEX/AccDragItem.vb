' Carries the six text fields of a dragged item and converts them to and from a small tag-wrapped
' text block. ToString writes each field between its own opening and closing tags inside an outer
' accdragitem pair, one field per line. ParseDragItemText reads that block back by plain
' case-insensitive substring search, not by an XML parser. Both directions use the same tag
' constants, so a tag changed once changes both. Clear resets every field to an empty string, and
' the constructor and the parser call it first, so any field missing from the text ends up empty
' rather than Nothing.
Namespace QUAVABEX
Public Class AccDragItem
    ''' <summary>
    ''' The public fields hold the raw text between tags and nothing is escaped. A value that
    ''' contains its own closing tag, or another field's opening tag, therefore does not survive a
    ''' round trip unchanged.
    ''' </summary>
    Public DragItemLink As String '<link></link>
    Public DragItemCommand As String
    Public DragItemEntryID As String
    Public DragItemDataID As String
    Public DragItemParam As String
    Public DragItemOwnerUid As String

    Private Const cDragItem_Start As String = "<accdragitem>"
    Private Const cDragItemLink_Start As String = "<link>"
    Private Const cDragItemCommand_Start As String = "<command>"
    Private Const cDragItemEntryID_Start As String = "<entryid>"
    Private Const cDragItemDataID_Start As String = "<dataid>"
    Private Const cDragItemParam_Start As String = "<param>"
    Private Const cDragItemOwnerUid_Start As String = "<owneruid>"

    Private Const cDragItem_End As String = "</accdragitem>"
    Private Const cDragItemLink_End As String = "</link>"
    Private Const cDragItemCommand_End As String = "</command>"
    Private Const cDragItemEntryID_End As String = "</entryid>"
    Private Const cDragItemDataID_End As String = "</dataid>"
    Private Const cDragItemParam_End As String = "</param>"
    Private Const cDragItemOwnerUid_End As String = "</owneruid>"

    Public Sub New()
        Clear()
    End Sub

    Public Sub Clear()
        DragItemLink = ""
        DragItemCommand = ""
        DragItemEntryID = ""
        DragItemDataID = ""
        DragItemParam = ""
        DragItemOwnerUid = ""
    End Sub

    ''' <summary>
    ''' Field order and the newlines only matter for readability, because the parser searches for
    ''' each tag anywhere in the block.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return cDragItem_Start &
                Environment.NewLine &
                cDragItemLink_Start &
                DragItemLink &
                cDragItemLink_End &
                Environment.NewLine &
                cDragItemCommand_Start &
                DragItemCommand &
                cDragItemCommand_End &
                Environment.NewLine &
                cDragItemEntryID_Start &
                DragItemEntryID &
                cDragItemEntryID_End &
                Environment.NewLine &
                cDragItemDataID_Start &
                DragItemDataID &
                cDragItemDataID_End &
                Environment.NewLine &
                cDragItemParam_Start &
                DragItemParam &
                cDragItemParam_End &
                Environment.NewLine &
                cDragItemOwnerUid_Start &
                DragItemOwnerUid &
                cDragItemOwnerUid_End &
                Environment.NewLine &
                cDragItem_End &
                Environment.NewLine
    End Function

    ''' <summary>
    ''' Returns True only when an outer opening tag is followed by a closing one, even if there are
    ''' no field tags inside; on False every field stays empty. Example:
    ''' "&lt;AccDragItem&gt;&lt;link&gt;a&lt;/link&gt;&lt;param&gt;b&lt;/param&gt;&lt;/AccDragItem&gt;"
    ''' gives link "a" and param "b", with the other fields "", because tag case is ignored.
    ''' </summary>
    Public Function ParseDragItemText(sItemText As String) As Boolean
        Dim bHaveItem As Boolean = False
        Dim iStart As Integer
        Dim iEnd As Integer

        Clear()

        If Not sItemText Is Nothing Then
            iStart = sItemText.IndexOf(cDragItem_Start, StringComparison.OrdinalIgnoreCase)
            If iStart >= 0 Then
                iStart += cDragItem_Start.Length
                ' The end search starts after the opening tag, so it finds the first closing tag
                ' that follows it; everything in between becomes the text scanned for fields.
                iEnd = sItemText.IndexOf(cDragItem_End, iStart, StringComparison.OrdinalIgnoreCase)
                If iEnd >= 0 Then
                    sItemText = sItemText.Substring(iStart, iEnd - iStart)
                    bHaveItem = True
                End If
            End If
        End If

        If bHaveItem Then
            Dim iArgs As Integer
            Dim iArg As Integer
            ' Only slots 0 to 5 are filled, and iArgs ends at 5 and bounds the loop. Adding a
            ' field means adding a pair here and a matching Case below.
            Dim sStarts(10) As String
            Dim sEnds(10) As String

            iArgs = 0
            sStarts(iArgs) = cDragItemLink_Start
            sEnds(iArgs) = cDragItemLink_End

            iArgs += 1
            sStarts(iArgs) = cDragItemCommand_Start
            sEnds(iArgs) = cDragItemCommand_End

            iArgs += 1
            sStarts(iArgs) = cDragItemEntryID_Start
            sEnds(iArgs) = cDragItemEntryID_End

            iArgs += 1
            sStarts(iArgs) = cDragItemDataID_Start
            sEnds(iArgs) = cDragItemDataID_End

            iArgs += 1
            sStarts(iArgs) = cDragItemParam_Start
            sEnds(iArgs) = cDragItemParam_End

            iArgs += 1
            sStarts(iArgs) = cDragItemOwnerUid_Start
            sEnds(iArgs) = cDragItemOwnerUid_End

            For iArg = 0 To iArgs
                ' Each field takes the first occurrence of its opening tag and the first closing
                ' tag after it; a missing or unclosed tag leaves that field empty.
                iStart = sItemText.IndexOf(sStarts(iArg), StringComparison.OrdinalIgnoreCase)
                If iStart >= 0 Then
                    iStart += sStarts(iArg).Length
                    iEnd = sItemText.IndexOf(sEnds(iArg), iStart, StringComparison.OrdinalIgnoreCase)
                    If iEnd >= 0 Then
                        ' The Select matches the constant just stored in sStarts, so the case of
                        ' the tags in the input text plays no part here.
                        Select Case sStarts(iArg)
                            Case cDragItemLink_Start
                                DragItemLink = sItemText.Substring(iStart, iEnd - iStart)
                            Case cDragItemCommand_Start
                                DragItemCommand = sItemText.Substring(iStart, iEnd - iStart)
                            Case cDragItemEntryID_Start
                                DragItemEntryID = sItemText.Substring(iStart, iEnd - iStart)
                            Case cDragItemDataID_Start
                                DragItemDataID = sItemText.Substring(iStart, iEnd - iStart)
                            Case cDragItemParam_Start
                                DragItemParam = sItemText.Substring(iStart, iEnd - iStart)
                            Case cDragItemOwnerUid_Start
                                DragItemOwnerUid = sItemText.Substring(iStart, iEnd - iStart)
                        End Select
                    End If
                End If
            Next
        End If

        Return bHaveItem
    End Function
End Class
End Namespace
