' Converts custom field values between readable forms and one storage string kept in FieldValue,
' choosing the encoding by FieldType. Text is trimmed and capped at 255 characters, dates become
' 14-digit stamps, floats and currency become zero-padded numbers whose negatives are stored as a
' complement behind "-9" or "-", integers become hex, and booleans become "1" or "0". FieldType
' must be set before any typed setter, because each typed setter leaves FieldValue untouched when
' the type does not match, and each getter decodes FieldValue by the current type.
' FieldValueFormatted does the same round trip from free text, using the IsValid* checks and
' keeping the old FieldValue when input fails them.
Option Explicit On
Option Strict On
Option Infer Off

Imports DorvaZa.Constants.Custom

Namespace QUAVABEX

    '
    '   This class handles all of the internal details of formatting custom fields for storage in the "CustomFields" table
    '   All values get stored either as text or as custom numeric formats.
    '
    '   To use, set FieldType and then use any of the FieldValueAs* properties for storage.
    '
    Public Class AccCustomFormatValue

        '
        '   All custom fields have a FieldType and a FieldValue
        '
        Public Property FieldType As FieldType_Enum
        ''' <summary>
        ''' Raw stored string shared by every formatter below; writing it directly skips the
        ''' trimming, validation and encoding the typed setters apply.
        ''' </summary>
        Public Property FieldValue As String

        '
        '   Formatting of values to a string is done as follows
        '       value = "" if FieldValue is empty or all white space
        '       value = FieldValue.Trim if Len(FieldValue) <= 255
        '       value = first 255 chars of FieldValue.Trim, trimmed again, if > 255 chars
        '   For currency:   value = "-" & Format(10^13 + value, "0000000000000.##") if negative, else "0" & Format(value, "0000000000000.##")
        '   For FieldType = 100 only: FieldValue = value in the form yyyyMMdd000000
        '   For FieldType = 101 only: FieldValue = value in the form 00000000HHmmss
        '   For FieldType = 102 only: FieldValue = value in the form yyyyMMddHHmmss
        '   For float:
        '       if value < 0:
        '           ipart = integral part of value (including the sign), "-0" if there is none
        '           value = "-9" & Format((10^14 + ipart - 1), "00000000000000.##########")
        '           if there is a fractional part:
        '               frac = Format(1 - fractional part, "00000000000000.##########")
        '               value = value without decimals & decimals of frac
        '       else:
        '           value = "00" & Format(value, "00000000000000.##########")
        '

        Public Function IsFieldType_Text() As Boolean
            Return (FieldType = FieldType_Enum.TextValue)
        End Function

        ''' <summary>
        ''' True for the three kinds that are stored as 14-digit stamps and decoded by
        ''' FieldValueAsDateTime.
        ''' </summary>
        Public Function IsFieldType_AnyDateTime() As Boolean
            Select Case (FieldType)
                Case FieldType_Enum.DateValue, FieldType_Enum.TimeValue, FieldType_Enum.DateTimeValue
                    Return True
                Case Else
                    Return False
            End Select
        End Function

        Public Function IsFieldType_Boolean() As Boolean
            Return (FieldType = FieldType_Enum.BooleanValue)
        End Function

        '
        '   Formatter for FieldType_Enum_text
        '
        Public Property FieldValueAsText As String
            Get
                ' Returns the stored text without trimming it again; any other field type reads as
                ' an empty string even if FieldValue holds data.
                If (Not String.IsNullOrEmpty(FieldValue)) AndAlso (FieldType = FieldType_Enum.TextValue) Then
                    Return FieldValue
                Else
                    Return ""
                End If
            End Get
            Set(value As String)
                ' Ignored unless FieldType is TextValue, which is why the type has to be set
                ' first.
                If (FieldType = FieldType_Enum.TextValue) Then
                    If (String.IsNullOrWhiteSpace(value)) Then
                        FieldValue = ""
                    Else
                        FieldValue = value.Trim
                        If (FieldValue.Length > 255) Then
                            ' Cutting at 255 can leave spaces at the new end, so TrimEnd runs
                            ' again; a cut text can therefore end up shorter than 255 characters.
                            FieldValue = FieldValue.Substring(0, 255).TrimEnd()
                        End If
                    End If
                End If
            End Set
        End Property

        '
        '   Format handler for FieldType_Enum_date, FieldType_Enum_time, FieldType_Enum_datetime
        '
        Public Property FieldValueAsDateTime As Date
            Get
                ' Empty storage, or a type that is not one of the three date kinds, falls through
                ' to today's date at midnight, so a missing value and today's date read the same.
                If (Not String.IsNullOrEmpty(FieldValue)) Then
                    Select Case (FieldType)
                        Case FieldType_Enum.DateValue
                            Return (ConvertToDate())
                        Case FieldType_Enum.TimeValue
                            Return (ConvertToTime())
                        Case FieldType_Enum.DateTimeValue
                            Return (ConvertToDateTime())
                    End Select
                End If
                Return (Date.Now.Date)
            End Get
            Set(ByVal value As Date)
                ' Every branch writes 14 characters with the unused half zero-filled, so the three
                ' kinds share one fixed width and one layout for the decoders; a non-date type
                ' leaves FieldValue unchanged.
                Select Case (FieldType)
                    Case FieldType_Enum.DateValue
                        FieldValue = value.ToString("yyyyMMdd") & "000000"

                    Case FieldType_Enum.TimeValue
                        ' Only the time of day is kept: 14:30:05 is stored as "00000000143005".
                        FieldValue = "00000000" & value.ToString("HHmmss")

                    Case FieldType_Enum.DateTimeValue
                        FieldValue = value.ToString("yyyyMMddHHmmss")
                End Select
            End Set
        End Property

        '
        '   Private worker methods for converting FieldValue to a date format
        '
        Private Function ConvertToDate() As Date
            ' Errors from Val, CInt or the Date constructor are skipped rather than raised, so a
            ' stamp with an impossible part such as month 13 does not throw to the caller.
            On Error Resume Next

            'Convert from string
            Dim year As Integer
            Dim month As Integer
            Dim day As Integer
            ' Only the first eight characters are read, and Val turns non-digit text into 0;
            ' storage shorter than eight characters falls back to a fixed early date instead of
            ' failing.
            If (FieldValue.Length >= 8) Then
                year = CInt(Val(FieldValue.Substring(0, 4)))
                month = CInt(Val(FieldValue.Substring(4, 2)))
                day = CInt(Val(FieldValue.Substring(6, 2)))
            Else
                year = 1799
                month = 1
                day = 1
            End If
            Return (New Date(year, month, day))
        End Function

        Private Function ConvertToTime() As Date
            On Error Resume Next

            'Convert from string
            Dim hour As Integer
            Dim minutes As Integer
            Dim seconds As Integer
            ' Only characters 8 to 13 carry the time; anything shorter than 14 characters decodes
            ' as midnight.
            If (FieldValue.Length >= 14) Then
                hour = CInt(Val(FieldValue.Substring(8, 2)))
                minutes = CInt(Val(FieldValue.Substring(10, 2)))
                seconds = CInt(Val(FieldValue.Substring(12, 2)))
            Else
                hour = 0
                minutes = 0
                seconds = 0
            End If
            ' The date part is a fixed placeholder; only the hour, minute and second of the result
            ' carry stored data.
            Return (New Date(1962, 7, 11, hour, minutes, seconds))
        End Function

        Private Function ConvertToDateTime() As Date
            On Error Resume Next

            'Convert from string
            Dim year As Integer
            Dim month As Integer
            Dim day As Integer
            ' Uses the same layout as ConvertToDate and ConvertToTime combined, so storage of
            ' eight to thirteen characters yields midnight of its date.
            If (FieldValue.Length >= 8) Then
                year = CInt(Val(FieldValue.Substring(0, 4)))
                month = CInt(Val(FieldValue.Substring(4, 2)))
                day = CInt(Val(FieldValue.Substring(6, 2)))
            Else
                year = 1799
                month = 1
                day = 1
            End If
            Dim value As Date = New Date(year, month, day)

            Dim hour As Integer
            Dim minutes As Integer
            Dim seconds As Integer
            If (FieldValue.Length >= 14) Then
                hour = CInt(Val(FieldValue.Substring(8, 2)))
                minutes = CInt(Val(FieldValue.Substring(10, 2)))
                seconds = CInt(Val(FieldValue.Substring(12, 2)))
            Else
                hour = 0
                minutes = 0
                seconds = 0
            End If
            ' Adding the parts instead of passing them to the constructor lets out-of-range values
            ' roll over: a stored hour of 25 becomes 01:00 of the next day.
            Return (value.AddHours(hour).AddMinutes(minutes).AddSeconds(seconds))
        End Function

        ''' <summary>
        ''' An empty or null string counts as valid so a field can be cleared; anything else is
        ''' judged by IsDate.
        ''' </summary>
        Public Function IsValidDate(sValue As String) As Boolean
            If (String.IsNullOrEmpty(sValue)) Then
                Return True
            Else
                Return IsDate(sValue)
            End If
        End Function

        '
        '   Format handler for FieldType_Enum_float
        '
        Private Const mFloatFormat As String = "00000000000000.##########"
        ''' <summary>
        ''' Storage uses fourteen fixed integer digits (mFloatFormat) and up to ten decimals, so
        ''' every non-negative value is "00" plus a fixed-width body, and negatives are a complement
        ''' against 10^14 behind "-9".
        ''' </summary>
        Public Property FieldValueAsFloatText As String
            Get
                Dim value As String = ""
                ' Only a FloatValue type with non-blank storage is decoded; otherwise the result
                ' is an empty string, which FieldValueAsFloat reads as 0.
                If (FieldType = FieldType_Enum.FloatValue) AndAlso (Not String.IsNullOrWhiteSpace(FieldValue)) Then
                    'apply custom format logic for negative numbers
                    Dim fv As Double
                    If (FieldValue.StartsWith("-")) Then
                        'negative numbers are decoded as follows:
                        '   whole = digits after the "-9" prefix up to the decimal point
                        '   frac = the decimal point and the digits after it
                        '   fv# = whole - 10^14 + frac
                        Dim frac As String = ""
                        ' Substring(2) drops the two-character "-9" prefix. For
                        ' "-999999999999987.75", whole becomes "99999999999987" and frac ".75";
                        ' 99999999999987 - 10^14 = -13, and adding 0.75 gives -12.25, undoing the
                        ' setter's lowered integer and one-minus fraction.
                        Dim whole As String = FieldValue.Substring(2)
                        Dim ip As Integer = whole.IndexOf("."c)
                        If (ip >= 0) Then
                            frac = whole.Substring(ip)
                            whole = whole.Substring(0, ip)
                        End If
                        fv = CDbl(whole) - 1.0E+14
                        ' A frac of just "." carries no digits and is not added.
                        If (frac.Length > 1) Then
                            fv += CDbl(frac)
                        End If
                    Else
                        fv = CDbl(FieldValue)
                    End If
                    'apply formatting to get the value back into a reasonable format
                    If (Math.Abs(fv) >= 10000) Then
                        value = Format(fv, "###,###,###,###,###.##########")
                    Else
                        value = Format(fv, "###############.##########")
                    End If
                    'remove a trailing decimal and add a leading zero
                    If (value.EndsWith(".")) Then
                        'whole number only
                        value = value.Substring(0, value.Length - 1)
                    ElseIf value.StartsWith(".") Then
                        value = "0" & value
                    ElseIf value.StartsWith("-.") Then
                        value = "-0" & value.Substring(1)
                    End If
                    ' If formatting left no digits at all, "0" is returned instead of an empty
                    ' string.
                    If (value.Length = 0) Then
                        value = "0"
                    End If
                End If
                Return (value)
            End Get
            Set(value As String)
                ' Conversion errors are skipped rather than raised to the caller.
                On Error Resume Next
                ' Any type other than FloatValue leaves FieldValue unchanged.
                If (FieldType = FieldType_Enum.FloatValue) Then
                    'format the number to a reasonable number
                    If (String.IsNullOrWhiteSpace(value)) Then
                        value = ""
                    Else
                        value = value.Trim()
                        ' Input is trimmed and capped at 255 characters, as for text, before it is
                        ' validated.
                        If (value.Length > 255) Then
                            value = value.Substring(0, 255).TrimEnd()
                        End If
                        ' IsValidFloat keeps the magnitude below 10^14, so neither the 14-digit
                        ' body nor the 10^14 complement needs a fifteenth digit; failing input
                        ' keeps the previous FieldValue.
                        If (IsValidFloat(value)) Then
                            'format into a usable string
                            Dim fv As Double = CDbl(value)
                            If (fv < 0) Then
                                'encode negative numbers
                                Dim ip As Integer = value.IndexOf("."c)
                                If (ip >= 0) Then
                                    Dim ipart As String = value.Substring(0, ip)
                                    Dim fpart As String = value.Substring(ip)
                                    ' Input such as "-.5" has no integral digits, and "-0" lets
                                    ' CDbl read it. For -.5: 10^14 + 0 - 1 = 99999999999999 with
                                    ' fraction 0.5, stored as "-999999999999999.5" and read back
                                    ' by the getter as -1 + 0.5.
                                    If (ipart = "-") Then
                                        ipart = "-0"
                                    End If
                                    ' Unless the fraction is zero, the integral part is lowered by one so the stored fraction
                                    ' can be 1 minus the real fraction, and both still add back to
                                    ' the original value. For -12.25: 10^14 - 12 - 1 =
                                    ' 99999999999987, and the fraction becomes 0.75, stored as
                                    ' "-999999999999987.75".
                                    fv = 1.0E+14 + CDbl(ipart) - If(fv = CDbl(ipart), 0, 1)
                                    value = "-9" & Format(fv, mFloatFormat)
                                    If (fpart.Length > 0) Then
                                        ' Only the decimals of the formatted complement fraction
                                        ' are kept, and the integral digits of value are cut at
                                        ' the point first, so the two join into one number.
                                        fv = 1 - CDbl(fpart)
                                        fpart = Format(fv, mFloatFormat)
                                        ip = value.IndexOf("."c)
                                        If ip >= 0 Then
                                            value = value.Substring(0, ip)
                                        End If
                                        ip = fpart.IndexOf("."c)
                                        If (ip >= 0) Then
                                            value &= fpart.Substring(ip)
                                        End If
                                    End If
                                Else
                                    ' With no decimal point the value is whole: -5 gives
                                    ' 99999999999995 and is stored as "-999999999999995".
                                    fv = 1.0E+14 + fv
                                    value = "-9" & Format(fv, mFloatFormat)
                                End If
                            Else
                                ' The "00" prefix gives non-negatives the same sixteen characters
                                ' before the point as the "-9" negatives. Because "-" sorts before
                                ' "0" and the complement grows as a negative rises, -13, -12.25
                                ' and 12.5 store as "...987", "...987.75" and "...012.5", in the
                                ' same ordinal order as the numbers.
                                value = "00" & Format(fv, mFloatFormat)
                            End If
                        Else
                            value = FieldValue
                        End If
                    End If
                    FieldValue = value
                End If
            End Set
        End Property

        Public Property FieldValueAsFloat As Double
            Get
                ' Parses the readable text from FieldValueAsFloatText, so a wrong type or empty
                ' storage reads as 0.
                Return (If(Me.FieldValueAsFloatText.Length = 0, 0.0, CDbl(Me.FieldValueAsFloatText)))
            End Get
            Set(value As Double)
                ' The Double is turned into text and sent through the same validation and encoding
                ' as typed input.
                Me.FieldValueAsFloatText = String.Format("{0}", value)
            End Set
        End Property

        '
        '   Format handler for FieldType_Enum_currency
        '
        Private Const mCurrencyFormat As String = "0000000000000.##"
        ''' <summary>
        ''' Currency storage has 13 integral digits and at most two decimals (mCurrencyFormat);
        ''' negatives are 10^13 plus the value behind "-", non-negatives sit behind "0", so both
        ''' have 14 characters before the point.
        ''' </summary>
        Public Property FieldValueAsCurrencyText As String
            Get
                Dim value As String = ""
                ' Same guard as the float getter: another type or blank storage gives an empty
                ' string.
                If (FieldType = FieldType_Enum.CurrencyValue) AndAlso (Not String.IsNullOrWhiteSpace(FieldValue)) Then
                    'apply custom format logic for negative numbers
                    Dim fv As Decimal
                    If (FieldValue.StartsWith("-")) Then
                        ' Mid is 1-based, so Mid(FieldValue, 2) drops only the "-". For
                        ' "-9999999999987.5": 9999999999987.5 - 10^13 = -12.5.
                        fv = CDec(CDec(Mid(FieldValue, 2)) - 1.0E+13)
                    Else
                        fv = CDec(FieldValue)
                    End If
                    'apply formatting to get the value back into a reasonable format
                    If (Math.Abs(fv) >= 1000) Then
                        value = Format(fv, "#,###,###,###,###.00")
                    Else
                        value = Format(fv, "#############.00")
                    End If
                    'remove empty decimals and add a leading zero
                    If (value.EndsWith(".00")) Then
                        'whole number only
                        value = value.Substring(0, value.Length - 3)
                    ElseIf value.StartsWith(".") Then
                        value = "0" & value
                    ElseIf value.StartsWith("-.") Then
                        value = "-0" & value.Substring(1)
                    End If
                    ' A zero amount formats as ".00", which the strip above reduces to an empty
                    ' string, so "0" is returned.
                    If (value.Length = 0) Then
                        value = "0"
                    End If
                End If
                Return (value)
            End Get
            Set(value As String)
                On Error Resume Next
                ' Any other type leaves FieldValue unchanged.
                If (FieldType = FieldType_Enum.CurrencyValue) Then
                    'format the number to a reasonable number
                    If (String.IsNullOrWhiteSpace(value)) Then
                        value = ""
                    Else
                        value = value.Trim()
                        If (value.Length > 255) Then
                            value = value.Substring(0, 255).TrimEnd()
                        End If
                        ' IsValidCurrency keeps the magnitude below 10^13, so 10^13 + value stays
                        ' positive and within 13 integral digits; failing input keeps the previous
                        ' FieldValue.
                        If (IsValidCurrency(value)) Then
                            'format into a usable string
                            Dim fv As Decimal = CDec(CDbl(value))
                            ' The Decimal comes from CDbl first, so the input passes through
                            ' Double precision, and Format keeps at most two decimals, rounding
                            ' the rest. -12.5 becomes 9999999999987.5, stored as
                            ' "-9999999999987.5"; 12.5 is stored as "00000000000012.5".
                            If (fv < 0) Then
                                fv = 10000000000000D + fv
                                value = "-"
                            Else
                                value = "0"
                            End If
                            value &= Format(fv, mCurrencyFormat)
                        Else
                            value = FieldValue
                        End If
                    End If
                    FieldValue = value
                End If
            End Set
        End Property

        Public Property FieldValueAsCurrency As Decimal
            Get
                ' Parses the readable text from FieldValueAsCurrencyText, so a wrong type or empty
                ' storage reads as 0.
                Return (If(Me.FieldValueAsCurrencyText.Length = 0, 0D, CDec(Me.FieldValueAsCurrencyText)))
            End Get
            Set(value As Decimal)
                ' The Decimal's text goes through the same validation and encoding as typed input.
                Me.FieldValueAsCurrencyText = value.ToString()
            End Set
        End Property

        '
        '   Format handler for FieldType_Enum_int, FieldType_Enum_posint
        '
        Public Property FieldValueAsAnyInt() As Integer
            Get
                ' Empty storage, or a type other than the two integer kinds, reads as 0.
                If (Not String.IsNullOrEmpty(FieldValue)) Then
                    Select Case FieldType
                        Case FieldType_Enum.PosIntValue
                            ' Storage is bare hex, so "&H" is added for CInt: "0000000FF" reads as
                            ' 255. A negative parse result is reported as 0.
                            Dim fv As Integer = CInt("&H" & FieldValue)
                            If fv >= 0 Then
                                Return (CInt(fv))
                            Else
                                Return (0)
                            End If

                        Case FieldType_Enum.IntValue
                            If (FieldValue.StartsWith("-")) Then
                                ' Negatives store value + 2^31 in hex; subtracting &H7FFFFFFF and
                                ' then 1 undoes it, so "-7FFFFFFF" gives 2147483647 - 2147483647 -
                                ' 1 = -1.
                                Return (CInt("&H" & Mid(FieldValue, 2)) - (&H7FFFFFFF) - 1)
                            Else
                                Return (CInt("&H" & FieldValue))
                            End If
                    End Select
                End If
                Return (0)
            End Get
            Set(ByVal value As Integer)
                Select Case FieldType
                    Case FieldType_Enum.PosIntValue
                        ' A negative value is ignored for PosIntValue and FieldValue stays as it
                        ' was; non-negatives become "0" plus eight hex digits, so 255 is stored as
                        ' "0000000FF".
                        If (value >= 0) Then
                            FieldValue = "0" & Right("00000000" & Hex(value), 8)
                        End If

                    Case FieldType_Enum.IntValue
                        If (value >= 0) Then
                            FieldValue = "0" & Right("00000000" & Hex(value), 8)
                        Else
                            ' Adding &H7FFFFFFF before the 1 keeps the sum inside Integer range:
                            ' -1 becomes 2147483647, stored as "-7FFFFFFF", and the smallest
                            ' Integer becomes 0, stored as "-00000000".
                            value = &H7FFFFFFF + value + 1
                            FieldValue = "-" & Right("00000000" & Hex(value), 8)
                        End If
                End Select
            End Set
        End Property

        '
        '   Format handler for FieldType_Enum_boolean.  Note that 0 = False and 1 = True and the internal storage format is a text string for these 2 characters.
        '
        Public Property FieldValueAsBoolean() As Boolean
            Get
                ' Any stored text other than "0" reads as True; empty storage or another type
                ' reads as False.
                If (Not String.IsNullOrEmpty(FieldValue)) AndAlso (FieldType = FieldType_Enum.BooleanValue) Then
                    If (FieldValue = "0") Then
                        Return (False)
                    Else
                        Return (True)
                    End If
                Else
                    Return (False)
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Only BooleanValue fields are written; other types keep their FieldValue.
                If (FieldType = FieldType_Enum.BooleanValue) Then
                    If (value) Then
                        FieldValue = "1"
                    Else
                        FieldValue = "0"
                    End If
                End If
            End Set
        End Property

        '
        '   Format handler for any field type, converting between the readable and the internal storage format
        '
        Public Property FieldValueFormatted As String
            Get
                ' Builds display text from FieldValue by type; empty storage gives an empty string
                ' for every type.
                Dim value As String = ""
                Dim iv As Integer
                Dim whole As String = ""
                Dim frac As String = ""
                If (Not String.IsNullOrEmpty(FieldValue)) Then
                    Dim ip As Integer
                    Select Case FieldType
                        Case FieldType_Enum.TextValue
                            value = FieldValue

                        Case FieldType_Enum.DateValue
                            value = ConvertToDate().ToString("MM/dd/yyyy")

                        Case FieldType_Enum.TimeValue
                            ' Uses a 12-hour clock with the AM/PM designator right after the
                            ' seconds and no space between them.
                            value = ConvertToTime().ToString("hh:mm:sstt")

                        Case FieldType_Enum.DateTimeValue
                            value = ConvertToDateTime().ToString("MM/dd/yyyy hh:mm:sstt")

                        ' Repeats the decoding and display rules of FieldValueAsFloatText, so a
                        ' change to the float encoding has to be made in both places.
                        Case FieldType_Enum.FloatValue
                            'apply custom format logic for negative numbers
                            Dim fv As Double
                            If (FieldValue.StartsWith("-")) Then
                                whole = FieldValue.Substring(2)
                                ip = whole.IndexOf("."c)
                                If (ip >= 0) Then
                                    frac = whole.Substring(ip)
                                    whole = whole.Substring(0, ip)
                                End If
                                fv = CDbl(whole) - 1.0E+14
                                If (frac.Length > 1) Then
                                    fv += CDbl(frac)
                                End If
                            Else
                                fv = CDbl(FieldValue)
                            End If
                            If (Math.Abs(fv) >= 10000) Then
                                value = Format(fv, "###,###,###,###,###.##########")
                            Else
                                value = Format(fv, "###############.##########")
                            End If
                            If (value.EndsWith(".")) Then
                                'whole number only
                                value = value.Substring(0, value.Length - 1)
                            ElseIf value.StartsWith(".") Then
                                value = "0" & value
                            ElseIf value.StartsWith("-.") Then
                                value = "-0" & value.Substring(1)
                            End If
                            If (value.Length = 0) Then
                                value = "0"
                            End If

                        ' Repeats the decoding and display rules of FieldValueAsCurrencyText, so
                        ' the two must be changed together.
                        Case FieldType_Enum.CurrencyValue
                            'apply custom format logic for negative numbers
                            Dim cv As Decimal
                            If (FieldValue.StartsWith("-")) Then
                                cv = CDec(CDec(Mid(FieldValue, 2)) - 1.0E+13)
                            Else
                                cv = CDec(FieldValue)
                            End If
                            If (Math.Abs(cv) >= 1000) Then
                                value = Format(cv, "#,###,###,###,###.00")
                            Else
                                value = Format(cv, "#############.00")
                            End If
                            If (value.EndsWith(".00")) Then
                                'whole number only
                                value = value.Substring(0, value.Length - 3)
                            ElseIf value.StartsWith(".") Then
                                value = "0" & value
                            ElseIf value.StartsWith("-.") Then
                                value = "-0" & value.Substring(1)
                            End If
                            If (value.Length = 0) Then
                                value = "0"
                            End If

                        Case FieldType_Enum.IntValue
                            If (FieldValue.StartsWith("-")) Then
                                ' Same shift as FieldValueAsAnyInt: the stored value + 2^31 is
                                ' undone by subtracting &H7FFFFFFF and then 1.
                                iv = CInt("&H" & Mid(FieldValue, 2)) - (&H7FFFFFFF) - 1
                                value = Format(iv, "")
                            Else
                                iv = CInt("&H" & FieldValue)
                                value = iv.ToString()
                            End If

                        Case FieldType_Enum.PosIntValue
                            ' A negative parse leaves the display empty, whereas
                            ' FieldValueAsAnyInt returns 0 for it.
                            iv = CInt("&H" & FieldValue)
                            If (iv >= 0) Then
                                value = iv.ToString()
                            End If

                        Case FieldType_Enum.BooleanValue
                            ' Any stored text other than "0" displays as True.
                            If (FieldValue = "0") Then
                                value = "False"
                            Else
                                value = "True"
                            End If

                        Case Else
                            ' Unknown types show the raw stored text.
                            value = FieldValue
                    End Select
                End If
                Return (value)
            End Get
            Set(value As String)
                ' Conversion errors are skipped rather than raised to the caller.
                On Error Resume Next
                Dim iv As Integer
                Dim ipart As String = ""
                ' Input is trimmed and capped at 255 characters for every type before the
                ' type-specific step.
                If (String.IsNullOrWhiteSpace(value)) Then
                    value = ""
                Else
                    value = value.Trim()
                End If
                If (value.Length > 255) Then
                    value = value.Substring(0, 255).TrimEnd()
                End If
                ' Blank input skips the Select and clears FieldValue whatever the type.
                If (value.Length > 0) Then
                    Select Case FieldType
                        Case FieldType_Enum.TextValue
                            'text is stored as is

                        Case FieldType_Enum.DateValue
                            ' Text that IsDate rejects keeps the old FieldValue; accepted text is
                            ' parsed by CDate, so the order of day and month follows the current
                            ' culture.
                            If (IsValidDate(value)) Then
                                value = CDate(value).ToString("yyyyMMdd") & "000000"
                            Else
                                value = FieldValue
                            End If

                        Case FieldType_Enum.TimeValue
                            If (IsValidDate(value)) Then
                                ' Only the time of day is kept; any date in the input is dropped.
                                value = "00000000" & CDate(value).ToString("HHmmss")
                            Else
                                value = FieldValue
                            End If

                        Case FieldType_Enum.DateTimeValue
                            If (IsValidDate(value)) Then
                                value = CDate(value).ToString("yyyyMMddHHmmss")
                            Else
                                value = FieldValue
                            End If

                        ' Repeats the encoding of the FieldValueAsFloatText setter, so the two
                        ' must be changed together.
                        Case FieldType_Enum.FloatValue
                            Dim ip As Integer
                            If (IsValidFloat(value)) Then
                                'format into a usable string
                                Dim fv As Double = CDbl(value)
                                If (fv < 0) Then
                                    'encode negative numbers
                                    ip = value.IndexOf("."c)
                                    If (ip >= 0) Then
                                        ipart = value.Substring(0, ip)
                                        Dim fpart As String = value.Substring(ip)
                                        If (ipart = "-") Then
                                            ipart = "-0"
                                        End If
                                        fv = 1.0E+14 + CDbl(ipart) - If(fv = CDbl(ipart), 0, 1)
                                        value = "-9" & Format(fv, mFloatFormat)
                                        If (fpart.Length > 0) Then
                                            fv = 1 - CDbl(fpart)
                                            fpart = Format(fv, mFloatFormat)
                                            ip = value.IndexOf("."c)
                                            If ip >= 0 Then
                                                value = value.Substring(0, ip)
                                            End If
                                            ip = fpart.IndexOf("."c)
                                            If (ip >= 0) Then
                                                value &= fpart.Substring(ip)
                                            End If
                                        End If
                                    Else
                                        fv = 1.0E+14 + fv
                                        value = "-9" & Format(fv, mFloatFormat)
                                    End If
                                Else
                                    value = "00" & Format(fv, mFloatFormat)
                                End If
                            Else
                                value = FieldValue
                            End If

                        Case FieldType_Enum.CurrencyValue
                            ' Repeats the encoding of the FieldValueAsCurrencyText setter,
                            ' including the pass through CDbl.
                            If (IsValidCurrency(value)) Then
                                'format into a usable string
                                Dim cv As Decimal = CDec(CDbl(value))
                                If (cv < 0) Then
                                    cv = 10000000000000D + cv
                                    value = "-"
                                Else
                                    value = "0"
                                End If
                                value &= Format(cv, mCurrencyFormat)
                            Else
                                value = FieldValue
                            End If

                        Case FieldType_Enum.IntValue
                            ' IsValidInt accepts any numeric text that fits an Integer; CInt
                            ' rounds a fraction to the nearest even integer, so "2.5" is stored as
                            ' 2.
                            If (IsValidInt(value)) Then
                                iv = CInt(value)
                                If (iv < 0) Then
                                    iv = &H7FFFFFFF + iv + 1
                                    value = "-"
                                Else
                                    value = "0"
                                End If
                                ' Produces the same nine characters as FieldValueAsAnyInt: "0" or
                                ' "-" followed by eight hex digits.
                                value &= Right("00000000" & Hex(iv), 8)
                            Else
                                value = FieldValue
                            End If

                        Case FieldType_Enum.PosIntValue
                            If (IsValidPosInt(value)) Then
                                iv = CInt(value)
                                ' Right(..., 9) yields the same nine characters as
                                ' FieldValueAsAnyInt's "0" plus eight digits; 255 becomes
                                ' "0000000FF".
                                value = Right("00000000" & Hex(iv), 9)
                            Else
                                value = FieldValue
                            End If

                        Case FieldType_Enum.BooleanValue
                            ' Only the first character decides words: "T" or "t" stores 1 and "F"
                            ' or "f" stores 0; any other text except exactly "0" stores 1, so "no"
                            ' and "2" both become "1".
                            If (value(0) = "T") OrElse (value(0) = "t") Then
                                value = "1"
                            ElseIf (value(0) = "F") OrElse (value(0) = "f") Then
                                value = "0"
                            ElseIf (value <> "0") Then
                                value = "1"
                            Else
                                value = "0"
                            End If

                        Case Else
                            ' Unknown types keep the previous FieldValue.
                            value = FieldValue
                    End Select
                End If
                FieldValue = value
            End Set
        End Property

        ''' <summary>
        ''' Empty text counts as valid; otherwise the text must be numeric with magnitude below
        ''' 10^13, the limit of the 13-digit body and its complement. A null argument fails on
        ''' Length and a CDec overflow fails too, and Err_Handler turns both into False.
        ''' </summary>
        Public Function IsValidCurrency(sValue As String) As Boolean
            On Error GoTo Err_Handler
            If (sValue.Length = 0) Then
                IsValidCurrency = True
            Else
                IsValidCurrency = IsNumeric(sValue)
                If IsValidCurrency AndAlso Math.Abs(CDec(sValue)) >= 10000000000000.0 Then
                    IsValidCurrency = False
                End If
            End If
            Exit Function
Err_Handler:
            IsValidCurrency = False
        End Function

        ''' <summary>
        ''' The CInt conversion is done only so that text outside Integer range raises an error,
        ''' which Err_Handler turns into False; empty text counts as valid.
        ''' </summary>
        Public Function IsValidInt(sValue As String) As Boolean
            On Error GoTo Err_Handler
            If (sValue.Length = 0) Then
                IsValidInt = True
            Else
                IsValidInt = IsNumeric(sValue)
                If (IsValidInt) Then
                    Dim i As Integer = CInt(sValue)
                End If
            End If
            Exit Function
Err_Handler:
            IsValidInt = False
        End Function

        ''' <summary>
        ''' Rejects negatives and, through Err_Handler, numbers outside Integer range or a null
        ''' argument; empty text counts as valid.
        ''' </summary>
        Public Function IsValidPosInt(sValue As String) As Boolean
            On Error GoTo Err_Handler
            If (sValue.Length = 0) Then
                IsValidPosInt = True
            Else
                IsValidPosInt = IsNumeric(sValue)
                If IsValidPosInt AndAlso CInt(sValue) < 0 Then
                    IsValidPosInt = False
                End If
            End If
            Exit Function
Err_Handler:
            IsValidPosInt = False
        End Function

        ''' <summary>
        ''' Magnitude must stay below 10^14 so both the 14-digit body and the 10^14 complement fit;
        ''' empty text is valid, and errors, including a null argument, give False.
        ''' </summary>
        Public Function IsValidFloat(sValue As String) As Boolean
            On Error GoTo Err_Handler
            If (sValue.Length = 0) Then
                IsValidFloat = True
            Else
                IsValidFloat = IsNumeric(sValue)
                If IsValidFloat AndAlso Math.Abs(CDbl(sValue)) >= 100000000000000.0 Then
                    IsValidFloat = False
                End If
            End If
            Exit Function
Err_Handler:
            IsValidFloat = False
        End Function

        ''' <summary>
        ''' Dispatches to the check for the current FieldType. Text and boolean input always pass,
        ''' since their setters accept any text, while an unknown type always fails.
        ''' </summary>
        Public Function IsValidTypedValue(sValue As String) As Boolean
            Select Case FieldType
                Case FieldType_Enum.TextValue
                    Return True
                Case FieldType_Enum.DateValue, FieldType_Enum.TimeValue, FieldType_Enum.DateTimeValue
                    Return (IsValidDate(sValue))

                Case FieldType_Enum.FloatValue
                    Return (IsValidFloat(sValue))

                Case FieldType_Enum.CurrencyValue
                    Return (IsValidCurrency(sValue))

                Case FieldType_Enum.IntValue
                    Return (IsValidInt(sValue))

                Case FieldType_Enum.PosIntValue
                    Return (IsValidPosInt(sValue))

                Case FieldType_Enum.BooleanValue
                    Return (True)

                Case Else
                    Return (False)
            End Select
        End Function

    End Class

End Namespace
