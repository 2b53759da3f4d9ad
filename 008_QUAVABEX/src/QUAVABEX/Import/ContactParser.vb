' Turns one imported row, given as parallel arrays of field identifiers, cell values and column
' headers, into an ImportContact exposed through the Contact property. ParseContact is the entry
' point: it pads the headers, resolves each identifier through ImportFieldCreator.ParseField,
' cleans the value with CleanValue and routes it by prefix to the name, address, phone, email, web
' or custom parsers, or to the category and notes parsers. Indexed parsers grow their list up to
' the field's index, so several columns can fill one address or phone entry. After the loop,
' SetCompanyLink reconciles the name's company with the first address, then CleanUp drops empty
' entries and normalises type labels.
Namespace QUAVABEX.Import
''' <summary>
''' An instance keeps state between calls: Contact is replaced on every ParseContact call,
''' ErrorDescription is reset at the start of each call, and the title and post lists and the marker
''' strings stay in fields for the parser's lifetime.
''' </summary>
Public Class ContactParser

#Region " Header Parser "

    ''' <summary>
    ''' The blank-entry removals run before the type fixes, so the fix loops only visit entries that
    ''' are kept. ParseContact calls this after SetCompanyLink, so an address whose only filled
    ''' field is a company copied from the name still counts as non-blank and survives.
    ''' </summary>
    Private Sub CleanUp()

        RemoveBlankAddresses()
        RemoveBlankPhones()
        RemoveBlankEmails()
        RemoveBlankWebs()
        FixDataTypeAddress()
        FixDataTypePhone()

    End Sub

    ''' <summary>
    ''' An address counts as blank only when all ten text fields are null or whitespace. Type is not
    ''' checked, so an entry that received nothing but an Address_Type value is dropped. Empty
    ''' entries also appear when a higher index was filled first, because ParseAddress pads the
    ''' list.
    ''' </summary>
    Private Sub RemoveBlankAddresses()
        ' When the list is Nothing, the null-conditional Count yields Nothing, the comparison is
        ' not True, and the block is skipped; the same guard is used by every cleanup loop below.
        If Me.Contact.Addresses?.Count > 0 Then
            ' The loop runs from the last index down, so RemoveAt only shifts entries that have
            ' already been visited.
            For i = Me.Contact.Addresses.Count - 1 To 0 Step -1
                Dim bBlank As Boolean = False
                With Me.Contact.Addresses(i)
                    If String.IsNullOrWhiteSpace(.Position) AndAlso
                        String.IsNullOrWhiteSpace(.Dept) AndAlso
                        String.IsNullOrWhiteSpace(.Company) AndAlso
                        String.IsNullOrWhiteSpace(.StreetA) AndAlso
                        String.IsNullOrWhiteSpace(.StreetB) AndAlso
                        String.IsNullOrWhiteSpace(.City) AndAlso
                        String.IsNullOrWhiteSpace(.State) AndAlso
                        String.IsNullOrWhiteSpace(.Zip) AndAlso
                        String.IsNullOrWhiteSpace(.Country) AndAlso
                        String.IsNullOrWhiteSpace(.County) Then
                        bBlank = True
                    End If
                End With

                If bBlank = True Then
                    Me.Contact.Addresses.RemoveAt(i)
                End If

            Next 'i
        End If
    End Sub

    ''' <summary>
    ''' A phone is blank when Country, AreaCode, Number and Extension are all empty, so an entry
    ''' holding only a Type label is removed. The loop runs backwards for the same reason as in
    ''' RemoveBlankAddresses.
    ''' </summary>
    Private Sub RemoveBlankPhones()
        If Me.Contact.Phones?.Count > 0 Then
            For i = Me.Contact.Phones.Count - 1 To 0 Step -1
                Dim bBlank As Boolean = False
                With Me.Contact.Phones(i)
                    If String.IsNullOrWhiteSpace(.Country) AndAlso
                        String.IsNullOrWhiteSpace(.AreaCode) AndAlso
                        String.IsNullOrWhiteSpace(.Number) AndAlso
                        String.IsNullOrWhiteSpace(.Extension) Then
                        bBlank = True
                    End If
                End With

                If bBlank = True Then
                    Me.Contact.Phones.RemoveAt(i)
                End If
            Next 'i
        End If
    End Sub

    ''' <summary>
    ''' Only Address decides whether an email is kept; an entry filled only by an Email_Type column
    ''' is removed, along with padding entries created by ParseEmail.
    ''' </summary>
    Private Sub RemoveBlankEmails()
        If Me.Contact.Emails?.Count > 0 Then
            For i = Me.Contact.Emails.Count - 1 To 0 Step -1
                Dim bBlank As Boolean = False
                If String.IsNullOrWhiteSpace(Me.Contact.Emails(i).Address) Then
                    bBlank = True
                End If

                If bBlank = True Then
                    Me.Contact.Emails.RemoveAt(i)
                End If
            Next 'i
        End If
    End Sub

    ''' <summary>
    ''' Only Address decides whether a web entry is kept, so entries that received only a Web_Type
    ''' value, and padding created by ParseWeb, are removed here.
    ''' </summary>
    Private Sub RemoveBlankWebs()
        If Me.Contact.Webs?.Count > 0 Then
            For i = Me.Contact.Webs.Count - 1 To 0 Step -1
                Dim bBlank As Boolean = False

                If String.IsNullOrWhiteSpace(Me.Contact.Webs(i).Address) Then
                    bBlank = True
                End If

                If bBlank = True Then
                    Me.Contact.Webs.RemoveAt(i)
                End If
            Next 'i
        End If
    End Sub

    ''' <summary>
    ''' Normalises each address type label. A trailing colon is cut first, so "Work:" becomes
    ''' "Work", and the Select below then maps it to "Business". An empty type becomes "Business"
    ''' when either the contact's name company or this address's own company is filled; otherwise it
    ''' stays empty. Labels that match no alias keep their original text.
    ''' </summary>
    Private Sub FixDataTypeAddress()
        If Me.Contact.Addresses?.Count > 0 Then
            For Each add In Me.Contact.Addresses
                With add
                    ' The colon check uses the right-trimmed text, but the cut length comes from
                    ' the untrimmed Type, so the cut only lines up when no trailing whitespace
                    ' follows the colon.
                    If Not String.IsNullOrWhiteSpace(.Type) AndAlso .Type.TrimEnd.EndsWith(":") Then
                        .Type = .Type.TrimEnd.Substring(0, .Type.Length - 1).Trim
                    End If

                    If String.IsNullOrWhiteSpace(.Type) Then
                        ' Contact.Name is always created by ParseContact before parsing begins, so
                        ' reading Name.Company here does not depend on any Name_ column being
                        ' present.
                        If Not String.IsNullOrWhiteSpace(Me.Contact.Name.Company) OrElse
                            Not String.IsNullOrWhiteSpace(add.Company) Then
                            .Type = "Business"
                        End If
                    Else
                        ' The comparison is on the lower-cased label, so "WORK", "Work" and "work"
                        ' all become "Business"; numbered variants such as "Home 2" fold into
                        ' their base type.
                        Select Case .Type.ToLower
                            Case "business2", "business 2", "work", "office"
                                .Type = "Business"
                            Case "home2", "home 2"
                                .Type = "Home"
                            Case "other2", "other 2"
                                .Type = "Other"
                        End Select
                    End If
                End With
            Next 'add
        End If
    End Sub

    ''' <summary>
    ''' Applies the same colon trim as FixDataTypeAddress, then maps a wider set of aliases: generic
    ''' labels such as "tel", "telephone" and "phone" count as Business, and the cell variants
    ''' become Mobile. Unlike the address version, an empty label gets no default here, and labels
    ''' that match no case keep their text.
    ''' </summary>
    Private Sub FixDataTypePhone()
        If Me.Contact.Phones?.Count > 0 Then
            For Each p In Me.Contact.Phones
                With p
                    If Not String.IsNullOrWhiteSpace(.Type) AndAlso .Type.TrimEnd.EndsWith(":") Then
                        .Type = .Type.TrimEnd.Substring(0, .Type.Length - 1).Trim
                    End If

                    Select Case .Type.ToLower
                        Case "business2", "business 2", "work", "office", "tel", "telephone", "phone"
                            .Type = "Business"
                        Case "home2", "home 2"
                            .Type = "Home"
                        Case "other2", "other 2"
                            .Type = "Other"
                        Case "cell", "cel", "cellular"
                            .Type = "Mobile"
                    End Select
                End With
            Next 'p
        End If
    End Sub

    ''' <summary>
    ''' A category cell holds groups separated by ";", and each group is a path whose levels are
    ''' separated by "\". For example, "Clients\West;Clients\East" yields one top-level Clients node
    ''' with the two sub-categories West and East, because AddCats merges matching names at each
    ''' level. Blank groups are skipped.
    ''' </summary>
    Private Sub ParseCat(ByVal sValue As String)

        If Not String.IsNullOrWhiteSpace(sValue) Then

            ' Split on ";" keeps empty pieces, such as the one after a trailing ";", which is why
            ' each group is checked for whitespace below.
            Dim sGroups As List(Of String) = sValue.Trim.Split(";").ToList

            For Each sGroup In sGroups
                If Not String.IsNullOrWhiteSpace(sGroup) Then

                    Dim sCats As List(Of String) = sGroup.Trim.Split("\").ToList

                    AddCats(sCats, Me.Contact.Cats)

                End If

            Next 'sGroup

        End If

    End Sub

    ''' <summary>
    ''' Recursively inserts one category path into a tree. The first element is found or created
    ''' among ImportCats, removed from the list, and the rest of the path descends into that node's
    ''' SubCats. Recursion ends when the path is used up or its next element is blank, so "A\\B"
    ''' records only A. The list passed in is consumed in the process.
    ''' </summary>
    Private Sub AddCats(ByVal sCats As List(Of String), ByRef ImportCats As List(Of DorvaZa.ContactImport.ImportCat))
        If sCats?.Count > 0 Then
            If Not String.IsNullOrWhiteSpace(sCats(0)) Then

                '1. Find the top Cat Item
                Dim sCatName As String = sCats(0).Trim
                Dim ImportCat As DorvaZa.ContactImport.ImportCat = Nothing

                ' ImportCats is ByRef, so a list created here is written back to the caller's
                ' property, both for Contact.Cats and for the SubCats of the parent node.
                If ImportCats Is Nothing Then
                    ImportCats = New List(Of DorvaZa.ContactImport.ImportCat)
                End If

                If ImportCats.Count = 0 Then
                    'We have an empty list so place our cat here
                    ImportCat = New DorvaZa.ContactImport.ImportCat
                    ImportCat.CatName = sCatName
                    ImportCats.Add(ImportCat)

                Else
                    'Try to find it in the list
                    For Each item In ImportCats
                        ' Matching is case-insensitive, so "clients" merges into an existing
                        ' "Clients" node and the first spelling seen is kept.
                        If item.CatName.Equals(sCatName, StringComparison.OrdinalIgnoreCase) Then
                            ImportCat = item
                            Exit For
                        End If
                    Next 'item

                    If ImportCat Is Nothing Then
                        'If not found then, we have a new cat to import
                        ImportCat = New DorvaZa.ContactImport.ImportCat
                        ImportCat.CatName = sCatName
                        ImportCats.Add(ImportCat)
                    End If
                End If

                '2. Go down to the next level
                sCats.RemoveAt(0)

                ' Passing ImportCat.SubCats ByRef lets the recursive call create the sub-list on
                ' first use and store it on the node.
                AddCats(sCats, ImportCat.SubCats)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends one notes column to Contact.Notes. A header other than "note" or "notes" becomes a
    ''' prefix, so header "Spouse" with value "Ann" adds "Spouse: Ann". A second notes column goes
    ''' on a new line after the existing text. Literal \n sequences are turned into line breaks by
    ''' InsertCR.
    ''' </summary>
    Private Sub ParseNotes(ByVal sValue As String, ByVal sHeader As String)
        If Not String.IsNullOrWhiteSpace(sValue) Then


            Dim sPrefix As String = ""
            If Not String.IsNullOrWhiteSpace(sHeader) Then
                ' The header match is trimmed and lower-cased, so "Notes " and "NOTES" both leave
                ' the value without a prefix.
                Select Case sHeader.Trim.ToLower
                    Case "note", "notes"

                    Case Else
                        sPrefix = sHeader.Trim & ": "
                End Select
            End If

            If String.IsNullOrWhiteSpace(Me.Contact.Notes) Then
                Me.Contact.Notes = InsertCR(sPrefix & sValue)
            Else
                Dim sNewNote As String = InsertCR(sPrefix & sValue)
                If Not String.IsNullOrWhiteSpace(sNewNote) Then
                    Me.Contact.Notes &= Environment.NewLine & sNewNote
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Works the same way as ParseNotes but writes to Contact.MyNotes and accepts more header
    ''' spellings without a prefix, such as "personal notes" or "private notes".
    ''' </summary>
    Private Sub ParseMyNotes(ByVal sValue As String, ByVal sHeader As String)
        If Not String.IsNullOrWhiteSpace(sValue) Then


            Dim sPrefix As String = ""
            If Not String.IsNullOrWhiteSpace(sHeader) Then
                Select Case sHeader.Trim.ToLower
                    Case "note", "notes", "my notes", "personal notes", "private notes"

                    Case Else
                        sPrefix = sHeader.Trim & ": "
                End Select
            End If

            If String.IsNullOrWhiteSpace(Me.Contact.MyNotes) Then
                Me.Contact.MyNotes = InsertCR(sPrefix & sValue)
            Else
                Dim sMyNewNote As String = InsertCR(sPrefix & sValue)
                If Not String.IsNullOrWhiteSpace(sMyNewNote) Then
                    Me.Contact.MyNotes &= Environment.NewLine & sMyNewNote
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Turns the two-character sequence backslash-n into Environment.NewLine, while a doubled
    ''' backslash stands for one literal backslash. For example, the text a\nb becomes "a", a line
    ''' break, "b", but a\\nb becomes a\nb with no break. Values without any backslash-n sequence
    ''' are returned as they are.
    ''' </summary>
    Private Function InsertCR(ByVal sValue As String) As String
        Dim str As String
        If sValue.IndexOf("\n") >= 0 Then
            ' Doubled backslashes are first parked on this placeholder character so their second
            ' backslash cannot pair with a following n. They are turned back into a single
            ' backslash after the newline replacement.
            Dim iCodeReplace As Char = Chr(2)
            str = sValue.Replace("\\", CStr(iCodeReplace)).Replace("\n", Environment.NewLine).Replace(CStr(iCodeReplace), "\")
        Else
            str = sValue
        End If

        Return str
    End Function

    ''' <summary>
    ''' The prefix test is case-insensitive. ParseContact tests this after the name, address, phone,
    ''' email and web prefixes.
    ''' </summary>
    Private Function IsField_Custom(ByVal sFieldID As String) As Boolean
        If sFieldID.StartsWith("Custom_", StringComparison.OrdinalIgnoreCase) Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Stores a custom field keyed by the text after "Custom_". For example, "Custom_7" gets the ID
    ''' "7". A later column with the same ID, compared case-insensitively, overwrites RawValue, so
    ''' the last non-empty column wins. An identifier that is exactly "Custom_" has an empty ID and
    ''' is ignored.
    ''' </summary>
    Private Sub ParseCustom(ByVal sValue As String, ByVal sFieldID As String)
        If Me.IsField_Custom(sFieldID) Then
            If Not String.IsNullOrWhiteSpace(sValue) Then
                Dim sCustomID As String = sFieldID.Substring("Custom_".Length)
                If sCustomID.Length > 0 Then
                    ' The first custom value creates the list and adds its entry directly; later
                    ' values go through the lookup in the Else branch.
                    If Me.Contact.Customs Is Nothing Then
                        Me.Contact.Customs = New List(Of DorvaZa.ContactImport.ImportCustom)
                        Dim custom As New DorvaZa.ContactImport.ImportCustom
                        custom.CustomID = sCustomID
                        custom.RawValue = sValue
                        Me.Contact.Customs.Add(custom)

                    Else
                        'Find the Index;
                        Dim custom As DorvaZa.ContactImport.ImportCustom = Me.Contact.Customs.Find(Function(p) p.CustomID.Equals(sCustomID, StringComparison.OrdinalIgnoreCase))

                        If custom Is Nothing Then
                            custom = New DorvaZa.ContactImport.ImportCustom
                            custom.CustomID = sCustomID
                            custom.RawValue = sValue
                            Me.Contact.Customs.Add(custom)

                        Else
                            custom.RawValue = sValue

                        End If
                    End If
                End If
            End If
        End If
    End Sub


    Private Function IsField_Web(ByVal sFieldID As String) As Boolean
        If sFieldID.StartsWith("Web_", StringComparison.OrdinalIgnoreCase) Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Writes one part of the web entry at iIndex. The index is clamped to 0..19, and the list is
    ''' padded with empty ImportWeb objects up to that index. For example, index 2 on an empty list
    ''' creates three entries, and entries 0 and 1 stay empty unless other columns fill them, in
    ''' which case CleanUp removes them.
    ''' </summary>
    Private Sub ParseWeb(ByVal sValue As String, ByVal sFieldID As String, ByVal iIndex As Integer)
        If Not String.IsNullOrWhiteSpace(sValue) Then
            If Me.Contact.Webs Is Nothing Then
                Me.Contact.Webs = New List(Of DorvaZa.ContactImport.ImportWeb)
            End If

            If iIndex < 0 Then
                iIndex = 0
            ElseIf iIndex >= 20 Then
                iIndex = 19
            End If

            Do While Me.Contact.Webs.Count <= iIndex
                Me.Contact.Webs.Add(New DorvaZa.ContactImport.ImportWeb)
            Loop

            With Me.Contact.Webs(iIndex)

                ' These field IDs are matched case-sensitively, although IsField_Web matched the
                ' prefix case-insensitively; an ID that matches neither case still pads the list
                ' but sets nothing.
                Select Case sFieldID
                    Case "Web_Type"
                        .Type = sValue
                    Case "Web_Address"
                        .Address = sValue
                End Select
            End With

        End If
    End Sub

    Private Function IsField_Email(ByVal sFieldID As String) As Boolean
        If sFieldID.StartsWith("Email_", StringComparison.OrdinalIgnoreCase) Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Works like ParseWeb: the index is clamped to 0..19 and the list is padded to reach it. Then
    ''' either the type or the address of that entry is set.
    ''' </summary>
    Private Sub ParseEmail(ByVal sValue As String, ByVal sFieldID As String, ByVal iIndex As Integer)
        If Not String.IsNullOrWhiteSpace(sValue) Then
            If Me.Contact.Emails Is Nothing Then
                Me.Contact.Emails = New List(Of DorvaZa.ContactImport.ImportEmail)
            End If

            If iIndex < 0 Then
                iIndex = 0
            ElseIf iIndex >= 20 Then
                iIndex = 19
            End If

            Do While Me.Contact.Emails.Count <= iIndex
                Me.Contact.Emails.Add(New DorvaZa.ContactImport.ImportEmail)
            Loop

            With Me.Contact.Emails(iIndex)

                Select Case sFieldID
                    Case "Email_Type"
                        .Type = sValue
                    Case "Email_Address"
                        .Address = sValue
                        If .Address.ToUpper = .Address Then
                            .Address = .Address.ToLower
                        End If
                End Select
            End With

        End If
    End Sub
    Private Function IsField_Phone(ByVal sFieldID As String) As Boolean
        If sFieldID.StartsWith("Phone_", StringComparison.OrdinalIgnoreCase) Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Fills the phone entry at the clamped index, padding the list as ParseWeb does. Simple IDs
    ''' set one part each. The compound formats hand the whole value to a dedicated parser that sets
    ''' area code and number together, and may set the type from the column header when no type is
    ''' set yet.
    ''' </summary>
    Private Sub ParsePhone(ByVal sValue As String, ByVal sFieldID As String, ByVal iIndex As Integer, ByVal sHeader As String)
        If Not String.IsNullOrWhiteSpace(sValue) Then
            If Me.Contact.Phones Is Nothing Then
                Me.Contact.Phones = New List(Of DorvaZa.ContactImport.ImportPhone)
            End If

            If iIndex < 0 Then
                iIndex = 0
            ElseIf iIndex >= 20 Then
                iIndex = 19
            End If

            Do While Me.Contact.Phones.Count <= iIndex
                Me.Contact.Phones.Add(New DorvaZa.ContactImport.ImportPhone)
            Loop

            With Me.Contact.Phones(iIndex)

                Select Case sFieldID
                    Case "Phone_Type"
                        .Type = sValue
                    Case "Phone_Country"
                        .Country = sValue
                    Case "Phone_AreaCode"
                        .AreaCode = sValue
                    Case "Phone_Number"
                        .Number = sValue
                    Case "Phone_Ext"
                        .Extension = sValue
                    Case "Phone_PhoneFull"
                        Me.ParsePhoneFull(sValue, Me.Contact.Phones(iIndex), sHeader)
                    Case "Phone_PhoneAreaNumber"
                        Me.ParsePhoneAreaNumber(sValue, Me.Contact.Phones(iIndex), sHeader)
                    Case "Phone_PhoneAreaParenNumber"
                        Me.ParsePhoneAreaParenNumber(sValue, Me.Contact.Phones(iIndex), sHeader)
                    Case "Phone_Phone10Digits"
                        Me.ParsePhoneTenDigits(sValue, Me.Contact.Phones(iIndex), sHeader)
                End Select

            End With
        End If
    End Sub

    ''' <summary>
    ''' Parses a full phone string that may start with a label. Text before the earliest "[", "(" or
    ''' "+" becomes the type. For example, "Mobile +1 (415) 555-0100" gives type "Mobile" and the
    ''' remainder "+1 (415) 555-0100". The remainder is split by myParseMSOPhone. All four number
    ''' parts are then overwritten, even with empty strings.
    ''' </summary>
    Private Sub ParsePhoneFull(ByVal sValue As String, ByVal item As DorvaZa.ContactImport.ImportPhone, ByVal sHeader As String)

        Dim sType As String = ""
        Dim sCountry As String = ""
        Dim sArea As String = ""
        Dim sNumber As String = ""
        Dim sExt As String = ""

        'Add the labels; Mobile, Fax, Home etc
        Dim iChars(2) As Integer
        iChars(0) = sValue.IndexOf("[")
        iChars(1) = sValue.IndexOf("(")
        iChars(2) = sValue.IndexOf("+")
        ' iPos ends as the smallest non-negative position among the three markers, or -1 when none
        ' occurs.
        Dim iPos As Integer = -1
        For i = 0 To 2
            If iChars(i) >= 0 Then
                If iPos < 0 OrElse iPos > iChars(i) Then
                    iPos = iChars(i)
                End If
            End If
        Next 'i
        ' Requiring iPos > 0 means a value that starts with a marker has no label, and the whole
        ' value is parsed as the number.
        If iPos > 0 Then
            sType = sValue.Substring(0, iPos).Trim
            sValue = sValue.Substring(iPos).Trim
        End If


        Me.myParseMSOPhone(sValue, sCountry, sArea, sNumber, sExt)

        With item
            If sType.Length > 0 Then
                .Type = sType
            Else
                ' Without an inline label, the column header decides the type, for example a
                ' header "Home Fax" yields "Fax".
                Dim sHeadTemp As String = sHeader.ToUpper.Trim
                If sHeadTemp.Length > 0 Then
                    .Type = Me.PhoneTypeDefault(sHeadTemp)
                End If
            End If
            .Country = sCountry
            .AreaCode = sArea
            .Number = sNumber
            .Extension = sExt
        End With

    End Sub

    ''' <summary>
    ''' Splits a phone string into country, area, number and extension. Four stages run in order,
    ''' and bParsed stops the later ones: a leading "+" international form, a parenthesised area
    ''' code, a 10-digit North American form (with an optional leading 1), and a split at the first
    ''' space. All outputs are reset to empty first, so a blank input returns four empty strings.
    ''' </summary>
    Private Sub myParseMSOPhone(ByVal sMSOPhone As String, ByRef sCountry As String, ByRef sArea As String, ByRef sPhone As String, ByRef sExt As String)
        sCountry = ""    'Blank
        sArea = ""
        sPhone = ""
        sExt = ""

        If Not String.IsNullOrWhiteSpace(sMSOPhone) Then
            Dim sType As String = ""

            Dim iPos As Integer
            Dim bParsed As Boolean

            ' Work is done on an upper-cased copy, so an extension written "x25" is found by the
            ' "X" search below.
            Dim sTemp As String = sMSOPhone.Trim.ToUpper

            'Strip off  *67 or *82  - Restricted Caller ID for Hidden phones
            If sTemp.Length > 2 Then
                ' A leading *82 or *67 is removed here and kept in sType. It is glued back at the
                ' end onto the country, or onto the area when no country was found:
                ' "*67(301)657-7474" ends with area "*67301" and number "657-7474".
                sType = sTemp.Substring(0, 3)
                If (sType = "*82") OrElse (sType = "*67") Then
                    sTemp = sTemp.Substring(3).Trim
                Else
                    sType = ""
                End If
            End If

            'Strip off extension
            '123-456-7890 X56789
            iPos = sTemp.IndexOf("X")
            ' Everything after the first X is the extension, with only its digits kept, so
            ' "415-555-0100 X25" gives extension "25" and leaves "415-555-0100" to parse.
            If iPos >= 0 Then
                sExt = myRemoveNonDigits(sTemp.Substring(iPos + 1))
                sTemp = sTemp.Substring(0, iPos).Trim
            End If 'iCharPos>=0

            'Parse int'l format
            '+44 (0)1905 776847 -> +44 (0)1905
            'sPhone = 776847
            'sArea  = 1905
            If (bParsed = False) AndAlso (sTemp.StartsWith("+")) Then
                ' International form with parentheses: "+1 (415) 555-0100" gives country "1", area
                ' "415" and number "555-0100". Without a closing parenthesis, everything after "("
                ' becomes the number.
                sTemp = sTemp.Substring(1).Trim
                iPos = sTemp.IndexOf("(")
                If iPos >= 0 Then 'Country (Area) Phone
                    If iPos > 0 Then
                        sCountry = sTemp.Substring(0, iPos).Trim
                    End If
                    sTemp = sTemp.Substring(iPos + 1).Trim

                    'Find End )
                    iPos = sTemp.IndexOf(")")
                    If iPos >= 0 Then
                        If iPos > 0 Then
                            sArea = sTemp.Substring(0, iPos).Trim
                        End If
                        sPhone = sTemp.Substring(iPos + 1).Trim
                    Else
                        sPhone = sTemp
                    End If
                    sTemp = ""
                Else 'Country Area-Phone   +## ### #######
                    ' International form with spaces: "+44 1905 776847" gives country "44", area
                    ' "1905" and number "776847". When the second space is missing, sPhone stays
                    ' empty and the digit check below takes over.
                    iPos = sTemp.IndexOf(" ")
                    If iPos >= 0 Then 'Country Area-Phone
                        If iPos > 0 Then
                            sCountry = sTemp.Substring(0, iPos).Trim
                        End If
                        sTemp = sTemp.Substring(iPos + 1).Trim
                        'Find End ) 
                        iPos = sTemp.IndexOf(" ")
                        If iPos >= 0 Then
                            If iPos > 0 Then
                                sArea = sTemp.Substring(0, iPos).Trim
                            End If
                            sPhone = sTemp.Substring(iPos + 1).Trim
                            sTemp = ""
                        End If
                    End If 'else +## country_only
                    ' Fallback for a "+" value with no further split. An 11-digit run starting
                    ' with 1 is cut to 10 digits, and 10 digits become area plus a dashed number,
                    ' so "+14155550100" gives area "415" and number "555-0100". Any other length
                    ' keeps the remaining text as the number.
                    If String.IsNullOrWhiteSpace(sPhone) Then
                        Dim sTempDigits As String = myRemoveNonDigits(sTemp)
                        If sTempDigits.Length = 11 Then
                            If sTempDigits.StartsWith("1") Then
                                sTempDigits = sTempDigits.Substring(1)
                            End If
                        End If
                        If sTempDigits.Length = 10 Then
                            sArea = sTempDigits.Substring(0, 3)
                            sPhone = sTempDigits.Substring(3, 3) & "-" & sTempDigits.Substring(6)
                        Else
                            sPhone = sTemp
                        End If
                        sTemp = ""
                    End If
                End If 'else (ParsePhone#5ParensParens finds no open paren)
                bParsed = True
            End If
            '(222)333-4444
            '333-4444 (223)
            '11-222-333-4444   11 Country Code (222) Area Code

            '(222)333-4444   *82(301)657-7474
            If bParsed = False Then
                iPos = sTemp.IndexOf("(")
                Dim iPos2 As Integer = sTemp.IndexOf(")")
                ' Applies only when "(" comes before ")". "(222)333-4444" gives area "222" and
                ' number "333-4444". Text before the parenthesis becomes the country, with
                ' surrounding square brackets removed, so "[44](20)" yields country "44".
                If (iPos >= 0) AndAlso (iPos < iPos2) Then
                    If iPos > 0 Then
                        sCountry = sTemp.Substring(0, iPos).Trim
                    End If
                    If iPos2 - iPos > 1 Then
                        sArea = sTemp.Substring(iPos + 1, iPos2 - iPos - 1).Trim
                    End If
                    sPhone = sTemp.Substring(iPos2 + 1).Trim
                    If (sCountry.StartsWith("[")) Then
                        sCountry = sCountry.Substring(1)
                    End If
                    If (sCountry.EndsWith("]")) Then
                        sCountry = sCountry.Substring(0, sCountry.Length - 1)
                    End If
                    bParsed = True
                End If 'open parens
            End If

            '1-223-334-5566
            'Exclude 11-222-333-4444  where 11 is 2-letter country code
            'It will be parsed below
            If bParsed = False Then
                ' Counts digits only, so punctuation does not matter: "1-223-334-5566" has 11
                ' digits starting with 1, which leaves "2233345566", giving area "223" and number
                ' "334-5566". Any other digit count falls through to the space split.
                Dim sTempDigits As String = myRemoveNonDigits(sTemp)
                If sTempDigits.Length = 11 Then
                    If sTempDigits.StartsWith("1") Then
                        sTempDigits = sTempDigits.Substring(1)
                    End If
                End If
                If sTempDigits.Length = 10 Then
                    sArea = sTempDigits.Substring(0, 3)
                    sPhone = sTempDigits.Substring(3, 3) & "-" & sTempDigits.Substring(6)
                    bParsed = True
                End If
            End If

            'First Space has Area
            'Second Space has rest of phone
            If bParsed = False Then
                ' Last resort: the text before the first space is the area and the rest is the
                ' number; without a space, the whole text is the number.
                iPos = sTemp.IndexOf(" ")
                If iPos > 0 Then
                    sArea = sTemp.Substring(0, iPos).Trim
                    sPhone = sTemp.Substring(iPos + 1).Trim
                Else
                    sPhone = sTemp
                End If
            End If '


            If sType.Length > 0 Then
                If sCountry.Length > 0 Then
                    sCountry = sType & sCountry
                Else
                    sArea = sType & sArea
                End If
            End If

        End If 'Not null MSOPhone
    End Sub


    ''' <summary>
    ''' Keeps only characters for which Char.IsDigit is true, in their original order; an empty
    ''' input gives an empty result.
    ''' </summary>
    Private Function myRemoveNonDigits(ByVal sInput As String) As String
        Dim sReturn As String = ""
        For i = 0 To sInput.Length - 1
            If Char.IsDigit(sInput.Chars(i)) Then
                sReturn &= sInput.Chars(i)
            End If
        Next 'i
        Return sReturn
    End Function

    Private Sub ParsePhoneAreaNumber(ByVal sValue As String, ByVal item As DorvaZa.ContactImport.ImportPhone, ByVal sHeader As String)
        If Not String.IsNullOrWhiteSpace(sValue) Then
            With item
                ' A leading "+1-", "1-", "1 " or "+1" is dropped. A dash at index
                ' 3 then splits off a 3-character area: "1-415-555-0100" gives area 415 and number
                ' 555-0100. If the value is shorter than 7 characters or has no dash there, the
                ' whole value is the number.
                If sValue.StartsWith("+1-") Then
                    sValue = sValue.Substring(3).Trim
                ElseIf sValue.StartsWith("1-") OrElse sValue.StartsWith("1 ") OrElse sValue.StartsWith("+1") Then
                    sValue = sValue.Substring(2).Trim
                End If

                If sValue.Length >= 7 Then
                    If sValue.IndexOf("-") = 3 Then
                        .AreaCode = sValue.Substring(0, 3).Trim
                        .Number = sValue.Substring(4).Trim
                    Else
                        .AreaCode = ""
                        .Number = sValue
                    End If
                Else
                    .AreaCode = ""
                    .Number = sValue
                End If

                ' A type already set on this entry by an earlier Phone_Type column is kept. A
                ' Phone_Type column that comes later overwrites the header-derived default.
                If .Type.Length = 0 Then
                    Dim sHeadTemp As String = sHeader.ToUpper.Trim
                    If sHeadTemp.Length > 0 Then
                        .Type = Me.PhoneTypeDefault(sHeadTemp)
                    End If
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Handles "(area) number" values after removing a leading country 1 in one of several
    ''' spellings. For example, "1 (415) 555-0100" loses "1 " and leaves "(415) 555-0100"; then "("
    ''' at index 0 and ")" at index 4 give area "415" and number "555-0100". Any other layout stores
    ''' the whole value as the number with an empty area.
    ''' </summary>
    Private Sub ParsePhoneAreaParenNumber(ByVal sValue As String, ByVal item As DorvaZa.ContactImport.ImportPhone, ByVal sHeader As String)
        If Not String.IsNullOrWhiteSpace(sValue) Then
            With item

                If sValue.StartsWith("1-") OrElse sValue.StartsWith("1 ") Then
                    sValue = sValue.Substring(2).Trim
                ElseIf sValue.StartsWith("1(") Then
                    ' For "1(" and "+1(" only the country digits are removed, so the parenthesis
                    ' stays at index 0 for the test below.
                    sValue = sValue.Substring(1).Trim
                ElseIf sValue.StartsWith("+1-") Then
                    sValue = sValue.Substring(3).Trim
                ElseIf sValue.StartsWith("+1(") OrElse sValue.StartsWith("+1 ") Then
                    sValue = sValue.Substring(2).Trim
                End If

                If sValue.Length >= 7 Then
                    If sValue.IndexOf("(") = 0 AndAlso sValue.IndexOf(")") = 4 Then
                        .AreaCode = sValue.Substring(1, 3).Trim
                        .Number = sValue.Substring(5).Trim
                    Else
                        .AreaCode = ""
                        .Number = sValue
                    End If
                Else
                    .AreaCode = ""
                    .Number = sValue
                End If

                If .Type.Length = 0 Then
                    Dim sHeadTemp As String = sHeader.ToUpper.Trim
                    If sHeadTemp.Length > 0 Then
                        .Type = Me.PhoneTypeDefault(sHeadTemp)
                    End If
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Removes spaces, dashes, dots, parentheses and slashes, then drops one leading country 1.
    ''' With at least 10 characters left, the first three form the area and the rest is split
    ''' three-and-rest with a dash: "(415) 555.0100" gives area "415" and number "555-0100". Shorter
    ''' results are stored whole as the number.
    ''' </summary>
    Private Sub ParsePhoneTenDigits(ByVal sValue As String, ByVal item As DorvaZa.ContactImport.ImportPhone, ByVal sHeader As String)
        If Not String.IsNullOrWhiteSpace(sValue) Then 'Was not null

            sValue = sValue.Trim

            With item

                'Take Out Extra Characters (parens, -, /, .)
                sValue = sValue.Replace(" ", "").Replace("-", "").Replace(".", "").Replace("(", "").Replace(")", "").Replace("/", "")

                'If Country then 11 digits
                If sValue.StartsWith("1") Then
                    ' Any value whose first character is 1 loses it here, whether or not it is a
                    ' country code; "+1" is handled by the next branch because "+" is not "1".
                    sValue = sValue.Substring(1).Trim
                ElseIf sValue.StartsWith("+1") Then
                    sValue = sValue.Substring(2).Trim
                End If
                If sValue.Length < 10 Then
                    .AreaCode = ""
                    .Number = sValue
                Else
                    .AreaCode = sValue.Substring(0, 3).Trim
                    sValue = sValue.Substring(3).Trim
                    If sValue.Length >= 7 Then
                        .Number = sValue.Substring(0, 3).Trim & "-" & sValue.Substring(3).Trim
                    Else
                        .Number = sValue
                    End If
                End If

                If .Type.Length = 0 Then
                    Dim sHeadTemp As String = sHeader.ToUpper.Trim
                    If sHeadTemp.Length > 0 Then
                        .Type = Me.PhoneTypeDefault(sHeadTemp)
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Maps an upper-cased header to a phone type by keyword. Tests run in order and the first hit
    ''' wins, so "HOME FAX" yields "Fax" because FAX is tested before HOME. A header that matches no
    ''' keyword is returned as passed in, which is upper-case text.
    ''' </summary>
    Private Function PhoneTypeDefault(ByVal sHeadTemp As String) As String
        If sHeadTemp.Contains("FAX") Then
            Return "Fax"
        ElseIf sHeadTemp.Contains("BUSINESS") Then
            Return "Business"
        ElseIf sHeadTemp.Contains("COMPANY") Then
            Return "Business"
        ElseIf sHeadTemp.Contains("PRIMARY") Then
            Return "Primary"
        ElseIf sHeadTemp.Contains("WORK") Then
            Return "Work"
        ElseIf sHeadTemp.Contains("HOME") Then
            Return "Home"
        ElseIf sHeadTemp.Contains("PAGER") Then
            Return "PAGER"
        ElseIf sHeadTemp.Contains("MOBILE") OrElse sHeadTemp.Contains("CAR") Then
            Return "Mobile"
        ElseIf sHeadTemp.Contains("OTHER") Then
            Return "Other"
        Else
            Return sHeadTemp
        End If
    End Function


    Private Function IsField_Address(ByVal sFieldID As String) As Boolean
        If sFieldID.StartsWith("Address_", StringComparison.OrdinalIgnoreCase) Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Writes one address part at the clamped index 0..19, padding the list as the other indexed
    ''' parsers do. The compound city/state and city/state/zip values are split by helper methods.
    ''' </summary>
    Private Sub ParseAddress(ByVal sValue As String, ByVal sFieldID As String, ByVal iIndex As Integer)
        If Not String.IsNullOrWhiteSpace(sValue) Then
            If Me.Contact.Addresses Is Nothing Then
                Me.Contact.Addresses = New List(Of DorvaZa.ContactImport.ImportAddress)
            End If

            If iIndex < 0 Then
                iIndex = 0
            ElseIf iIndex >= 20 Then
                iIndex = 19
            End If

            Do While Me.Contact.Addresses.Count <= iIndex
                Me.Contact.Addresses.Add(New DorvaZa.ContactImport.ImportAddress)
            Loop

            With Me.Contact.Addresses(iIndex)

                Select Case sFieldID
                    Case "Address_Type"
                        Me.Contact.Addresses(iIndex).Type = sValue
                    Case "Address_Company"
                        .Company = sValue
                    Case "Address_Position"
                        .Position = sValue
                    Case "Address_Dept"
                        .Dept = sValue
                    Case "Address_StreetA"
                        .StreetA = sValue
                    Case "Address_StreetB"
                        .StreetB = sValue
                    Case "Address_City"
                        .City = sValue
                    Case "Address_State"
                        .State = sValue
                    Case "Address_Zip"
                        ' A bare 9-character ZIP is split after five characters, so "947101234"
                        ' becomes "94710-1234"; values with a dash or of other lengths are kept as
                        ' given.
                        If sValue.Length = 9 AndAlso Not sValue.Contains("-") Then
                            .Zip = sValue.Substring(0, 5) & "-" & sValue.Substring(5)
                        Else
                            .Zip = sValue
                        End If
                    Case "Address_Country"
                        .Country = sValue
                    Case "Address_County"
                        .County = sValue
                    Case "Address_CityAndState"
                        Me.ParseCityState(sValue, Me.Contact.Addresses(iIndex))
                    Case "Address_CityStateAndZip"
                        Me.ParseCityStateZip(sValue, Me.Contact.Addresses(iIndex))
                End Select

            End With

        End If
    End Sub


    ''' <summary>
    ''' Splits combined city and state text. A comma wins: "Pleasant Hill, CA" gives city "Pleasant
    ''' Hill" and state "CA". Without a comma, the last space splits them. A trailing direction word
    ''' or "New" in the city then moves to the state, so "Albany New York" gives city "Albany" and
    ''' state "New York". Text with no space is all city.
    ''' </summary>
    Private Sub ParseCityState(ByVal sValue As String, ByVal item As DorvaZa.ContactImport.ImportAddress)

        If Not String.IsNullOrWhiteSpace(sValue) Then
            Dim sCity As String = ""
            Dim sState As String = ""


            'EX: Pleasant Hill, CA
            'EX: Berkeley CA
            'EX: Berkeley CA 94710
            'EX: North San Francisco CA

            Dim iPos As Integer
            iPos = sValue.IndexOf(","c)
            If iPos >= 0 Then 'WasFound
                sCity = sValue.Substring(0, iPos).Trim
                sState = sValue.Substring(iPos + 1).Trim
            Else

                iPos = sValue.LastIndexOf(" "c)
                If iPos >= 0 Then 'WasFound
                    sCity = sValue.Substring(0, iPos).Trim
                    sState = sValue.Substring(iPos + 1).Trim

                    'Split North San Francisco
                    iPos = sCity.LastIndexOf(" "c)
                    If iPos >= 0 Then 'WasFound FSearch
                        ' For example, "Charleston West Virginia" first splits into city
                        ' "Charleston West" and state "Virginia", and this check then moves "West"
                        ' to give state "West Virginia".
                        Select Case sCity.Substring(iPos + 1).ToUpper
                            Case "NEW", "SOUTH", "NORTH", "WEST", "S.", "N.", "W.", "S", "N", "W"
                                sState = sCity.Substring(iPos + 1).Trim & " " & sState
                                sCity = sCity.Substring(0, iPos).Trim
                        End Select

                    End If 'WasFound FSearch
                Else
                    'No State Given
                    sCity = sValue
                End If 'WasFound

            End If 'WasFound
            ' Both parts are always assigned, so a state set earlier by an Address_State column is
            ' replaced, possibly by an empty string.
            item.City = sCity
            item.State = sState
        End If
    End Sub

    ''' <summary>
    ''' Peels a postal code off the end of the text and passes the rest to ParseCityState. A last
    ''' word of 5, or 9 or more, digits and dashes is taken as the zip: "Berkeley, CA 94710" gives
    ''' zip "94710", city "Berkeley" and state "CA". Zip is always assigned, so it becomes empty
    ''' when no code is recognised.
    ''' </summary>
    Private Sub ParseCityStateZip(ByVal sValue As String, ByVal item As DorvaZa.ContactImport.ImportAddress)
        If Not String.IsNullOrWhiteSpace(sValue) Then

            'EX: Berkeley, CA 94710
            'Parse off field
            sValue = sValue.Trim

            Dim iPos As Integer

            Dim sZip As String = ""
            Dim sField As String = ""

            iPos = sValue.LastIndexOf(" "c)
            If iPos >= 0 Then
                sField = sValue.Substring(iPos + 1).Trim
            End If

            'Check thruw field to see if it is zip code
            If (5 = sField.Length) Or (sField.Length >= 9) Then
                For i = 0 To sField.Length - 1
                    If Not Char.IsDigit(sField.Chars(i)) AndAlso sField.Chars(i) <> "-"c Then
                        sField = ""
                        Exit For
                    End If
                Next 'i
                If sField.Length > 0 Then
                    sZip = sField
                    sValue = sValue.Substring(0, iPos).Trim
                End If

            ElseIf sField.Length = 3 OrElse sField.Length = 6 Then
                If iPos > 0 Then
                    If sField.Length = 3 Then
                        ' iPos is moved back to the space before the second-to-last word, so the
                        ' six-character candidate spans both words and both are cut from sValue
                        ' once the code is accepted.
                        iPos = sValue.Substring(0, iPos).Trim.LastIndexOf(" "c)
                        If iPos > 0 Then
                            sField = sValue.Substring(iPos).Replace(" ", "")
                        End If
                    End If

                    If sField.Length = 6 Then
                        ' The six characters must alternate letter, digit, letter, digit, letter,
                        ' digit; the first mismatch clears sField, so the length check below fails
                        ' and no zip is taken.
                        Dim bTestLetters As Boolean = True
                        For i = 0 To sField.Length - 1
                            If bTestLetters Then
                                If Char.IsLetter(sField.Chars(i)) Then
                                    bTestLetters = False
                                Else
                                    sField = ""
                                    Exit For
                                End If
                            Else
                                If Char.IsDigit(sField.Chars(i)) Then
                                    bTestLetters = True
                                Else
                                    sField = ""
                                    Exit For
                                End If
                            End If
                        Next 'i

                        If sField.Length = 6 Then
                            sZip = sValue.Substring(iPos + 1).Trim
                            sValue = sValue.Substring(0, iPos).Trim
                        End If
                    End If
                End If
            End If

            ParseCityState(sValue, item)
            item.Zip = sZip
        End If
    End Sub


    Private Function IsField_Name(ByVal sFieldID As String) As Boolean
        If sFieldID.StartsWith("Name_", StringComparison.OrdinalIgnoreCase) Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Applies one name column to Contact.Name. Simple IDs set a single part. Name_First and
    ''' Name_Last also split off titles, nicknames, a middle initial and suffixes. Name_LF and
    ''' Name_FL split on a comma. Name_Full replaces all five main parts through ParseFullName, so
    ''' its result depends on the order of the columns.
    ''' </summary>
    Private Sub ParseName(ByVal sValue As String, ByVal sFieldID As String)
        If Not String.IsNullOrWhiteSpace(sValue) Then
            If Me.Contact.Name Is Nothing Then Me.Contact.Name = New DorvaZa.ContactImport.ImportName

            With Me.Contact.Name
                Select Case sFieldID
                    Case "Name_Title"
                        .Title = sValue
                    Case "Name_First"
                        Dim iPos As Integer

                        'Search for Special computer name
                        If sValue.Contains("(") AndAlso sValue.EndsWith(")") Then
                            iPos = sValue.LastIndexOf("("c)
                            If iPos > 0 Then
                                sValue = sValue.Substring(0, iPos).Trim
                            End If

                        ElseIf sValue.EndsWith(Chr(34)) AndAlso sValue.Length > 1 Then 'double quotes
                            iPos = sValue.LastIndexOf(Chr(34), sValue.Length - 2)
                            If iPos > 0 Then
                                sValue = sValue.Substring(0, iPos).Trim
                            End If

                        ElseIf sValue.EndsWith(Chr(39)) AndAlso sValue.Length > 1 Then 'single quote
                            iPos = sValue.LastIndexOf(Chr(39), sValue.Length - 2)
                            If iPos > 0 Then
                                sValue = sValue.Substring(0, iPos).Trim
                            End If

                        End If 'Special computer name

                        If sValue.Contains("*") Then sValue = sValue.Replace("*", "")


                        'Title stop at space
                        If String.IsNullOrWhiteSpace(.Title) Then
                            ' The title list is built on first use and kept in the titles field. A
                            ' match is taken only when no title is set yet, so "Dr. Ann Lee" gives
                            ' title "Dr." and leaves "Ann Lee".
                            If Me.titles Is Nothing Then
                                Me.titles = Me.myCreateTitleList()
                            End If

                            Dim sTemp As String = Me.myStartsWith(sValue, Me.titles)
                            If Not String.IsNullOrWhiteSpace(sTemp) Then
                                .Title = sTemp
                                sValue = sValue.Substring(sTemp.Length).Trim
                            End If
                        End If


                        Dim iSearch As Integer

                        'FirstName may contain middle initial
                        'Assume Last word in name is middle initial
                        'First P  -> Middle = P
                        'First P. -> Middle = "P."
                        If String.IsNullOrWhiteSpace(.Middle) AndAlso sValue.Length > 4 Then 'First should be at least two characters
                            ' A single trailing letter, optionally followed by a dot, becomes the
                            ' middle name: "Ann B" gives first "Ann" and middle "B", and "Ann B."
                            ' gives middle "B.". "Ann Lee" is not split because its last word has
                            ' three letters.
                            iSearch = sValue.LastIndexOf(" "c)
                            If iSearch > 0 Then
                                If iSearch = sValue.Length - 2 Then 'Single Letter Middle
                                    .Middle = sValue.Substring(sValue.Length - 1)
                                    sValue = sValue.Substring(0, sValue.Length - 1).Trim
                                ElseIf iSearch = sValue.Length - 3 AndAlso sValue.EndsWith(".") Then
                                    .Middle = sValue.Substring(sValue.Length - 2)
                                    sValue = sValue.Substring(0, sValue.Length - 2).Trim
                                End If
                            End If
                        End If

                        .First = sValue
                    Case "Name_Middle"
                        .Middle = sValue
                    Case "Name_Last"
                        If sValue.Contains("*") Then sValue = sValue.Replace("*", "")

                        Dim iSearch As Integer
                        If String.IsNullOrWhiteSpace(.Post) Then

                            'Posts stop when seeing a comma
                            iSearch = sValue.IndexOf(","c)
                            ' A comma after the first character starts the suffix: "Smith, Jr."
                            ' gives last "Smith" and post "Jr.". iSearch must be above zero, so a
                            ' leading comma is not treated as a split.
                            If iSearch > 0 Then
                                .Post = sValue.Substring(iSearch + 1).Trim
                                sValue = sValue.Substring(0, iSearch).Trim
                            Else
                                'Last
                                If Me.posts Is Nothing Then
                                    Me.posts = Me.myCreatePostList()
                                End If

                                ' Without a comma, a known suffix is matched at the end: "Lee PhD"
                                ' matches " PhD", so the trimmed match "PhD" is cut off and "Lee"
                                ' remains. A comma left before the suffix is removed as well.
                                Dim sTemp As String = Me.myEndsWith(sValue, Me.posts)
                                If Not String.IsNullOrWhiteSpace(sTemp) Then
                                    .Post = sTemp
                                    sValue = sValue.Substring(0, sValue.Length - sTemp.Length).Trim
                                    If sValue.EndsWith(",") Then
                                        sValue = sValue.Substring(0, sValue.Length - 1).Trim
                                    End If
                                End If
                            End If
                        End If
                        .Last = sValue
                    Case "Name_Post"
                        .Post = sValue
                    Case "Name_Nickname"
                        .Nickname = sValue
                    Case "Name_Company"
                        .Company = sValue
                    ' "Lee, Ann" gives last "Lee" and first "Ann"; without a comma the whole value
                    ' becomes the last name and First is left unchanged.
                    Case "Name_LF"
                        'EX: "Last, F."
                        Dim iPos As Integer = sValue.IndexOf(","c)
                        If iPos >= 0 Then
                            .Last = sValue.Substring(0, iPos).Trim
                            .First = sValue.Substring(iPos + 1).Trim
                        Else
                            .Last = sValue
                        End If

                    Case "Name_FL"
                        'EX: "First Van, Last"
                        'Seperate First and Last
                        Dim iPos As Integer = sValue.IndexOf(","c)
                        ' "Ann Van, Dyke" first gives first "Ann Van" and last "Dyke". The
                        ' particle check below then moves "Van" over, leaving first "Ann" and last
                        ' "Van Dyke".
                        If iPos >= 0 Then
                            .First = sValue.Substring(0, iPos).Trim
                            .Last = sValue.Substring(iPos + 1).Trim

                            'but important to move all the last name words
                            iPos = .First.LastIndexOf(" "c)

                            If iPos >= 0 Then
                                Select Case .First.Substring(iPos + 1).ToUpper
                                    Case "VAN", "VON", "DE"
                                        .Last = .First.Substring(iPos).Trim & " " & .Last
                                        .First = .First.Substring(0, iPos).Trim
                                End Select
                            End If

                        Else
                            .First = sValue
                        End If
                    Case "Name_Full"
                        Me.ParseFullName(sValue)
                End Select

            End With
        End If
    End Sub

    ''' <summary>
    ''' Splits a full name in stages: normalise spacing and trailing Jr./Sr., strip a leading title,
    ''' strip trailing suffixes, split the rest into words, then assign by word count. Title and
    ''' suffix matching run on an upper-cased copy without dots, commas or dashes. Cuts are made on
    ''' the original text by counting spaces, which works because the removed characters are never
    ''' spaces. All five name parts are written at the end, so each is overwritten even when empty.
    ''' </summary>
    Public Sub ParseFullName(ByVal sValue As String)
        'EX: First Middle Last East III
        'Ex:    Mr.  First    W.              Last
        'Also: strip off Special computer names

        'In order to avoid parsing errors on out of spec lists
        'Check after split of First Name, if last word of first actually
        'contains suffix

        'Also Check to see if suffix is separated from last name by space and not comma
        'Also Check to see if suffix name contains ",JR"
        'Also Check suffix for period "Last, Jr."

        If Not String.IsNullOrWhiteSpace(sValue) Then

            'Because of 8-bit weirdness need to do two repalces
            sValue = sValue.Replace("  ", " ").Replace("  ", " ").Replace("  ", " ")

            ' "Lee,Jr." becomes "Lee, Jr." so that the suffix is a separate word for the suffix
            ' loop below.
            If sValue.EndsWith("r.", StringComparison.OrdinalIgnoreCase) Then 'JR or Sr or J.D.
                If sValue.EndsWith("Jr.", StringComparison.OrdinalIgnoreCase) Then
                    If Not sValue.EndsWith(" Jr.", StringComparison.OrdinalIgnoreCase) Then
                        sValue = sValue.Substring(0, sValue.Length - 3) & " " & sValue.Substring(sValue.Length - 3)
                    End If 'DidNot Find Space
                ElseIf sValue.EndsWith("Sr.", StringComparison.OrdinalIgnoreCase) Then
                    If Not sValue.EndsWith(" Sr.", StringComparison.OrdinalIgnoreCase) Then
                        sValue = sValue.Substring(0, sValue.Length - 3) & " " & sValue.Substring(sValue.Length - 3)
                    End If
                End If
            End If

            Dim bHandled As Boolean = False

            Dim iSearch As Integer
            Dim sTemp As String = ""
            Dim sLine As String = ""
            Dim sLast As String = ""

            Dim iSize As Integer
            Dim sTitle As String = ""
            Dim sFirst As String = ""
            Dim sMiddle As String = ""
            Dim sPost As String = ""

            ' For example, "Mr. and Mrs. John Smith" becomes "MR AND MRS JOHN SMITH" for matching.
            sLine = Me.myAlphaLine(sValue)

            Dim arrTitle() As String = Nothing
            ' The title list puts compound titles before single ones, so "MR AND MRS " matches
            ' before "MR ", and the loop stops at the first match.
            Dim iCnt As Integer = Me.mySetTitleList(arrTitle) - 1
            For i = 0 To iCnt
                If sLine.StartsWith(arrTitle(i)) Then 'Title
                    ' "MR AND MRS " has three spaces, so the title ends at the third space of the
                    ' original text: in "Mr. and Mrs. John Smith" that is index 12, which gives
                    ' title "Mr. and Mrs." and leaves "John Smith".
                    iSize = Me.myCharCount(arrTitle(i), " ")
                    iSearch = Me.myCharPos(sValue, " ", iSize)
                    If iSearch < 0 Then
                        Exit For
                    End If
                    sTitle = sValue.Substring(0, iSearch)
                    sValue = sValue.Substring(iSearch + 1).Trim
                    Exit For
                End If
            Next 'i

            Dim arrPost() As String = Nothing
            Dim iPostSize As Integer = Me.mySetPostList(arrPost)
            Dim iPostLoop As Integer = 0
            Dim bHasPost As Boolean = True

            ' Repeats until a pass finds no suffix, up to ten passes, moving the last word into
            ' the front of sPost each time. For "John Smith MD PhD", the first pass takes "PhD"
            ' and the second takes "MD", leaving post "MD PhD" and name "John Smith". The leading
            ' space in each list entry makes only whole words match.
            Do While bHasPost = True AndAlso iPostLoop < 10
                bHasPost = False
                iCnt = iPostSize - 1
                For i = 0 To iCnt

                    If sLine.EndsWith(arrPost(i)) Then
                        ' The suffix is matched on sLine but cut from sValue at its last space,
                        ' which assumes the last words of the two strings correspond.
                        iSearch = sValue.LastIndexOf(" ")
                        If iSearch >= 0 Then
                            If String.IsNullOrEmpty(sPost) Then
                                sPost = sValue.Substring(iSearch + 1)
                            Else
                                sPost = sValue.Substring(iSearch + 1) & " " & sPost
                            End If
                            sValue = sValue.Substring(0, iSearch).Trim
                            sLine = sLine.Substring(0, sLine.Length - arrPost(i).Length).Trim
                            bHasPost = True
                        Else
                            bHasPost = False
                            Exit For
                        End If
                    End If
                Next 'i
                iPostLoop += 1
            Loop

            Dim iWords As Integer
            Dim sArray() As String = Nothing
            iWords = Me.myParseWords(sValue, sArray)

            ' With no words left, every part below is written as an empty string, which clears the
            ' contact's name.
            If iWords <= 0 Then
                bHandled = True
            End If

            If bHandled = False Then
                ' A single word is the first name, unless a title was found: "Dr. Smith" gives
                ' title "Dr." and last "Smith".
                If iWords = 1 Then
                    If sTitle = "" Then
                        sFirst = sValue
                    Else
                        sLast = sValue
                    End If
                    bHandled = True
                End If
            End If

            If bHandled = False AndAlso iWords > 1 Then
                'Check for period or no more than 1 comma
                iCnt = iWords - 1
                For i = 0 To iCnt
                    sArray(i) = sArray(i).Replace(",", "")
                Next 'i

                ' A final word ending in "." that was not in the suffix list becomes the post when
                ' none was found: "Ann Lee Ret." takes "Ret." and continues with two words.
                If sArray(iWords - 1).EndsWith(".") Then 'Post was not handled above

                    If String.IsNullOrWhiteSpace(sPost) Then
                        sPost = sArray(iWords - 1)
                        iWords -= 1
                    End If

                    If iWords = 1 Then

                        sLast = sArray(0)
                        bHandled = True
                    End If

                End If 'else ignore
            End If 'Not bHandled

            ' Two words are first and last. After a title, a leading Van, Von or De joins the last
            ' name instead, so "Dr. Van Dyke" has no first name.
            If bHandled = False AndAlso iWords = 2 Then
                'Must be "First Last"
                If sTitle = "" Then
                    sFirst = sArray(0)
                    sLast = sArray(1)
                Else
                    sTemp = sArray(0).ToUpper
                    Select Case sTemp
                        Case "VAN", "VON", "DE"
                            sLast = sArray(0) & " " & sArray(1)
                        Case Else
                            sFirst = sArray(0)
                            sLast = sArray(1)
                    End Select
                End If
                bHandled = True

            End If


            ' With three words, a Van, Von or De in the middle joins the last name ("Ann Van Dyke"
            ' gives last "Van Dyke"); otherwise the middle word is the middle name.
            If bHandled = False AndAlso iWords = 3 Then 'Must be First middle or Van/De or Last
                sFirst = sArray(0)
                sTemp = sArray(1).ToUpper

                Select Case sTemp
                    Case "VAN", "VON", "DE"
                        sLast = sArray(1) & " " & sArray(2)
                    Case Else
                        sMiddle = sArray(1)
                        sLast = sArray(2)
                End Select
                bHandled = True

            End If

            'First Middle Middle Last
            If bHandled = False Then


                ' For four or more words, the second word is always middle. Later words that are a
                ' single letter or end in "." join the middle until one does not, and the rest
                ' form the last name. "Mary Ann B. de la Cruz" gives first "Mary", middle "Ann B."
                ' and last "de la Cruz".
                sFirst = sArray(0)
                sMiddle = sArray(1)

                iCnt = 2
                Do While iCnt < iWords - 1
                    If sArray(iCnt).Length = 1 OrElse sArray(iCnt).EndsWith(".") Then
                        sMiddle &= " " & sArray(iCnt)
                        iCnt += 1
                    Else
                        Exit Do
                    End If
                Loop
                sMiddle = sMiddle.Trim

                For i = iCnt To iWords - 1
                    sLast &= " " & sArray(i)
                Next 'i
                sLast = sLast.Trim

            End If

            'Restore information that was parsed out 
            With Me.Contact.Name
                .Title = sTitle
                .First = sFirst
                .Middle = sMiddle
                .Last = sLast
                .Post = sPost
            End With

        End If



    End Sub

    ''' <summary>
    ''' Splits on single spaces and moves the non-empty pieces to the front of sArray, clearing the
    ''' slots they came from, then returns how many there are. For example, "A  B" splits into "A",
    ''' "", "B" and ends as "A", "B", "" with a count of 2. An empty line returns 0 and leaves
    ''' sArray as passed.
    ''' </summary>
    Private Function myParseWords(ByVal sLine As String, ByRef sArray() As String) As Integer
        On Error Resume Next
        Dim iWords As Integer
        Dim iPos As Integer

        If sLine.Length > 0 Then
            sArray = sLine.Split(" ")
            Dim iCnt As Integer = sArray.Length - 1
            For i = 0 To iCnt
                If sArray(i).Length > 0 Then
                    iWords += 1
                    If iPos < i Then
                        sArray(iPos) = sArray(i)
                        sArray(i) = ""
                    End If
                    iPos += 1
                End If
            Next 'i
        End If

        Return iWords
    End Function


    ''' <summary>
    ''' Fills the caller's array with the upper-case title prefixes and returns their count. Each
    ''' ends in a space, and compound forms come first because the caller takes the first match. If
    ''' filling fails, the handler returns 0 so the caller's loop does not run.
    ''' </summary>
    Private Function mySetTitleList(ByRef sTitle() As String) As Integer
        On Error GoTo L1
        Dim iTitle As Integer
        iTitle = 26
        ReDim sTitle(iTitle - 1)

        sTitle(0) = "MR AND MRS "
        sTitle(1) = "MR & MRS "
        sTitle(2) = "DR AND MRS "
        sTitle(3) = "DR & MRS "
        sTitle(4) = "MR AND MS "
        sTitle(5) = "MR & MS "
        sTitle(6) = "DR AND MS "
        sTitle(7) = "DR & MS "
        sTitle(8) = "REV AND MRS "
        sTitle(9) = "REV & MRS "
        sTitle(10) = "THE HONORABLE AND MRS "
        sTitle(11) = "THE HONORABLE & MRS "
        sTitle(12) = "THE HON AND MRS "
        sTitle(13) = "THE HON & MRS "
        sTitle(14) = "MR "
        sTitle(15) = "DR "
        sTitle(16) = "MS "
        sTitle(17) = "MRS "
        sTitle(18) = "MISS "
        sTitle(19) = "REV "
        sTitle(20) = "THE HONORABLE "
        sTitle(21) = "THE HON "
        sTitle(22) = "SENATOR "
        sTitle(23) = "REPRESENTATIVE "
        sTitle(24) = "SEN "
        sTitle(25) = "REP "

