' Checks one search entry and rewrites its ItemData in place into a normalized form, returning
' True when it is acceptable. The field ID picks the value kind: the owner field is a GUID, the
' create and last-edit fields are date-times, and a "PCS_" field takes its kind from the matching
' entry in the supplied custom field list. Month names become wildcard dates, and wildcard dates
' are checked by DateWildCard. Dates, times and numbers, including "A TO B" ranges, are parsed and
' reformatted through AccCustomFormatValue, and booleans go the same way.
Imports DorvaZa

Namespace QUAVABEX
Public Class PBSearchCriteria
    ''' <summary>
    ''' Matched against uppercased input padded with a space on each side, so "5 to 10" splits into
    ''' "5" and "10", and "to 10" still finds the separator at index 0.
    ''' </summary>
    Private Const constRangeSeparator As String = " TO "
    Private Const constHour_SQL As String = "hh"
    Private Const constMinute_SQL As String = "mi"
    Private Const msBooleanSep As String = ";"

    Private Sub New()
    End Sub

    ''' <summary>
    ''' On Error Resume Next skips any statement that raises and carries on, so the result depends
    ''' only on bBad. Fields whose ID matches no branch leave every kind flag False, so no check
    ''' runs and True comes back with ItemData untouched.
    ''' </summary>
    Public Shared Function ValidateSearchCriteria(uSearch As AccItemID, uFields As FieldList.ContactEditListResult) As Boolean
        On Error Resume Next
        Dim bBad As Boolean = False

        Dim sFieldID As String = ""
        Dim bisGUID As Boolean
        Dim bisDate As Boolean
        Dim bisTime As Boolean
        Dim bisDateTime As Boolean
        Dim bisNumeric As Boolean
        Dim bisBoolean As Boolean

        Dim sText As String = ""
        Dim bRange As Boolean

        Dim sStart As String = ""
        Dim sStartData As String = ""
        Dim sEndData As String = ""

        ' Only the text before the first space counts as the ID, e.g. "PNA_CreateDate DESC"
        ' becomes "PNA_CreateDate".
        sFieldID = myFieldID(uSearch.ItemID)
        Dim pFld As FieldList.ContactEditCustomItem = Nothing
        If sFieldID = "PNA_OwnerUid" Then
            bisGUID = True
        ElseIf sFieldID = "PNA_CreateDate" OrElse sFieldID = "PNA_LastEditDate" Then
            bisDateTime = True
        ElseIf sFieldID.StartsWith("PCS_") Then
            ' If uFields or CustomFields is Nothing, the comparison yields Nothing, which If
            ' treats as False, so the entry is marked bad.
            If uFields?.CustomFields?.Count > 0 Then
                Dim customID As String
                ' For example, "PCS_12" is looked up as custom ID "12".
                customID = sFieldID.Substring("PCS_".Length)
                pFld = FindCustomField(uFields, customID)
                If pFld Is Nothing Then
                    bBad = True
                Else
                    bisBoolean = pFld.IsFieldBool
                    bisNumeric = pFld.IsFieldCurrency OrElse pFld.IsFieldFloat OrElse pFld.IsFieldInt OrElse pFld.IsFieldPosInt
                    bisTime = pFld.IsFieldTime
                    bisDate = pFld.IsFieldDate
                    ' A date field sets both bisDate and bisDateTime, so it takes the date-time
                    ' path, and bisDate later cuts the output to date only.
                    bisDateTime = pFld.IsFieldDate OrElse pFld.IsFieldDateTime
                End If
            Else
                bBad = True
            End If
        End If

        'validate
        If bisGUID Then
            bBad = Not AccGuidHelper.IsValidGuid(uSearch.ItemData, "B")
        End If
        If bisDateTime AndAlso Not uSearch.ItemData.Contains("*") Then
            uSearch.ItemData = DateConvertMonth(uSearch.ItemData)
        End If
        If bisDateTime AndAlso uSearch.ItemData.Contains("*") Then
            Dim lYear, lMonth, lDay As Integer

            ' The wildcard is only checked here; the parsed parts are thrown away and ItemData is
            ' kept as typed.
            bBad = Not DateWildCard(uSearch.ItemData, lYear, lMonth, lDay)

        ElseIf bisDateTime OrElse bisTime OrElse bisNumeric Then

            sText = $" {uSearch.ItemData.ToUpper()} "
            sStart = ""
            Dim i As Integer = sText.IndexOf(constRangeSeparator)
            If i >= 0 Then
                ' sStart ends up holding the text after the separator, which is the upper end of
                ' the range, while sText keeps the lower end.
                sStart = sText.Substring(i + constRangeSeparator.Length).Trim()
                sText = sText.Substring(0, i).Trim()
                bRange = True
            End If
            Dim o As New AccCustomFormatValue

            ' The built-in date fields have no custom field entry, so they are parsed as
            ' DateTimeValue.
            If pFld Is Nothing Then
                o.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.DateTimeValue
            Else
                o.FieldType = CustomFieldTypeApi(pFld)
            End If
            If sText.Length > 0 Then
                ' Setting FieldValueFormatted and reading it back gives the normalized text, and
                ' FieldValue is kept for the range order check.
                If o.IsValidTypedValue(sText) Then
                    o.FieldValueFormatted = sText
                    ' Date-only fields are reduced to MM/dd/yyyy. Date-time values keep their
                    ' formatted time only when bDateHasTime finds a time part.
                    If bisDateTime Then
                        If bisDate Then
                            sText = myCDate(o.FieldValueFormatted).ToString("MM/dd/yyyy")
                        ElseIf bDateHasTime(sText) Then
                            sText = o.FieldValueFormatted
                        Else
                            sText = myCDate(o.FieldValueFormatted).ToString("MM/dd/yyyy")
                        End If
                    Else
                        sText = o.FieldValueFormatted
                    End If
                    sStartData = o.FieldValue
                Else
                    bBad = True
                End If
            End If
            If sStart.Length > 0 Then
                If o.IsValidTypedValue(sStart) Then
                    o.FieldValueFormatted = sStart
                    If bisDateTime Then
                        If bisDate Then
                            sStart = myCDate(o.FieldValueFormatted).ToString("MM/dd/yyyy")
                        ElseIf bDateHasTime(sStart) Then
                            sStart = o.FieldValueFormatted
                        Else
                            sStart = myCDate(o.FieldValueFormatted).ToString("MM/dd/yyyy")
                        End If
                    Else
                        sStart = o.FieldValueFormatted
                    End If
                    sEndData = o.FieldValue
                Else
                    bBad = True
                End If
            End If
            If sText.Length = 0 AndAlso sStart.Length = 0 Then
                bBad = True
            ElseIf bRange Then
                ' An open range keeps the separator, so "TO 10" is stored as " TO 10".
                If sText.Length = 0 OrElse sStart.Length = 0 Then
                    uSearch.ItemData = sText & constRangeSeparator & sStart
                Else
                    ' The two stored values are compared as strings, and the lower one must sort
                    ' strictly first, so equal bounds are rejected.
                    If sStartData < sEndData Then
                        uSearch.ItemData = sText & constRangeSeparator & sStart
                    Else
                        bBad = True
                    End If
                End If
            Else
                uSearch.ItemData = sText & sStart
            End If
        ElseIf bisBoolean Then
            Dim oB As New AccCustomFormatValue
            oB.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.BooleanValue
            ' Booleans go through the same validate, assign and read-back step to get the
            ' normalized text.
            sText = uSearch.ItemData.ToUpper
            If oB.IsValidTypedValue(sText) Then
                oB.FieldValueFormatted = sText
                sText = oB.FieldValueFormatted
                uSearch.ItemData = sText
            Else
                bBad = True
            End If
        End If
        Return Not bBad
    End Function

    Private Shared Function FindCustomField(uFields As FieldList.ContactEditListResult, id As String) As FieldList.ContactEditCustomItem
        Try
            ' Returns Nothing when no custom field has this ID; any exception during the lookup
            ' also ends in Nothing.
            Return uFields.CustomFields.Find(Function(p) p.FieldID = id)
        Catch
        End Try
        Return Nothing
    End Function


    Private Shared Function DateConvertMonth(sSearch As String) As String
        On Error Resume Next
        DateConvertMonth = sSearch
        sSearch = sSearch.ToUpper.Trim
        Dim dtMonth As DateTime
        Dim I As Integer

        For I = 1 To 12
            dtMonth = New DateTime(2005, I, 1)
            If dtMonth.ToString("MMMM").ToUpper = sSearch OrElse dtMonth.ToString("MMM").ToUpper = sSearch Then
                DateConvertMonth = I.ToString & "/*/*"
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Accepts "first/second/year" with "*" for any part. Text with no "*", text holding the range
    ''' separator, and text with no "/" after the first character all fail. On success the parts
    ''' come back through the ByRef arguments, with -1 for each wildcard part.
    ''' </summary>
    Private Shared Function DateWildCard(sSearch As String, Optional ByRef lYear As Integer = 0, Optional ByRef lMonth As Integer = 0, Optional ByRef lDay As Integer = 0) As Boolean
        On Error Resume Next

        If sSearch.Contains("*") = False Then Return False

        Dim d As Integer
        Dim s1 As String, s2 As String

        Dim bbad As Boolean
        Dim ldateconv As Integer ' 0 if month is the first arg else 1


        sSearch = sSearch.Trim.ToUpper
        If sSearch.Length = 0 Then Return False

        If $" {sSearch} ".Contains(constRangeSeparator) Then Return False

        ' In a month-first culture this parses as May; otherwise the day comes first and ldateconv
        ' is 1.
        Dim dt As Date = CDate("05/01/2000")  ' is month first format 0 or is day first? 1
        ldateconv = 0
        If dt.Month <> 5 Then
            ldateconv = 1
        End If

        lYear = -1
        lMonth = -1
        lDay = -1

        ' Surrounding double quotes are removed, and a pair of quotes with only spaces inside is
        ' rejected.
        If sSearch.StartsWith("""") Then
            If sSearch.EndsWith("""") Then
                If sSearch.Length > 1 Then
                    sSearch = sSearch.Substring(1, sSearch.Length - 2)
                    If sSearch.Trim.Length = 0 Then Return False
                End If
            End If
        End If

        d = sSearch.IndexOf("/"c)
        If d > 0 Then
            s1 = sSearch.Substring(0, d)
            sSearch = sSearch.Substring(d + 1)
            d = sSearch.IndexOf("/"c)
            If d >= 0 Then
                s2 = sSearch.Substring(0, d)
                sSearch = sSearch.Substring(d + 1)
            Else
                s2 = sSearch
                sSearch = ""
            End If
            If s1.Equals("*") = False Then
                If ldateconv = 0 Then
                    ' Val reads leading digits only, so "12x" gives 12, while non-numeric text
                    ' gives 0, which is out of range and marks the date bad.
                    lMonth = CInt(Val(s1))
                    If lMonth < 1 OrElse lMonth > 12 Then bbad = True
                Else
                    lDay = CInt(Val(s1))
                    If lDay < 1 OrElse lDay > 31 Then bbad = True
                End If
            End If
            If s2.Equals("*") = False Then
                If ldateconv = 0 Then
                    lDay = CInt(Val(s2))
                    If lDay < 1 OrElse lDay > 31 Then bbad = True
                Else
                    lMonth = CInt(Val(s2))
                    If lMonth < 1 OrElse lMonth > 12 Then bbad = True
                End If
            End If
            If sSearch.Equals("*") = False Then
                lYear = CInt(Val(sSearch))
                If lYear < 0 Then
                    bbad = True
                ElseIf lYear < 100 Then
                    lYear = lYear + 1900
                    If lYear < 1950 Then
                        lYear = lYear + 100
                    End If
                End If
            End If
        Else
            bbad = True
        End If
        DateWildCard = Not bbad
    End Function

    ''' <summary>
    ''' The first flag that is set wins, in the order listed; with no flag set, 0 is returned.
    ''' </summary>
    Private Shared Function CustomFieldTypeApi(fld As FieldList.ContactEditCustomItem) As DorvaZa.Constants.Custom.FieldType_Enum
        With fld
            If .IsFieldBool Then Return DorvaZa.Constants.Custom.FieldType_Enum.BooleanValue
            If .IsFieldCurrency Then Return DorvaZa.Constants.Custom.FieldType_Enum.CurrencyValue
            If .IsFieldFloat Then Return DorvaZa.Constants.Custom.FieldType_Enum.FloatValue
            If .IsFieldInt Then Return DorvaZa.Constants.Custom.FieldType_Enum.IntValue
            If .IsFieldPosInt Then Return DorvaZa.Constants.Custom.FieldType_Enum.PosIntValue
            If .IsFieldDate Then Return DorvaZa.Constants.Custom.FieldType_Enum.DateValue
            If .IsFieldDateTime Then Return DorvaZa.Constants.Custom.FieldType_Enum.DateTimeValue
            If .IsFieldTime Then Return DorvaZa.Constants.Custom.FieldType_Enum.TimeValue
        End With
        Return 0
    End Function

    ''' <summary>
    ''' Returns True when the parsed time is not midnight, when the text contains ":", or when the
    ''' last space-separated token ends in "AM" or "A". For example, "1/2/2020 12 AM" parses to
    ''' midnight but still counts. Unparsable text parses to midnight, so only the text tests apply.
    ''' </summary>
    Private Shared Function bDateHasTime(sDate As String) As Boolean
        On Error Resume Next
        Dim dtTmp As DateTime

        dtTmp = myCDate(sDate)

        ' CStr followed by TimeValue keeps only the time of day, so the date part does not affect
        ' this comparison.
        If TimeValue(CStr(dtTmp)) <> TimeValue("12am") Then
            bDateHasTime = True
        ElseIf sDate.Contains(":") Then
            bDateHasTime = True
        Else
            sDate = sDate.Trim
            Dim i2 As Integer
            i2 = sDate.LastIndexOf(" "c)
            If i2 >= 0 Then
                sDate = sDate.Substring(i2).Trim.ToUpper
                If sDate.EndsWith("AM") Then
                    bDateHasTime = True
                ElseIf sDate.EndsWith("A") Then
                    bDateHasTime = True
                End If
            End If
        End If
    End Function

    Private Shared Function myFieldID(sFieldID As String) As String
        On Error Resume Next
        Dim i As Integer
        i = sFieldID.IndexOf(" "c)
        If i >= 0 Then
            sFieldID = sFieldID.Substring(0, i)
        End If
        Return sFieldID
    End Function

    ''' <summary>
    ''' If CDate raises, the error is skipped and the function returns the default DateTime, which
    ''' is midnight of year 1.
    ''' </summary>
    Private Shared Function myCDate(sDate As String) As DateTime
        On Error Resume Next
        myCDate = CDate(sDate)
    End Function
End Class
End Namespace
