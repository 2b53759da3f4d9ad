' Records which contact sections a set of field IDs draws on, with one Boolean flag per section.
' SetSelect reads a field ID's four-character prefix and sets the matching flag; PEX_ IDs instead
' set the flags of the sections they are built from. SetSelect only ever sets flags to True, so
' calls accumulate until ClearSelect resets them.
Namespace QUAVABEX
Public Class AccContactSelect
    Public Property SelectName As Boolean
    Public Property SelectAddress As Boolean
    Public Property SelectPhone As Boolean
    Public Property SelectEmail As Boolean
    Public Property SelectWeb As Boolean
    Public Property SelectPublicNotes As Boolean
    Public Property SelectPrivateNotes As Boolean
    Public Property SelectCats As Boolean
    Public Property SelectCustom As Boolean
    ''' <summary>
    ''' Besides the public setters, this is the only member that turns flags off again.
    ''' </summary>
    Public Sub ClearSelect()
        SelectName = False
        SelectAddress = False
        SelectPhone = False
        SelectEmail = False
        SelectWeb = False
        SelectPublicNotes = False
        SelectPrivateNotes = False
        SelectCats = False
        SelectCustom = False
    End Sub

    Public Sub SetSelect(sFieldID As String)
        ' Null, empty, whitespace-only or shorter-than-four-character IDs leave every flag
        ' unchanged.
        If String.IsNullOrWhiteSpace(sFieldID) = True Then Exit Sub
        If sFieldID.Length < 4 Then Exit Sub

        ' The prefix is uppercased first, so "pna_First" still sets SelectName; an unlisted prefix
        ' sets nothing.
        Dim sSection As String = sFieldID.Substring(0, 4).ToUpper()
        Select Case sSection
            Case "PNA_" : SelectName = True
            Case "PAD_" : SelectAddress = True
            Case "PPH_" : SelectPhone = True
            Case "PEM_" : SelectEmail = True
            Case "PWB_" : SelectWeb = True
            Case "PCS_" : SelectCustom = True
            Case "PCA_" : SelectCats = True
            Case "PNT_" : SelectPublicNotes = True
            Case "PPN_" : SelectPrivateNotes = True
            Case "PEX_"
                ' Extended: Not a Set Field solely - so don't set a flag here.
                ' Set a flag for any of the underlying fields which make up the extended field.
                Select Case sFieldID
                    ' One extended field can draw on both notes sections, so both flags are set.
                    Case "PEX_AnyNotes" ' Note1 Or Note 2
                        SelectPublicNotes = True
                        SelectPrivateNotes = True

                    Case "PEX_AnyCompany", "PEX_CityAndState", "PEX_CityStateAndZip", "PEX_AddressDefault"
                        SelectAddress = True

                    Case "PEX_NameFull", "PEX_NameFL", "PEX_NameTFL", "PEX_NameLF", "PEX_NameTFML"
                        SelectName = True

                    Case "PEX_FirstListNotes"
                        SelectPublicNotes = True

                    Case "PEX_FirstListPriNotes"
                        SelectPrivateNotes = True

                    Case "PEX_PhoneFull", "PEX_PhoneRev", "PEX_PhoneShort", "PEX_PhoneAreaNumber",
                         "PEX_PhoneAreaParenNumber", "PEX_Phone10Digits"
                        SelectPhone = True

                    Case "PEX_AnyCustomText"
                        SelectCustom = True
                End Select

        End Select
    End Sub
End Class
End Namespace