L0:
        On Error Resume Next
        mySetTitleList = iTitle
        Exit Function
L1:
        iTitle = 0
        Resume L0
    End Function

    ''' <summary>
    ''' Fills the caller's array with upper-case suffixes, each with a leading space so that only a
    ''' whole final word matches: "JOHN ADAMS" does not end with " MS". Returns the count, or 0 if
    ''' filling fails.
    ''' </summary>
    Private Function mySetPostList(ByRef sPost() As String) As Integer
        On Error GoTo L1
        Dim iPost As Integer
        iPost = 74
        ReDim sPost(iPost - 1)

        sPost(0) = " ESQUIRE"
        sPost(1) = " MD"
        sPost(2) = " PHD"
        sPost(3) = " JR"
        sPost(4) = " SR"
        sPost(5) = " III"
        sPost(6) = " II"
        sPost(7) = " IV"
        sPost(8) = " ESQ"


        sPost(9) = " CPA"
        sPost(10) = " JD"
        sPost(11) = " DVM"
        sPost(12) = " MAI"
        sPost(13) = " AIA"
        sPost(14) = " FAIA"

        sPost(15) = " DDS"
        sPost(16) = " FACS"
        sPost(17) = " FACC"

        sPost(18) = " MED"
        sPost(19) = " RN"
        sPost(20) = " MFT"

        sPost(21) = " LMFT"
        sPost(22) = " PSYD"
        sPost(23) = " NHA"
        sPost(24) = " MGA"

        'Master Degrees
        sPost(25) = " MS"
        sPost(26) = " MSW"
        sPost(27) = " PHDEE"

        sPost(28) = " MPH"
        sPost(29) = " MPA"

        'Construction
        sPost(30) = " LAC"
        sPost(31) = " ACT"
        sPost(32) = " PE"

        'Counceling
        sPost(33) = " CS"
        sPost(34) = " OCN"

        sPost(35) = " LVN"

        sPost(36) = " LPC"
        sPost(37) = " LCSW"

        sPost(38) = " ACS"

        sPost(39) = " CGP"
        sPost(40) = " CPM"

        sPost(41) = " SCD"
        sPost(42) = " SE"

        sPost(43) = " CFM"
        sPost(44) = " PAC"
        sPost(45) = " PAS"
        sPost(46) = " PA"
        sPost(47) = " AAHIVS"

        'RN
        sPost(48) = " BSN"
        sPost(49) = " ISID"
        sPost(50) = " ASID"
        sPost(51) = " EIT"

        sPost(52) = " BSC"
        sPost(53) = " BA"

        sPost(54) = " FCIM"
        sPost(55) = " BCD"

        sPost(56) = " MSC"
        sPost(57) = " BS"

        sPost(58) = " MN"
        sPost(59) = " MSN"

        sPost(60) = " MBA"
        sPost(61) = " MPAS"
        sPost(62) = " MMS"
        sPost(63) = " MMSC"

        sPost(64) = " NP"
        sPost(65) = " RNP"
        sPost(66) = " PASII"

        sPost(67) = " CFE"
        sPost(68) = " EA"
        sPost(69) = " CPG"
        sPost(70) = " CPPB"
        sPost(71) = " CQE"
        sPost(72) = " LMT"
        sPost(73) = " CA"
L0:
        On Error Resume Next
        mySetPostList = iPost
        Exit Function
L1:
        iPost = 0
        Resume L0
    End Function


    ''' <summary>
    ''' Counts occurrences of sFind in sData, stepping one character past each match, so overlapping
    ''' matches are counted. Matches at position 1000 or later are not counted.
    ''' </summary>
    Private Function myCharCount(ByVal sData As String, ByVal sFind As String) As Integer
        Dim iPos As Integer
        Dim iCnt As Integer

        iCnt = 0
        iPos = sData.IndexOf(sFind)
        Do While iPos >= 0 AndAlso iPos < 1000
            iCnt += 1
            iPos = sData.IndexOf(sFind, iPos + 1)
        Loop

        Return iCnt
    End Function

    ''' <summary>
    ''' Returns the position of the iCharCount-th occurrence of sFind. myCharPos("Mr. and Mrs.
    ''' John", " ", 3) is 12. With fewer occurrences it returns the last one found, and it returns
    ''' -1 when there is none or the count is not positive. At most 100 occurrences are scanned.
    ''' </summary>
    Private Function myCharPos(ByVal sData As String, ByVal sFind As String, ByVal iCharCount As Integer) As Integer
        Dim iPos As Integer = -1
        Dim iCnt As Integer
        Dim i As Integer
        If iCharCount > 0 Then
            i = sData.IndexOf(sFind)
            Do While i >= 0 AndAlso iCnt < 100 AndAlso iCnt < iCharCount
                iPos = i
                iCnt += 1
                i = sData.IndexOf(sFind, i + 1)
            Loop
        End If
        Return iPos
    End Function

    ''' <summary>
    ''' "Smith, Jr." becomes "SMITH JR"; only dots, commas and dashes are removed, so spaces keep
    ''' their count for myCharPos.
    ''' </summary>
    Private Function myAlphaLine(ByVal sLine As String) As String
        Return sLine.Replace(".", "").Replace(",", "").Replace("-", "").ToUpper
    End Function
    ''' <summary>
    ''' Mixed-case title prefixes used by Name_First through myStartsWith. The first match in list
    ''' order is returned, so "Rev.Dr." comes before "Rev.". Entries ending in a space match only a
    ''' whole word.
    ''' </summary>
    Private Function myCreateTitleList() As List(Of String)
        Dim StringList As New List(Of String)
        StringList.Add("Mr.")
        StringList.Add("Mr ")
        StringList.Add("Mrs.")
        StringList.Add("Mrs ")
        StringList.Add("Dr.")
        StringList.Add("Dr ")
        StringList.Add("Ms.")
        StringList.Add("Ms ")
        StringList.Add("Rev.Dr.")
        StringList.Add("Rev. Dr.")
        StringList.Add("Rev.")
        StringList.Add("Rev Dr ")
        StringList.Add("Rev ")
        StringList.Add("Coach ")

        Return StringList

    End Function

    ''' <summary>
    ''' Suffixes used by Name_Last through myEndsWith. The leading space requires the suffix to be a
    ''' separate word, and the comparison ignores case.
    ''' </summary>
    Private Function myCreatePostList() As List(Of String)
        Dim StringList As New List(Of String)
        StringList.Add(" Ph.D.")
        StringList.Add(" PhD")
        StringList.Add(" MD")
        StringList.Add(" M.D.")
        StringList.Add(" MBA")
        StringList.Add(" M.A.")

        Return StringList

    End Function

    ''' <summary>
    ''' Returns the first list entry that prefixes sValue, case-insensitively, as written in sValue
    ''' and trimmed: "DR. Ann" with "Dr." returns "DR.". Returns "" for blank input or when nothing
    ''' matches.
    ''' </summary>
    Private Function myStartsWith(ByVal sValue As String, ByVal sList As List(Of String)) As String
        Try
            If Not String.IsNullOrWhiteSpace(sValue) Then
                For Each sTest In sList
                    If sValue.StartsWith(sTest, StringComparison.OrdinalIgnoreCase) Then
                        Return sValue.Substring(0, sTest.Length).Trim
                    End If
                Next 'sTest
            End If
        Catch
        End Try

        Return ""
    End Function
    ''' <summary>
    ''' The mirror of myStartsWith: returns the matching ending as written in sValue and trimmed, so
    ''' " PhD" against "Lee phd" returns "phd", or "" when nothing matches.
    ''' </summary>
    Private Function myEndsWith(ByVal sValue As String, ByVal sList As List(Of String)) As String
        Try
            If Not String.IsNullOrWhiteSpace(sValue) Then
                For Each sTest In sList
                    If sValue.EndsWith(sTest, StringComparison.OrdinalIgnoreCase) Then
                        Return sValue.Substring(sValue.Length - sTest.Length).Trim
                    End If
                Next 'sTest
            End If
        Catch
        End Try

        Return ""
    End Function

