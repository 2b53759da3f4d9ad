' Static helpers for contact address items: testing whether an address is blank, finding one by
' type, normalising its fields, and rendering addresses as text. FormatAllItems joins several
' addresses by calling FormatMailingAddress, which uses FormatCSZ to fill a city/state/zip
' template line. CleanList runs CleanItem over each entry, and CleanItem falls back to ClearItem
' for a null entry. FormatBarCode builds a digit string with an optional check digit from the zip.
' Most helpers use On Error Resume Next, so a failing step is skipped and the method carries on
' with what it has built.
Option Strict On
Option Explicit On
Option Infer Off
Imports System
Imports System.Collections.Generic

Namespace QUAVABEX
Public NotInheritable Class ApiContactAddressItem

    ''' <summary>
    ''' An address is empty when every text field is null, empty or whitespace. With ExcludeType
    ''' True, Type is ignored, so an item holding only a type label still counts as empty; with
    ''' False, Type must be blank too.
    ''' </summary>
    Public Shared Function IsEmpty(obj As DorvaZa.Contact.AddressItem, ExcludeType As Boolean) As Boolean
        Dim bEmptyAddr As Boolean = (
            String.IsNullOrWhiteSpace(obj.Position) AndAlso
            String.IsNullOrWhiteSpace(obj.Dept) AndAlso
            String.IsNullOrWhiteSpace(obj.Company) AndAlso
            String.IsNullOrWhiteSpace(obj.StreetA) AndAlso
            String.IsNullOrWhiteSpace(obj.StreetB) AndAlso
            String.IsNullOrWhiteSpace(obj.City) AndAlso
            String.IsNullOrWhiteSpace(obj.State) AndAlso
            String.IsNullOrWhiteSpace(obj.Zip) AndAlso
            String.IsNullOrWhiteSpace(obj.Country) AndAlso
            String.IsNullOrWhiteSpace(obj.County)
        )
        If ExcludeType Then
            Return bEmptyAddr
        Else
            Return (bEmptyAddr AndAlso String.IsNullOrWhiteSpace(obj.Type))
        End If
    End Function

    ''' <summary>
    ''' Returns the zero-based position of the first item whose Type matches sType, ignoring case.
    ''' It returns -1 for a null or empty list, for no match, or when any exception is raised during
    ''' the scan.
    ''' </summary>
    Public Shared Function FindIndex_ByType(lst As List(Of DorvaZa.Contact.AddressItem), sType As String) As Integer
        Try
            If lst?.Count > 0 Then
                ' Nothing assigned to an Integer is 0, so counting starts at index 0.
                Dim i As Integer = Nothing
                For Each obj As DorvaZa.Contact.AddressItem In lst
                    If obj.Type.Equals(sType, StringComparison.OrdinalIgnoreCase) Then
                        Return i
                    End If
                    i += 1
                Next
            End If
        Catch
        End Try
        Return -1
    End Function

    ''' <summary>
    ''' The list is ByRef so a null list can be replaced with a new empty one. Each entry is cleaned
    ''' and written back, because CleanItem may swap a null entry for a new blank item that must
    ''' land in the list.
    ''' </summary>
    Public Shared Sub CleanList(ByRef lst As List(Of DorvaZa.Contact.AddressItem))
        If lst Is Nothing Then
            lst = New List(Of DorvaZa.Contact.AddressItem)
        Else
            If lst.Count > 0 Then
                For i As Integer = 0 To lst.Count - 1
                    Dim obj As DorvaZa.Contact.AddressItem = lst(i)
                    CleanItem(obj)
                    lst(i) = obj
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Trims every text field and turns null or whitespace-only values into empty strings, so later
    ''' code can call string members without null checks. A null item is replaced, through
    ''' ClearItem, by a new item whose fields are all empty.
    ''' </summary>
    Public Shared Sub CleanItem(ByRef obj As DorvaZa.Contact.AddressItem)
        'Trim each field (or set to vbnullstring if empty)

        On Error Resume Next    'ignore errors

        If obj Is Nothing Then
            ClearItem(obj)
            Return
        End If

        If (Not String.IsNullOrWhiteSpace(obj.Type)) Then
            obj.Type = obj.Type.Trim
        Else
            obj.Type = ""
        End If
        If (Not String.IsNullOrWhiteSpace(obj.Position)) Then
            obj.Position = obj.Position.Trim
        Else
            obj.Position = ""
        End If
        If (Not String.IsNullOrWhiteSpace(obj.Company)) Then
            obj.Company = obj.Company.Trim
        Else
            obj.Company = ""
        End If
        If (Not String.IsNullOrWhiteSpace(obj.Dept)) Then
            obj.Dept = obj.Dept.Trim
        Else
            obj.Dept = ""
        End If
        If (Not String.IsNullOrWhiteSpace(obj.StreetA)) Then
            obj.StreetA = obj.StreetA.Trim
        Else
            obj.StreetA = ""
        End If
        If (Not String.IsNullOrWhiteSpace(obj.StreetB)) Then
            obj.StreetB = obj.StreetB.Trim
        Else
            obj.StreetB = ""
        End If
        If (Not String.IsNullOrWhiteSpace(obj.City)) Then
            obj.City = obj.City.Trim
        Else
            obj.City = ""
        End If
        If (Not String.IsNullOrWhiteSpace(obj.State)) Then
            obj.State = obj.State.Trim
        Else
            obj.State = ""
        End If
        If (Not String.IsNullOrWhiteSpace(obj.Zip)) Then
            obj.Zip = obj.Zip.Trim
        Else
            obj.Zip = ""
        End If
        If (Not String.IsNullOrWhiteSpace(obj.Country)) Then
            obj.Country = obj.Country.Trim
        Else
            obj.Country = ""
        End If
        If (Not String.IsNullOrWhiteSpace(obj.County)) Then
            obj.County = obj.County.Trim
        Else
            obj.County = ""
        End If
    End Sub

    ''' <summary>
    ''' Sets every text field to an empty string, creating the item first when it is Nothing. The
    ''' ByRef parameter carries the new instance back to the caller.
    ''' </summary>
    Public Shared Sub ClearItem(ByRef obj As DorvaZa.Contact.AddressItem)
        'Zap For Each Public member

        On Error Resume Next    'ignore errors

        If obj Is Nothing Then
            obj = New DorvaZa.Contact.AddressItem()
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
    ''' Joins the formatted addresses of all non-null items with sItemBreakDelimiter, two line
    ''' breaks by default. Items that format to nothing are skipped, so no delimiter is doubled or
    ''' left at either end. City, state and zip are off as separate lines but still appear through
    ''' the default combined "&lt;CSZ&gt;" line.
    ''' </summary>
    Public Shared Function FormatAllItems(items As List(Of DorvaZa.Contact.AddressItem), _
                                          Optional bIncludeType As Boolean = False,
                                          Optional sItemBreakDelimiter As String = Nothing) As String
        Dim sAll As String = ""
        If items?.Count > 0 Then
            If (sItemBreakDelimiter Is Nothing) Then sItemBreakDelimiter = Environment.NewLine & Environment.NewLine
            For Each item As DorvaZa.Contact.AddressItem In items
                If item Is Nothing Then Continue For
                Dim sFmtAddress As String = ApiContactAddressItem.FormatMailingAddress(item,
                    bIncludeType:=bIncludeType, bIncludePosition:=True,
                    bIncludeCounty:=False, bIncludeCity:=False, bIncludeState:=False, bIncludeZip:=False,
                    bRemoveEndingLineBreak:=True)
                If sFmtAddress.Length > 0 Then
                    If sAll.Length = 0 Then
                        sAll = sFmtAddress
                    Else
                        sAll &= sItemBreakDelimiter & sFmtAddress
                    End If
                End If
            Next
        End If
        Return sAll
    End Function

    ''' <summary>
    ''' Builds a multi-line address in this order: optional type, position, company and dept, then
    ''' the street lines, the template line from FormatCSZ, optional separate city, state and zip
    ''' lines, the country, and the optional county in brackets. Each line is trimmed, and a blank
    ''' field produces no line. A blank sCSZ skips the template line.
    ''' </summary>
    Public Shared Function FormatMailingAddress(obj As DorvaZa.Contact.AddressItem,
                                                Optional sCSZ As String = "<CSZ>",
                                                Optional bIncludeType As Boolean = False,
                                                Optional bIncludePosition As Boolean = False,
                                                Optional bIncludeCompany As Boolean = True,
                                                Optional bIncludeDept As Boolean = True,
                                                Optional bIncludeCounty As Boolean = False,
                                                Optional bIncludeCity As Boolean = False,
                                                Optional bIncludeState As Boolean = False,
                                                Optional bIncludeZip As Boolean = False,
                                                Optional sLineBreak As String = Nothing,
                                                Optional bRemoveEndingLineBreak As Boolean = False) As String
        Dim result As String = ""
        On Error Resume Next    'ignore errors
        ' A null or empty sLineBreak falls back to the platform newline.
        If String.IsNullOrEmpty(sLineBreak) Then sLineBreak = Environment.NewLine
        If bIncludeType AndAlso (Not String.IsNullOrWhiteSpace(obj.Type)) Then result &= obj.Type.Trim & sLineBreak
        If bIncludePosition AndAlso (Not String.IsNullOrWhiteSpace(obj.Position)) Then result &= obj.Position.Trim & sLineBreak
        If bIncludeCompany AndAlso (Not String.IsNullOrWhiteSpace(obj.Company)) Then result &= obj.Company.Trim & sLineBreak
        If bIncludeDept AndAlso (Not String.IsNullOrWhiteSpace(obj.Dept)) Then result &= obj.Dept.Trim & sLineBreak
        If (Not String.IsNullOrWhiteSpace(obj.StreetA)) Then result &= obj.StreetA.Trim & sLineBreak
        If (Not String.IsNullOrWhiteSpace(obj.StreetB)) Then result &= obj.StreetB.Trim & sLineBreak
        If (Not String.IsNullOrWhiteSpace(sCSZ)) Then
            Dim sCityStZip As String = FormatCSZ(obj, sCSZ)
            If sCityStZip.Length > 0 Then result &= sCityStZip & sLineBreak
        End If
        If bIncludeCity AndAlso (Not String.IsNullOrWhiteSpace(obj.City)) Then result &= obj.City.Trim & sLineBreak
        If bIncludeState AndAlso (Not String.IsNullOrWhiteSpace(obj.State)) Then result &= obj.State.Trim & sLineBreak
        If bIncludeZip AndAlso (Not String.IsNullOrWhiteSpace(obj.Zip)) Then result &= obj.Zip.Trim & sLineBreak
        If (Not String.IsNullOrWhiteSpace(obj.Country)) Then
            ' The country is left out when the template holds a <T> tag in any case, because
            ' FormatCSZ has already put the country in that line.
            If (Not sCSZ.ToUpper.Contains("<T>")) Then
                ' don't include the country if it's already in the sCSZ returned format
                result &= obj.Country.Trim & sLineBreak
            End If
        End If
        If bIncludeCounty AndAlso (Not String.IsNullOrWhiteSpace(obj.County)) Then result &= "(County: " & obj.County.Trim & ")" & sLineBreak

        ' Only one trailing line break is removed. That is enough because each added line ends
        ' with exactly one.
        If bRemoveEndingLineBreak AndAlso (result.EndsWith(sLineBreak)) Then result = result.Substring(0, result.Length - sLineBreak.Length)

        Return result
    End Function

    ''' <summary>
    ''' Fills a template in which the tags &lt;CSZ&gt;, &lt;C&gt;, &lt;S&gt;, &lt;Z&gt; and
    ''' &lt;T&gt; take combined city/state/zip, city, state, zip and country. Tags match in any
    ''' case, and only the first of each tag is replaced. A blank template becomes "&lt;CSZ&gt;".
    ''' Example: City "Springfield", State "IL", Zip "62701" with "&lt;CSZ&gt;" gives "Springfield,
    ''' IL  62701"; with no city it gives "IL  62701", and with only a zip just "62701".
    ''' </summary>
    Public Shared Function FormatCSZ(obj As DorvaZa.Contact.AddressItem, Optional sCSZ As String = "<CSZ>") As String
        Dim sResult As String = ""
        Dim sCityStZip As String = ""
        Dim sFmt As String = ""
        Dim nPos As Integer
        Dim sCity As String = ""
        Dim sState As String = ""
        Dim sZip As String = ""
        Dim sCountry As String = ""

        On Error Resume Next        'ignore errors

        sResult = sCSZ.Trim
        If sResult.Length = 0 Then
            sResult = "<CSZ>"
        End If
        sFmt = sResult.ToUpper
        ' Field values are trimmed only at the end, so any leading spaces on the item's fields are
        ' kept here.
        If (Not String.IsNullOrWhiteSpace(obj.City)) Then sCity = obj.City.TrimEnd
        If (Not String.IsNullOrWhiteSpace(obj.State)) Then sState = obj.State.TrimEnd
        If (Not String.IsNullOrWhiteSpace(obj.Zip)) Then sZip = obj.Zip.TrimEnd
        If (Not String.IsNullOrWhiteSpace(obj.Country)) Then sCountry = obj.Country.TrimEnd

        nPos = sFmt.IndexOf("<CSZ>")
        If nPos >= 0 Then
            ' City and state are joined by a comma and a space when both exist. Two spaces go
            ' before the zip only when one of them is present, so a zip alone has no leading
            ' spaces.
            If sCity.Length > 0 AndAlso sState.Length > 0 Then
                sCityStZip = sCity & ", " & sState
            ElseIf sCity.Length > 0 Then
                sCityStZip = sCity
            Else
                sCityStZip = sState
            End If
            If sCityStZip.Length > 0 Then
                sCityStZip &= "  " '2 spaces
            End If
            sCityStZip &= sZip
            sResult = sResult.Substring(0, nPos) & sCityStZip & sResult.Substring(nPos + 5)
            ' The uppercase copy is rebuilt after each replacement so that the next tag is found
            ' in the changed text and its index lines up with sResult for Substring.
            sFmt = sResult.ToUpper
        End If

        nPos = sFmt.IndexOf("<C>")
        If nPos >= 0 Then
            sCityStZip = sCity
            sResult = sResult.Substring(0, nPos) & sCityStZip & sResult.Substring(nPos + 3)
            sFmt = sResult.ToUpper
        End If

        nPos = sFmt.IndexOf("<S>")
        If nPos >= 0 Then
            sCityStZip = sState
            sResult = sResult.Substring(0, nPos) & sCityStZip & sResult.Substring(nPos + 3)
            sFmt = sResult.ToUpper
        End If

        nPos = sFmt.IndexOf("<Z>")
        If nPos >= 0 Then
            sCityStZip = sZip
            sResult = sResult.Substring(0, nPos) & sCityStZip & sResult.Substring(nPos + 3)
            sFmt = sResult.ToUpper
        End If

        nPos = sFmt.IndexOf("<T>")
        If nPos >= 0 Then
            sCityStZip = sCountry
            sResult = sResult.Substring(0, nPos) & sCityStZip & sResult.Substring(nPos + 3)
        End If

        Return sResult
    End Function

    ''' <summary>
    ''' Produces the zip's digits between two "s" marks and ignores any other characters; for
    ''' example "62701-1234" gives the digits 627011234. A missing item, a blank zip or a zip with
    ''' no digits gives an empty string.
    ''' </summary>
    Public Shared Function FormatBarCode(obj As DorvaZa.Contact.AddressItem) As String
        Dim i As Integer
        Dim sBarCodeData As String
        Dim sZip As String
        Dim sResult As String = ""
        Dim nLen As Integer

        On Error Resume Next        'ignore errors

        If obj Is Nothing Then
            Return ""
        ElseIf String.IsNullOrWhiteSpace(obj.Zip) Then
            Return ""
        End If

        sResult = ""
        sZip = obj.Zip.Trim
        sBarCodeData = "s"

        For Each ch As Char In sZip
            If Char.IsDigit(ch) Then
                sBarCodeData &= ch
                i += CInt(Char.GetNumericValue(ch))
            End If
        Next
        ' nLen counts only the digits, leaving out the leading "s".
        nLen = sBarCodeData.Length - 1
        If nLen > 0 Then
            Select Case nLen
                Case 5, 9, 11
                    ' The check digit is the amount that brings the digit sum up to a multiple of
                    ' ten. For "62701-1234" the sum is 26, (1000 - 26) Mod 10 = 4, and Chr(4 + 48)
                    ' is "4". The check digit is appended only for 5, 9 or 11 digits; other
                    ' lengths get none.
                    sBarCodeData &= Chr(((1000 - i) Mod 10) + 48)
            End Select
            sResult = sBarCodeData & "s"
        End If

        Return sResult
    End Function

End Class
End Namespace
