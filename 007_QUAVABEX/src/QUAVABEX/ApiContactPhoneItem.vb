' Trims, tests and formats the phone entries of a contact, and searches lists of them by type or
' record ID. CleanItem trims the five text fields and turns null or blank ones into empty strings.
' FormatPhone runs CleanItem on the item it is given before building its text, so formatting also
' changes the caller's item in place. FormatAllItems joins FormatPhone results, while FormatShort,
' FormatAreaNumber and DialerDigits build their text straight from the fields without cleaning
' them. IndexOfFax and IndexOfNonFax expect Type to be non-null, as CleanList leaves it.
Imports DorvaZa.Contact

Namespace QUAVABEX
    Public NotInheritable Class ApiContactPhoneItem
        ''' <summary>
        ''' Returns True if the phone instance is null or if it has no data
        ''' </summary>
        ''' <param name="itm"></param>
        ''' <param name="ExcludeType">True to ignore the type field, otherwise all fields are checked</param>
        Public Shared Function IsEmpty(itm As PhoneItem, ExcludeType As Boolean) As Boolean
            ' RecordID is not part of the test, so an item that carries only a record ID still
            ' counts as empty.
            If itm Is Nothing Then Return True
            IsEmpty = _
                String.IsNullOrWhiteSpace(itm.Number) AndAlso _
                String.IsNullOrWhiteSpace(itm.AreaCode) AndAlso _
                String.IsNullOrWhiteSpace(itm.Country) AndAlso _
                String.IsNullOrWhiteSpace(itm.Extension)
            If Not ExcludeType Then
                IsEmpty = IsEmpty AndAlso String.IsNullOrWhiteSpace(itm.Type)
            End If
        End Function
        ''' <summary>
        ''' Returns an empty string for a null or empty list. Null items, and items whose
        ''' FormatPhone text is empty such as one holding only a Type, add neither text nor a
        ''' delimiter, so delimiters appear only between entries. A null delimiter means
        ''' Environment.NewLine, while an empty string is kept and runs the items together. Each
        ''' item is cleaned in place by FormatPhone.
        ''' </summary>
        Public Shared Function FormatAllItems(items As List(Of PhoneItem), Optional sItemBreakDelimiter As String = Nothing) As String
            FormatAllItems = ""
            If items?.Count > 0 Then
                If sItemBreakDelimiter Is Nothing Then sItemBreakDelimiter = Environment.NewLine
                For Each itm As PhoneItem In items
                    If itm IsNot Nothing Then
                        Dim s As String = FormatPhone(itm)
                        If s.Length > 0 Then
                            If FormatAllItems.Length = 0 Then
                                FormatAllItems = s
                            Else
                                FormatAllItems &= sItemBreakDelimiter & s
                            End If
                        End If
                    End If
                Next
            End If
        End Function
        ''' <summary>
        ''' MaxType caps how many characters of Type are used: a negative value keeps all of it and
        ''' 0 drops it. Example: Type "Home Fax", Country "1", AreaCode "555", Number "0100" with
        ''' MaxType 5 gives stype "Home", because the cut "Home " is trimmed. The result is "Home +1
        ''' (555) 0100", or "+1 (555) 0100 Home" when bTypeAtEnd is True.
        ''' </summary>
        Public Shared Function FormatPhone(obj As PhoneItem, Optional MaxType As Integer = -1, Optional bTypeAtEnd As Boolean = False) As String
            On Error Resume Next
            FormatPhone = ""
            If obj Is Nothing Then Exit Function
            ' Cleaning first makes every field a non-null string, which myFormatCanonical and
            ' obj.Type.Length below rely on; it also writes the trimmed values back into the
            ' caller's item.
            CleanItem(obj)
            FormatPhone = myFormatCanonical(obj)

            ' An item with a Type but no number parts yields an empty string here, not the bare
            ' type.
            If String.IsNullOrWhiteSpace(FormatPhone) Then Exit Function

            Dim iLen As Integer = obj.Type.Length

            If MaxType >= 0 And iLen > MaxType Then
                iLen = MaxType
            End If
            If iLen > 0 Then

                Dim stype As String
                If obj.Type.Length > iLen Then
                    stype = obj.Type.Substring(0, iLen).Trim()
                Else
                    stype = obj.Type
                End If

                If bTypeAtEnd Then
                    FormatPhone &= " " & stype
                Else
                    FormatPhone = stype & " " & FormatPhone
                End If
            End If

            ' Removes the trailing space myFormatCanonical leaves when an area code has no number
            ' after it.
            FormatPhone = FormatPhone.Trim()

        End Function
        ''' <summary>
        ''' ByRef so a null list comes back as an empty list the caller can loop over. Null entries
        ''' are replaced by cleared items.
        ''' </summary>
        Public Shared Sub CleanList(ByRef lst As List(Of PhoneItem))
            If lst Is Nothing Then
                lst = New List(Of PhoneItem)
            ElseIf lst.Count > 0 Then
                For i As Integer = 0 To lst.Count - 1
                    Dim obj As PhoneItem = lst(i)
                    ' CleanItem takes obj ByRef, so a null entry comes back as the blank item
                    ' ClearItem creates and is stored back at the same index; the list keeps its
                    ' length and order.
                    CleanItem(obj)
                    lst(i) = obj
                Next
            End If
        End Sub
        ''' <summary>
        ''' Trims Type, Country, AreaCode, Number and Extension and replaces null or whitespace
        ''' values with empty strings, leaving RecordID untouched. Because obj is ByRef, a null
        ''' argument is replaced through ClearItem by a new item with all five fields empty.
        ''' </summary>
        Public Shared Sub CleanItem(ByRef obj As PhoneItem)
            On Error Resume Next
            If obj Is Nothing Then
                ClearItem(obj)
                Exit Sub
            End If

            If Not String.IsNullOrWhiteSpace(obj.Type) Then
                obj.Type = obj.Type.Trim
            Else
                obj.Type = ""
            End If

            If Not String.IsNullOrWhiteSpace(obj.Country) Then
                obj.Country = obj.Country.Trim
            Else
                obj.Country = ""
            End If

            If Not String.IsNullOrWhiteSpace(obj.AreaCode) Then
                obj.AreaCode = obj.AreaCode.Trim
            Else
                obj.AreaCode = ""
            End If

            If Not String.IsNullOrWhiteSpace(obj.Number) Then
                obj.Number = obj.Number.Trim
            Else
                obj.Number = ""
            End If

            If Not String.IsNullOrWhiteSpace(obj.Extension) Then
                obj.Extension = obj.Extension.Trim
            Else
                obj.Extension = ""
            End If

        End Sub
        ''' <summary>
        ''' Blanks the same five fields CleanItem handles, creating the item first when it is null;
        ''' RecordID keeps its value.
        ''' </summary>
        Public Shared Sub ClearItem(ByRef obj As PhoneItem)
            On Error Resume Next
            If obj Is Nothing Then obj = New PhoneItem
            obj.Type = ""
            obj.Country = ""
            obj.AreaCode = ""
            obj.Number = ""
            obj.Extension = ""
        End Sub
        ''' <summary>
        ''' Expects non-null fields, as FormatPhone ensures by cleaning first. Each part is added
        ''' only when it is non-empty: Country "44", AreaCode "20", Number "7946", Extension "12"
        ''' gives "+44 (20) 7946 x12". A country already starting with "*" is used as written,
        ''' without the "+".
        ''' </summary>
        Private Shared Function myFormatCanonical(obj As PhoneItem) As String
            On Error Resume Next
            If obj.Country.Length > 0 Then
                Dim s As String = obj.Country
                If s.StartsWith("*") Then
                    myFormatCanonical = s & " "
                Else
                    myFormatCanonical = "+" & s & " "
                End If
            Else
                myFormatCanonical = ""
            End If
            If obj.AreaCode.Length > 0 Then
                myFormatCanonical &= "(" & obj.AreaCode & ") "
            End If
            If obj.Number.Length > 0 Then
                myFormatCanonical &= obj.Number
            End If
            If obj.Extension.Length > 0 Then
                myFormatCanonical &= " x" & obj.Extension
            End If
        End Function
        ''' <summary>
        ''' Returns the index of the first non-null item at or after iIndex whose Type contains
        ''' sFaxType, with both upper-cased for the comparison. Returns -1 when the list is null or
        ''' empty or nothing matches. A blank sFaxType falls back to "FAX" and a negative iIndex
        ''' starts at 0. An iIndex past the end returns -1, so callers can walk all matches by
        ''' passing the last hit plus one.
        ''' </summary>
        Public Shared Function IndexOfFax(phones As List(Of PhoneItem),
                                          Optional sFaxType As String = "FAX",
                                          Optional iIndex As Integer = 0) As Integer
            IndexOfFax = -1
            If Not (phones?.Count > 0) Then Exit Function
            If Not String.IsNullOrWhiteSpace(sFaxType) Then
                sFaxType = sFaxType.ToUpper()
            Else
                sFaxType = "FAX"
            End If
            If iIndex < 0 Then iIndex = 0
            For i As Integer = iIndex To phones.Count - 1
                If phones(i) Is Nothing Then Continue For
                If phones(i).Type.ToUpper.Contains(sFaxType) Then
                    IndexOfFax = i
                    Exit Function
                End If
            Next
        End Function
        ''' <summary>
        ''' Mirrors IndexOfFax but returns the first item whose Type does not contain sFaxType; an
        ''' empty Type counts as non-fax.
        ''' </summary>
        Public Shared Function IndexOfNonFax(phones As List(Of PhoneItem),
                                      Optional sFaxType As String = "FAX",
                                      Optional iIndex As Integer = 0) As Integer
            IndexOfNonFax = -1
            If Not (phones?.Count > 0) Then Exit Function
            If Not String.IsNullOrWhiteSpace(sFaxType) Then
                sFaxType = sFaxType.ToUpper()
            Else
                sFaxType = "FAX"
            End If
            If iIndex < 0 Then iIndex = 0
            For i As Integer = iIndex To phones.Count - 1
                If phones(i) Is Nothing Then Continue For
                If Not phones(i).Type.ToUpper.Contains(sFaxType) Then
                    IndexOfNonFax = i
                    Exit Function
                End If
            Next
        End Function
        ''' <summary>
        ''' Compares RecordID ordinally, ignoring case, and returns the first hit. Null entries and
        ''' items without a RecordID are skipped, and a null sRecordID matches nothing.
        ''' </summary>
        Public Shared Function ItemFromRecordID(phones As List(Of PhoneItem), sRecordID As String) As PhoneItem
            If Not (phones?.Count > 0) Then Return Nothing

            For Each p In phones
                If p IsNot Nothing AndAlso p.RecordID IsNot Nothing AndAlso p.RecordID.Equals(sRecordID, StringComparison.OrdinalIgnoreCase) Then Return p
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Keeps only the digit characters of each part and joins them in country, area code,
        ''' number order; the extension is not included. Example: "+1", "(555)" and "010-0100" give
        ''' "15550100100".
        ''' </summary>
        Public Shared Function DialerDigits(country As String, areacode As String, phone As String) As String
            DialerDigits = ""
            If Not String.IsNullOrWhiteSpace(country) Then
                DialerDigits &= New String(country.Where(Function(c) Char.IsDigit(c)).ToArray)
            End If
            If Not String.IsNullOrWhiteSpace(areacode) Then
                DialerDigits &= New String(areacode.Where(Function(c) Char.IsDigit(c)).ToArray)
            End If
            If Not String.IsNullOrWhiteSpace(phone) Then
                DialerDigits &= New String(phone.Where(Function(c) Char.IsDigit(c)).ToArray)
            End If
        End Function
        Public Shared Function DialerDigits(phone As PhoneItem) As String
            If phone Is Nothing Then Return ""
            Return DialerDigits(phone.Country, phone.AreaCode, phone.Number)
        End Function
        ''' <summary>
        ''' Joins the trimmed area code and number with a hyphen, so "555" and "0100" give
        ''' "555-0100". When one of them is blank, the other is returned as stored, without
        ''' trimming.
        ''' </summary>
        Public Shared Function FormatAreaNumber(phone As PhoneItem) As String
            On Error Resume Next
            If String.IsNullOrWhiteSpace(phone.AreaCode) Then
                FormatAreaNumber = phone.Number
            ElseIf String.IsNullOrWhiteSpace(phone.Number) Then
                FormatAreaNumber = phone.AreaCode
            Else
                FormatAreaNumber = phone.AreaCode.Trim() & "-" & phone.Number.Trim()
            End If
        End Function
        ''' <summary>
        ''' Compact form that reads the fields without cleaning them and leaves out Type. Country
        ''' "1", AreaCode "555", Number "0100", Extension "7" gives "[1](555) 0100 x7", with no "+"
        ''' and no space after the bracket.
        ''' </summary>
        Public Shared Function FormatShort(phone As PhoneItem) As String
            On Error Resume Next
            If Not String.IsNullOrWhiteSpace(phone.Country) Then
                FormatShort = "[" & phone.Country.Trim() & "]"
            Else
                FormatShort = ""
            End If
            If Not String.IsNullOrWhiteSpace(phone.AreaCode) Then
                FormatShort &= "(" & phone.AreaCode.Trim() & ") "
            End If
            If Not String.IsNullOrWhiteSpace(phone.Number) Then
                FormatShort &= phone.Number.Trim()
            End If
            If Not String.IsNullOrWhiteSpace(phone.Extension) Then
                FormatShort &= " x" & phone.Extension.Trim()
            End If
        End Function
    End Class

End Namespace