#End Region

#Region " Value Parser "

    ''' <summary>
    ''' Built lazily by ParseName on the first Name_First or Name_Last value that needs them, then
    ''' reused by later rows parsed with the same instance.
    ''' </summary>
    Private titles As List(Of String)
    Private posts As List(Of String)

    ''' <summary>
    ''' Makes sure the header array has at least iSize entries, and at least one. Null becomes an
    ''' array of empty strings, and a shorter array is extended with empty strings. ReDim Preserve
    ''' creates a new array that is returned through ByRef, so ParseContact can index sHeader(i) for
    ''' every column it reads.
    ''' </summary>
    Private Sub FixHeader(ByVal iSize As Integer, ByRef sHeader() As String)
        If iSize < 1 Then
            iSize = 1
        End If

        If sHeader Is Nothing Then
            ReDim sHeader(iSize - 1)
            For i = 0 To iSize - 1
                sHeader(i) = ""
            Next 'i
        Else
            If sHeader.Length < iSize Then
                Dim iCurr As Integer = sHeader.Length
                ReDim Preserve sHeader(iSize - 1)
                For i = iCurr To iSize - 1
                    sHeader(i) = ""
                Next 'i
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marker strings removed from every value by CleanValue. Each is assembled by SetSymbols from
    ''' character codes.
    ''' </summary>
    Private star As String
    Private diamond As String
    Private rocket As String
    Private quote1 As String
    Private quote2 As String
    Private TMsymbol As String
    Private isSetSymbols As Boolean

    ''' <summary>
    ''' Trims the value and removes the marker strings. Notes fields keep their line breaks, except
    ''' that one pass shortens triple breaks to double, so six CRLFs in a row become four. Every
    ''' other field has its line breaks turned into spaces and repeated spaces collapsed: "Ann",
    ''' CRLF, "  Lee" becomes "Ann Lee". A value that is only a quote character becomes empty, and
    ''' ParseContact then skips it.
    ''' </summary>
    Private Function CleanValue(ByVal sValue As String, ByVal sFieldID As String) As String
        sValue = sValue.Trim

        ' The markers must be assigned before the Contains calls below, so this call comes first.
        Me.SetSymbols()

        If sValue.Contains(Me.star) Then sValue = sValue.Replace(Me.star, "").Trim
        If sValue.Contains(Me.diamond) Then sValue = sValue.Replace(Me.diamond, "").Trim
        If sValue.Contains(Me.rocket) Then sValue = sValue.Replace(Me.rocket, "").Trim
        If sValue.Contains(Me.quote1) Then sValue = sValue.Replace(Me.quote1, "").Trim
        If sValue.Contains(Me.quote2) Then sValue = sValue.Replace(Me.quote2, "").Trim
        If sValue.Contains(Me.TMsymbol) Then sValue = sValue.Replace(Me.TMsymbol, "").Trim

        If sFieldID.Equals("Notes_Full") OrElse sFieldID.Equals("MyNotes_Full") Then

            sValue = sValue.Trim
            If sValue.Contains(vbCr) OrElse sValue.Contains(vbLf) Then
                sValue = sValue.Replace(vbCrLf & vbCrLf & vbCrLf, vbCrLf & vbCrLf) _
                                .Replace(vbCr & vbCr & vbCr, vbCr & vbCr) _
                                .Replace(vbLf & vbLf & vbLf, vbLf & vbLf) _
                                .Trim
            End If
        Else

            If sValue.Contains(vbCr) OrElse sValue.Contains(vbLf) Then

                sValue = sValue.Replace(vbCrLf, " ") _
                          .Replace(vbCr, " ") _
                          .Replace(vbLf, " ") _
                          .Trim
            End If

            ' Replace is a single pass, so it is repeated until no double space is left; four
            ' spaces take two passes.
            Do While sValue.Contains("  ")
                sValue = sValue.Replace("  ", " ")
            Loop
        End If

        If sValue = Chr(34) OrElse sValue = Chr(39) Then
            sValue = ""
        End If

        Return sValue

    End Function

    ''' <summary>
    ''' Builds each marker by concatenating character codes. The flag test skips the work when
    ''' isSetSymbols is True.
    ''' </summary>
    Private Sub SetSymbols()
        If Me.isSetSymbols = False Then

            'Follow means tilted box at end of word
            Me.star = Chr(226) _
                        & Chr(152) _
                        & Chr(133) 'Star *


            Me.diamond = Chr(226) _
                        & Chr(153) _
                        & Chr(166) 'Diamond


            Me.rocket = Chr(240) _
                        & Chr(159) _
                        & Chr(154) _
                        & Chr(128) 'Rocket


            Me.quote1 = Chr(226) _
                        & Chr(128) _
                        & Chr(156)

            Me.quote2 = Chr(226) _
                        & Chr(128) _
                        & Chr(157)

            Me.TMsymbol = Chr(226) _
                        & Chr(132) _
                        & Chr(162)

        End If

    End Sub

    ''' <summary>
    ''' Backing field for ErrorDescription: empty after a successful ParseContact, and holding the
    ''' exception's full text after a failure.
    ''' </summary>
    Private _ErrorDescription As String
    Public Property ErrorDescription As String
        Get
            Return _ErrorDescription
        End Get
        Set(value As String)
            _ErrorDescription = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for Contact, replaced with a new object on every ParseContact call, so a
    ''' caller must take the result before parsing the next row.
    ''' </summary>
    Private _Contact As DorvaZa.ContactImport.ImportContact
    Public Property Contact As DorvaZa.ContactImport.ImportContact
        Get
            Return _Contact
        End Get
        Set(value As DorvaZa.ContactImport.ImportContact)
            _Contact = value
        End Set
    End Property

    ''' <summary>
    ''' Parses one row and returns 0 on success, the default for an Integer function that assigns no
    ''' value, or -46 when an exception is caught. Only the first min(values, fields) columns are
    ''' read: 12 values and 10 field identifiers use 10 columns. On failure, Contact keeps whatever
    ''' was filled before the exception.
    ''' </summary>
    Public Function ParseContact(ByVal sImportFields As String(),
                                 ByVal sValues As String(),
                                 ByVal sHeader As String()
                                 ) As Integer

        Try
            Me.ErrorDescription = ""

            Dim iSize As Integer = sValues.Length
            If iSize > sImportFields.Length Then iSize = sImportFields.Length

            ' Pads the local header array so that sHeader(i) exists for every column; the caller's
            ' own array is not changed because the parameter is ByVal.
            Me.FixHeader(iSize, sHeader)

            Me.Contact = New DorvaZa.ContactImport.ImportContact
            ' Name is created up front so that FixDataTypeAddress and SetCompanyLink can read
            ' Name.Company even when the row has no name columns.
            Me.Contact.Name = New DorvaZa.ContactImport.ImportName

            For i = 0 To iSize - 1
                If Not String.IsNullOrWhiteSpace(sValues(i)) Then
                    ' An identifier that ParseField cannot resolve gives Nothing, and the column
                    ' is skipped.
                    Dim item As QUAVABEX.Import.ImportField = QUAVABEX.Import.ImportFieldCreator.ParseField(sImportFields(i))
                    If Not item Is Nothing Then

                        Dim sValue As String = CleanValue(sValues(i), item.FieldConstant)

                        ' Values that CleanValue reduced to empty, for example a lone quote
                        ' character, are ignored.
                        If sValue.Length > 0 Then
                            ' Prefixes are tested in this order and the first match wins. Only the
                            ' exact IDs in the Select below are handled otherwise, and anything
                            ' else is dropped.
                            If Me.IsField_Name(item.FieldConstant) Then
                                Me.ParseName(sValue, item.FieldConstant)
                            ElseIf Me.IsField_Address(item.FieldConstant) Then
                                Me.ParseAddress(sValue, item.FieldConstant, item.Index)
                            ElseIf Me.IsField_Phone(item.FieldConstant) Then
                                Me.ParsePhone(sValue, item.FieldConstant, item.Index, sHeader(i))
                            ElseIf Me.IsField_Email(item.FieldConstant) Then
                                Me.ParseEmail(sValue, item.FieldConstant, item.Index)
                            ElseIf Me.IsField_Web(item.FieldConstant) Then
                                Me.ParseWeb(sValue, item.FieldConstant, item.Index)
                            ElseIf Me.IsField_Custom(item.FieldConstant) Then
                                Me.ParseCustom(sValue, item.FieldConstant)
                            Else
                                Select Case item.FieldConstant
                                    Case "Cat_Name"
                                        Me.ParseCat(sValue)
                                    Case "Notes_Full"
                                        Me.ParseNotes(sValue, sHeader(i))
                                    Case "MyNotes_Full"
                                        Me.ParseMyNotes(sValue, sHeader(i))
                                End Select
                            End If
                        End If
                    End If
                End If
            Next 'i

            ' Runs before CleanUp so that a company copied into the first address makes that
            ' address non-blank when blanks are removed.
            Me.SetCompanyLink()

            Me.CleanUp()

        Catch ex As Exception
            ParseContact = -46
            Me.ErrorDescription = ex.ToString
        End Try

    End Function


    ''' <summary>
    ''' Links the name's company with the first address. When both are set, IsCompanyLink is true
    ''' only if they are equal. When only the name has one, it is copied to address 0. When address
    ''' 0 has one or neither does, its value (empty if null) is copied to the name. Without
    ''' addresses, a name company creates a new address holding only that company. Addresses after
    ''' the first are not touched.
    ''' </summary>
    Private Sub SetCompanyLink()

        With Me.Contact
            If .Addresses?.Count > 0 Then
                If Not String.IsNullOrWhiteSpace(.Name.Company) Then
                    If Not String.IsNullOrWhiteSpace(.Addresses(0).Company) Then
                        .Name.IsCompanyLink = (.Name.Company = .Addresses(0).Company)
                    Else
                        .Addresses(0).Company = .Name.Company
                        .Name.IsCompanyLink = True
                    End If
                Else
                    ' A null company on the first address becomes an empty string before it is
                    ' copied, so Name.Company ends up as "" rather than Nothing.
                    If .Addresses(0).Company Is Nothing Then .Addresses(0).Company = ""
                    .Name.Company = .Addresses(0).Company
                    .Name.IsCompanyLink = True
                End If
            Else
                If Not String.IsNullOrWhiteSpace(.Name.Company) Then
                    If .Addresses Is Nothing Then .Addresses = New List(Of DorvaZa.ContactImport.ImportAddress)

                    ' This new address holds only the company, and it is kept by
                    ' RemoveBlankAddresses because Company is one of the fields checked there.
                    .Addresses.Add(New DorvaZa.ContactImport.ImportAddress With {.Company = Me.Contact.Name.Company})
                    .Name.IsCompanyLink = True
                End If
            End If

        End With

    End Sub

#End Region


End Class
End Namespace
