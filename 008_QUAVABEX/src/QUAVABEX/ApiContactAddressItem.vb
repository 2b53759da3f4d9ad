' Provides helpers for AddressItem records. They test whether an entry is blank, find an entry by
' its type label, normalize fields in place and render addresses as text. CleanList passes each
' list entry to CleanItem, which trims every string field or sets it to an empty string. ClearItem
' supplies a blank instance when given Nothing. FormatAllItems joins the blocks built by
' FormatMailingAddress, which writes one line per non-blank field and hands the city/state/zip
' line to FormatCSZ's placeholder template. FormatBarCode separately turns the zip's digits into a
' string wrapped in "s" markers, adding a check digit for some digit counts.
Imports DorvaZa.Contact

Namespace QUAVABEX
    Public NotInheritable Class ApiContactAddressItem

        ''' <summary>
        ''' An item is blank when all ten address fields other than Type are null or whitespace.
        ''' When ExcludeType is False, Type must also be blank. obj must not be Nothing, because its
        ''' properties are read directly.
        ''' </summary>
        Public Shared Function IsEmpty(ByVal obj As AddressItem, ByVal ExcludeType As Boolean) As Boolean
            If String.IsNullOrWhiteSpace(obj.Position) _
                AndAlso String.IsNullOrWhiteSpace(obj.Dept) _
                AndAlso String.IsNullOrWhiteSpace(obj.Company) _
                AndAlso String.IsNullOrWhiteSpace(obj.StreetA) _
                AndAlso String.IsNullOrWhiteSpace(obj.StreetB) _
                AndAlso String.IsNullOrWhiteSpace(obj.City) _
                AndAlso String.IsNullOrWhiteSpace(obj.State) _
                AndAlso String.IsNullOrWhiteSpace(obj.Zip) _
                AndAlso String.IsNullOrWhiteSpace(obj.Country) _
                AndAlso String.IsNullOrWhiteSpace(obj.County) Then

                If ExcludeType Then
                    Return True
                Else
                    Return String.IsNullOrWhiteSpace(obj.Type)
                End If
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns the zero-based position of the first item whose Type equals sType, ignoring
        ''' case. It returns -1 when the list is Nothing or empty, when nothing matches, or when the
        ''' scan raises any exception, which the empty Catch absorbs.
        ''' </summary>
        Public Shared Function FindIndex_ByType(lst As List(Of AddressItem), sType As String) As Integer
            Dim i As Integer
            Try
                If Not lst Is Nothing Then
                    If lst.Count > 0 Then
                        For Each obj As AddressItem In lst
                            If obj.Type.Equals(sType, StringComparison.OrdinalIgnoreCase) Then
                                Return i
                            Else
                                ' i counts the items already passed, so it equals the current
                                ' item's index when a match returns.
                                i += 1
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
            End Try
            Return -1
        End Function

        ''' <summary>
        ''' ByRef lets a Nothing list be replaced by a new empty list that the caller sees. Each
        ''' entry is cleaned by index and written back, which also swaps a Nothing entry for the
        ''' blank item that CleanItem creates through its ByRef parameter.
        ''' </summary>
        Public Shared Sub CleanList(ByRef lst As List(Of AddressItem))
            If lst Is Nothing Then
                lst = New List(Of AddressItem)
            Else
                If lst.Count > 0 Then
                    For i As Integer = 0 To lst.Count - 1
                        Dim item As AddressItem = lst(i)
                        CleanItem(item)
                        lst(i) = item
                    Next
                End If
            End If
        End Sub

        ''' <summary>
        ''' Afterwards every string field holds either its trimmed value or an empty string, never
        ''' Nothing or whitespace only. A Nothing obj is replaced through ByRef by a fully blank
        ''' item. For example, City "  Springfield " becomes "Springfield" and Zip "   " becomes "".
        ''' </summary>
        Public Shared Sub CleanItem(ByRef obj As AddressItem)
            On Error Resume Next
            If obj Is Nothing Then
                ClearItem(obj)
            Else
                If Not String.IsNullOrWhiteSpace(obj.Type) Then
                    obj.Type = obj.Type.Trim()
                Else
                    obj.Type = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.Position) Then
                    obj.Position = obj.Position.Trim()
                Else
                    obj.Position = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.Company) Then
                    obj.Company = obj.Company.Trim()
                Else
                    obj.Company = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.Dept) Then
                    obj.Dept = obj.Dept.Trim()
                Else
                    obj.Dept = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.StreetA) Then
                    obj.StreetA = obj.StreetA.Trim()
                Else
                    obj.StreetA = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.StreetB) Then
                    obj.StreetB = obj.StreetB.Trim()
                Else
                    obj.StreetB = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.City) Then
                    obj.City = obj.City.Trim()
                Else
                    obj.City = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.State) Then
                    obj.State = obj.State.Trim()
                Else
                    obj.State = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.Zip) Then
                    obj.Zip = obj.Zip.Trim()
                Else
                    obj.Zip = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.Country) Then
                    obj.Country = obj.Country.Trim()
                Else
                    obj.Country = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.County) Then
                    obj.County = obj.County.Trim()
                Else
                    obj.County = ""
                End If
            End If
        End Sub

        ''' <summary>
        ''' Blanks every string field, Type included; ByRef lets a Nothing argument come back as a
        ''' new instance.
        ''' </summary>
        Public Shared Sub ClearItem(ByRef obj As AddressItem)
            On Error Resume Next
            If obj Is Nothing Then
                obj = New AddressItem
            End If
            obj.Type = ""
            obj.Position = ""
            obj.Company = ""
            obj.Dept = ""
            obj.StreetA = ""
            obj.StreetB = ""
            obj.City = ""
            obj.State = ""
            obj.Zip = ""
            obj.Country = ""
            obj.County = ""
        End Sub

        ''' <summary>
        ''' Joins the non-empty address blocks of the list in order. Each block includes Position,
        ''' uses the default "&lt;CSZ&gt;" line and has no trailing break. A Nothing or empty list
        ''' gives "".
        ''' </summary>
        Public Shared Function FormatAllItems(items As List(Of AddressItem), _
                                Optional bIncludeType As Boolean = False, _
                                Optional sItemBreakDelimiter As String = Nothing) As String

            Dim sFull As String, sAddr As String
            sFull = ""
            If Not items Is Nothing Then
                If items.Count > 0 Then
                    ' Only Nothing selects the default blank-line separator; an explicit "" joins
                    ' the blocks with no separator at all.
                    If sItemBreakDelimiter Is Nothing Then
                        sItemBreakDelimiter = Environment.NewLine & Environment.NewLine
                    End If
                    For Each obj As AddressItem In items
                        If Not obj Is Nothing Then
                            sAddr = FormatMailingAddress(obj, bIncludeType:=bIncludeType, bIncludePosition:=True, bRemoveEndingLineBreak:=True)
                            ' Null items and items with no printable fields are skipped, so the
                            ' delimiter never appears doubled or at either end.
                            If sAddr.Length > 0 Then
                                If sFull.Length = 0 Then
                                    sFull = sAddr
                                Else
                                    sFull &= sItemBreakDelimiter & sAddr
                                End If
                            End If
                        End If
                    Next
                End If
            End If
            Return sFull
        End Function

        ''' <summary>
        ''' Builds one trimmed line per non-blank field, each followed by sLineBreak, in this order:
        ''' Type, Position, Company, Dept, StreetA, StreetB, the FormatCSZ line, City, State, Zip,
        ''' Country, County. The street lines and Country need no flag; the rest depend on their
        ''' flags or on sCSZ. For example, StreetA "1 Main St", City "Springfield", State "IL" and
        ''' Zip "62701" with the defaults give "1 Main St", a break, "Springfield, IL  62701" and a
        ''' break.
        ''' </summary>
        Public Shared Function FormatMailingAddress(obj As AddressItem, _
                                        Optional sCSZ As String = "<CSZ>", _
                                        Optional bIncludeType As Boolean = False, _
                                        Optional bIncludePosition As Boolean = False, _
                                        Optional bIncludeCompany As Boolean = True, _
                                        Optional bIncludeDept As Boolean = True, _
                                        Optional bIncludeCounty As Boolean = False, _
                                        Optional bIncludeCity As Boolean = False, _
                                        Optional bIncludeState As Boolean = False, _
                                        Optional bIncludeZip As Boolean = False, _
                                        Optional sLineBreak As String = Nothing, _
                                        Optional bRemoveEndingLineBreak As Boolean = False) As String

            On Error Resume Next
            Dim sFull As String

            sFull = ""
            ' Nothing or "" falls back to Environment.NewLine, so every line gets a non-empty
            ' terminator.
            If String.IsNullOrEmpty(sLineBreak) Then sLineBreak = Environment.NewLine
            If bIncludeType Then
                If Not String.IsNullOrWhiteSpace(obj.Type) Then
                    sFull &= obj.Type.Trim & sLineBreak
                End If
            End If
            If bIncludePosition Then
                If Not String.IsNullOrWhiteSpace(obj.Position) Then
                    sFull &= obj.Position.Trim & sLineBreak
                End If
            End If
            If bIncludeCompany Then
                If Not String.IsNullOrWhiteSpace(obj.Company) Then
                    sFull &= obj.Company.Trim & sLineBreak
                End If
            End If
            If bIncludeDept Then
                If Not String.IsNullOrWhiteSpace(obj.Dept) Then
                    sFull &= obj.Dept.Trim & sLineBreak
                End If
            End If
            If Not String.IsNullOrWhiteSpace(obj.StreetA) Then
                sFull &= obj.StreetA.Trim & sLineBreak
            End If
            If Not String.IsNullOrWhiteSpace(obj.StreetB) Then
                sFull &= obj.StreetB.Trim & sLineBreak
            End If
            ' A blank template omits the combined line entirely, unlike FormatCSZ, which would
            ' default to "<CSZ>". An empty result, such as no city, state or zip under the default
            ' template, adds no line.
            If Not String.IsNullOrWhiteSpace(sCSZ) Then
                Dim sCSZ_1 As String
                sCSZ_1 = FormatCSZ(obj, sCSZ)
                If sCSZ_1.Length > 0 Then
                    sFull &= sCSZ_1 & sLineBreak
                End If
            End If

            ' These separate City, State and Zip lines are off by default; if they are switched on
            ' while the CSZ line is also present, they repeat values that line already shows.
            If bIncludeCity Then
                If Not String.IsNullOrWhiteSpace(obj.City) Then
                    sFull &= obj.City.Trim & sLineBreak
                End If
            End If
            If bIncludeState Then
                If Not String.IsNullOrWhiteSpace(obj.State) Then
                    sFull &= obj.State.Trim & sLineBreak
                End If
            End If
            If bIncludeZip Then
                If Not String.IsNullOrWhiteSpace(obj.Zip) Then
                    sFull &= obj.Zip.Trim & sLineBreak
                End If
            End If

            If Not String.IsNullOrWhiteSpace(obj.Country) Then
                ' When the template has a <T> placeholder, FormatCSZ has already put the country
                ' into the CSZ line, so it is not added again here.
                If Not sCSZ.ToUpper.Contains("<T>") Then
                    sFull &= obj.Country.Trim & sLineBreak
                End If
            End If
            If bIncludeCounty Then
                If Not String.IsNullOrWhiteSpace(obj.County) Then
                    sFull &= "(County: " & obj.County.Trim & ")" & sLineBreak
                End If
            End If

            ' Removes exactly one trailing sLineBreak, so a caller that joins blocks controls the
            ' spacing between them.
            If bRemoveEndingLineBreak Then
                If sFull.EndsWith(sLineBreak) Then
                    sFull = sFull.Substring(0, sFull.Length - sLineBreak.Length)
                End If
            End If

            Return sFull
        End Function

        ''' <summary>
        ''' Fills a template by replacing, case-insensitively, the first occurrence of each
        ''' placeholder. &lt;CSZ&gt; becomes the combined city/state/zip, then &lt;C&gt;, &lt;S&gt;,
        ''' &lt;Z&gt; and &lt;T&gt; become city, state, zip and country. Text outside placeholders
        ''' is kept, and values lose only trailing whitespace. A blank template is treated as
        ''' "&lt;CSZ&gt;".
        ''' </summary>
        Public Shared Function FormatCSZ(obj As AddressItem, _
                                    Optional sCSZ As String = "<CSZ>") As String

            On Error Resume Next
            Dim sTemp As String, sValue As String, sCSZ_Upper As String
            Dim iPos As Integer
            Dim sCity As String, sState As String, sZip As String, sCountry As String

            sTemp = sCSZ.Trim
            If sTemp.Length = 0 Then sTemp = "<CSZ>"
            ' Searches run on an upper-cased copy while edits go to sTemp. The copy is refreshed
            ' after each replacement because inserted values shift later positions.
            sCSZ_Upper = sTemp.ToUpper
            sCity = ""
            sState = ""
            sZip = ""
            sCountry = ""
            If Not String.IsNullOrWhiteSpace(obj.City) Then sCity = obj.City.TrimEnd
            If Not String.IsNullOrWhiteSpace(obj.State) Then sState = obj.State.TrimEnd
            If Not String.IsNullOrWhiteSpace(obj.Zip) Then sZip = obj.Zip.TrimEnd
            If Not String.IsNullOrWhiteSpace(obj.Country) Then sCountry = obj.Country.TrimEnd

            'Set the Zip-Code:
            iPos = sCSZ_Upper.IndexOf("<CSZ>")
            If iPos >= 0 Then
                'Include CityState-Zip:
                If sCity.Length > 0 AndAlso sState.Length > 0 Then
                    sValue = sCity & ", " & sState
                ElseIf sCity.Length > 0 Then
                    sValue = sCity
                Else
                    sValue = sState
                End If
                If sValue.Length > 0 Then sValue &= "  "
                sValue &= sZip
                ' 5 is the length of "<CSZ>"; the 3 used in the later replacements is the length
                ' of the one-letter placeholders.
                sTemp = sTemp.Substring(0, iPos) _
                        & sValue _
                        & sTemp.Substring(iPos + 5)
                sCSZ_Upper = sTemp.ToUpper
            End If

            'Set the City:
            iPos = sCSZ_Upper.IndexOf("<C>")
            If iPos >= 0 Then
                sValue = sCity
                sTemp = sTemp.Substring(0, iPos) _
                        & sValue _
                        & sTemp.Substring(iPos + 3)
                sCSZ_Upper = sTemp.ToUpper
            End If

            'Set the State
            iPos = sCSZ_Upper.IndexOf("<S>")
            If iPos >= 0 Then
                sValue = sState
                sTemp = sTemp.Substring(0, iPos) _
                        & sValue _
                        & sTemp.Substring(iPos + 3)
                sCSZ_Upper = sTemp.ToUpper
            End If

            'Set the Zip-Code:
            iPos = sCSZ_Upper.IndexOf("<Z>")
            If iPos >= 0 Then
                sValue = sZip
                sTemp = sTemp.Substring(0, iPos) _
                        & sValue _
                        & sTemp.Substring(iPos + 3)
                sCSZ_Upper = sTemp.ToUpper
            End If

            'Set the Country
            iPos = sCSZ_Upper.IndexOf("<T>")
            If iPos >= 0 Then
                sValue = sCountry
                sTemp = sTemp.Substring(0, iPos) _
                        & sValue _
                        & sTemp.Substring(iPos + 3)
            End If

            Return sTemp
        End Function

        ''' <summary>
        ''' Returns "s", then the zip's digits in order, then a check digit when there are 5, 9 or
        ''' 11 digits, then a closing "s". Non-digit characters such as a hyphen are dropped. A
        ''' Nothing item, a blank zip or a zip with no digits gives "".
        ''' </summary>
        Public Shared Function FormatBarCode(obj As AddressItem) As String
            Dim iDigitCount As Integer, sCheckDigit As String, sZip9Code As String
            Dim i As Integer, d As Char
            Dim sBarCode As String
            On Error Resume Next
            If obj Is Nothing Then Return ""
            If String.IsNullOrWhiteSpace(obj.Zip) Then Return ""

            sBarCode = ""
            sZip9Code = obj.Zip.Trim
            sCheckDigit = "s"
            iDigitCount = sZip9Code.Length
            ' i sums the digit values while sCheckDigit collects the digits after the leading "s",
            ' so its length minus one is the digit count.
            For Each d In sZip9Code
                If Char.IsDigit(d) Then
                    sCheckDigit = sCheckDigit & d
                    i += CInt(Char.GetNumericValue(d))
                End If
            Next
            iDigitCount = sCheckDigit.Length - 1
            If iDigitCount > 0 Then
                Select Case iDigitCount
                    Case 5, 9, 11
                        ' The check digit makes the digit total a multiple of 10, and adding 48
                        ' (the code of '0') turns it into its character. For example, "12345" sums
                        ' to 15, and (1000 - 15) Mod 10 = 5, giving "s123455s". "12345-6789" has 9
                        ' digits summing to 45, so its check digit is also 5.
                        sCheckDigit = sCheckDigit & Chr((1000 - i) Mod 10 + 48)
                End Select
                sBarCode = sCheckDigit & "s"
            End If

            Return sBarCode
        End Function

    End Class
End Namespace
