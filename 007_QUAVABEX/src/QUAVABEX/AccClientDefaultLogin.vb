' Packs an account name, user name and password into one DefaultLogin string and unpacks it again,
' in plain or encrypted form. The plain pair (CreateDefaultLogin and ParseDefaultLogin) joins the
' three values with commas. The encrypted pair wraps each value in two-digit hex codes taken from
' the current time, then passes the text through LoginCrypto with mkey. Set the three value
' properties before either Create method, or set DefaultLogin before either Parse method. Each
' method returns 0 on success or a negative code, with ErrorDescription set on a raised error.
Namespace QUAVABEX
Public Class AccClientDefaultLogin

    ''' <summary>
    ''' mkey is the key both encrypted methods hand to LoginCrypto, so text made by
    ''' CreateEncryptedDefaultLogin parses only with the same value.
    ''' </summary>
    Private mkey As String = "DEFAULT_LOGIN_KEY_PLACEHOLDER"

    Private msErrorDescription As String = ""
    Public Property ErrorDescription As String
        Get
            Return msErrorDescription
        End Get
        Set(value As String)
            msErrorDescription = value
        End Set
    End Property

    ''' <summary>
    ''' DefaultLogin holds either plain comma-joined text or Base64 ciphertext, depending on which
    ''' Create method filled it. Each Parse method expects its own form.
    ''' </summary>
    Private msDefaultLogin As String = ""
    Public Property DefaultLogin As String
        Get
            Return msDefaultLogin
        End Get
        Set(value As String)
            msDefaultLogin = value
        End Set
    End Property

    Private msAccountName As String = ""
    Public Property AccountName As String
        Get
            Return msAccountName
        End Get
        Set(value As String)
            msAccountName = value
        End Set
    End Property

    Private msUserName As String = ""
    Public Property UserName As String
        Get
            Return msUserName
        End Get
        Set(value As String)
            msUserName = value
        End Set
    End Property

    Private msUserPW As String = ""
    Public Property UserPW As String
        Get
            Return msUserPW
        End Get
        Set(value As String)
            msUserPW = value
        End Set
    End Property


    ''' <summary>
    ''' Returns the unassigned function result 0 on success, or -588. The three fields are cleared
    ''' first so no value from an earlier parse survives.
    ''' </summary>
    Public Function ParseDefaultLogin() As Integer

        On Error GoTo Procedure_Error

        Dim sSplit() As String = Nothing

        msErrorDescription = ""
        msAccountName = ""
        msUserName = ""
        msUserPW = ""

        ' Appending ",," ensures at least three elements. "" gives three empty fields. "acme"
        ' gives account "acme" with an empty user and password. "a,b,c,d" keeps a, b and c and
        ' drops d.
        sSplit = String.Concat(msDefaultLogin, ",,").Split(",")

        msAccountName = sSplit(0)
        msUserName = sSplit(1)
        msUserPW = sSplit(2)

Procedure_Exit:
        On Error Resume Next


        Exit Function
Procedure_Error:
        msErrorDescription = "Unable to parse default login: " & Err.Description
        ParseDefaultLogin = -588

        Resume Procedure_Exit


    End Function

    Public Function CreateDefaultLogin() As Integer

        On Error GoTo Procedure_Error

        Dim sText As String

        msErrorDescription = ""
        msDefaultLogin = ""

        ' Spaces are removed from all three values, including inside the password. A comma inside
        ' any value would shift the fields when the text is parsed back.
        sText = String.Concat(msAccountName, ",", msUserName, ",", msUserPW).Replace(" ", "")

        ' When all three values are empty the joined text is just ",," (length 2), so DefaultLogin
        ' becomes empty. A single-character field such as "a,," (length 3) is kept.
        If sText.Length <= 2 Then
            sText = ""
        End If

        msDefaultLogin = sText

Procedure_Exit:
        On Error Resume Next


        Exit Function
Procedure_Error:
        msErrorDescription = "Unable to create default login: " & Err.Description
        CreateDefaultLogin = -589

        Resume Procedure_Exit


    End Function


    ''' <summary>
    ''' Returns 0 with empty fields when DefaultLogin or its decrypted text is empty. Returns -552
    ''' when the text is not exactly three comma-separated parts, and -555 when the embedded time is
    ''' 15 seconds or more from now. Any raised error, such as an impossible date, returns -578.
    ''' </summary>
    Public Function ParseEncryptedDefaultLogin() As Integer


        On Error GoTo Procedure_Error

        Dim sUnencrypt As String = ""
        Dim dtToday As DateTime
        Dim iSecond As Integer
        Dim iDay As Integer, iMinute As Integer, iHour As Integer, iMonth As Integer, iYear As Integer
        Dim sSecond As String = ""
        Dim sMinute As String = ""
        Dim sHour As String = ""
        Dim sDay As String = ""
        Dim sMonth As String = ""
        Dim sYear As String = ""
        Dim iDtYear As Integer, iDtMonth As Integer, iDtDay As Integer, iDtHour As Integer, iDtMinute As Integer, iDtSecond As Integer
        Dim aUnencrypt() As String = Nothing

        msErrorDescription = ""
        msAccountName = ""
        msUserName = ""
        msUserPW = ""

        'setting will be ,,,,

        sUnencrypt = ""
        If msDefaultLogin.Length > 0 Then
            sUnencrypt = LoginCrypto.DecryptStringFromBase64String(msDefaultLogin, mkey)
        End If
        If sUnencrypt.Length > 0 Then

            aUnencrypt = sUnencrypt.Split(",")
            If aUnencrypt.GetUpperBound(0) = 2 Then

                ' Each part is laid out as two hex digits, the value, then two hex digits. Part 0
                ' carries the second and month codes, part 1 the minute and day codes, and part 2
                ' the hour and year codes. A part shorter than two characters leaves its codes
                ' empty.
                If aUnencrypt(0).Length >= 2 Then
                    sSecond = aUnencrypt(0).Substring(0, 2)
                    sMonth = aUnencrypt(0).Substring(aUnencrypt(0).Length - 2)
                End If
                If aUnencrypt(1).Length >= 2 Then
                    sMinute = aUnencrypt(1).Substring(0, 2)
                    sDay = aUnencrypt(1).Substring(aUnencrypt(1).Length - 2)
                End If
                If aUnencrypt(2).Length >= 2 Then
                    sHour = aUnencrypt(2).Substring(0, 2)
                    sYear = aUnencrypt(2).Substring(aUnencrypt(2).Length - 2)
                End If

                ' The trailing & types the hex literal as Long; for example "2F" gives 47.
                iSecond = Val("&H" & sSecond & "&")
                iMinute = Val("&H" & sMinute & "&")
                iHour = Val("&H" & sHour & "&")
                iDay = Val("&H" & sDay & "&")
                iMonth = Val("&H" & sMonth & "&")
                iYear = Val("&H" & sYear & "&")

                ' This undoes the chained offsets in reverse. Codes 2F, 40, 4E, 68, 72, 8C give
                ' second 47-2=45, iDtMinute 64-47-3=14, hour 78-64-5=9, iDtDay 104-78=26, month
                ' 114-104-7=3 and year 140+2010-114-11=2025.
                iDtSecond = iSecond - 2
                iDtMinute = iMinute - iSecond - 3
                iDtHour = iHour - iMinute - 5
                iDtDay = iDay - iHour
                iDtMonth = iMonth - iDay - 7
                iDtYear = iYear + 2010 - iMonth - 11
                ' iDtMinute carries the day of month and iDtDay the minute, matching how the
                ' encoding stores them, so they fill the day and minute positions of the
                ' constructor.
                dtToday = New DateTime(iDtYear, iDtMonth, iDtMinute, iDtHour, iDtDay, iDtSecond)

                ' The stamp must lie within 15 seconds of now in either direction, so a stored
                ' value parses only shortly after it was created.
                If Math.Abs(DateDiff(DateInterval.Second, dtToday, Now)) < 15 Then
                    ' Mid is 1-based. Starting at 3 skips the two leading code digits, and a
                    ' length of Length - 4 drops the two trailing ones.
                    msAccountName = Mid(aUnencrypt(0), 3, aUnencrypt(0).Length - 4)
                    msUserName = Mid(aUnencrypt(1), 3, aUnencrypt(1).Length - 4)
                    msUserPW = Mid(aUnencrypt(2), 3, aUnencrypt(2).Length - 4)
                Else
                    ParseEncryptedDefaultLogin = -555
                    msErrorDescription = "Unable to decrypt login settings: Encryption string is not valid."
                End If

            Else

                ParseEncryptedDefaultLogin = -552
                msErrorDescription = "Unable to decrypt login settings: Encryption string is invalid."

            End If

        End If

Procedure_Exit:
        On Error Resume Next


        Exit Function
Procedure_Error:
        msErrorDescription = "Unable to parse encrypted default login: " & Err.Description
        ParseEncryptedDefaultLogin = -578

        Resume Procedure_Exit

    End Function

    ''' <summary>
    ''' Returns 0, leaving DefaultLogin empty when all three values are empty, or -579 on a raised
    ''' error.
    ''' </summary>
    Public Function CreateEncryptedDefaultLogin() As Integer

        On Error GoTo Procedure_Error

        Dim dtToday As DateTime
        Dim iSecond As Integer
        Dim iDay As Integer, iMinute As Integer, iHour As Integer, iMonth As Integer, iYear As Integer
        Dim sSecond As String = ""
        Dim sMinute As String = ""
        Dim sHour As String = ""
        Dim sDay As String = ""
        Dim sMonth As String = ""
        Dim sYear As String = ""
        Dim sText As String = ""

        msErrorDescription = ""
        msDefaultLogin = ""

        'setting will be 00,,,00,,,00,,

        sText = String.Concat(msAccountName, ",", msUserName, ",", msUserPW).Replace(" ", "")

        If sText.Length <= 2 Then
            sText = ""
        End If

        If sText.Length > 0 Then

            dtToday = Now

            ' Each code adds the one before it. For 2025-03-14 09:26:45 the codes are iSecond 47,
            ' iMinute 14+47+3=64, iHour 9+64+5=78, iDay 26+78=104, iMonth 3+104+7=114 and iYear
            ' 15+114+11=140. Note that iMinute takes the day and iDay takes the minute.
            iSecond = dtToday.Second + 2
            iMinute = dtToday.Day + iSecond + 3
            iHour = dtToday.Hour + iMinute + 5
            iDay = dtToday.Minute + iHour
            iMonth = dtToday.Month + iDay + 7
            iYear = dtToday.Year - 2010 + iMonth + 11

            ' myRight keeps the last two hex digits, for example 47 becomes "002F" and then "2F".
            ' A code therefore round-trips only while it is 255 or less. The largest inputs give
            ' iMonth 201, which leaves iYear in range through year 2053.
            sSecond = myRight("00" & Hex(iSecond), 2)
            sMinute = myRight("00" & Hex(iMinute), 2)
            sHour = myRight("00" & Hex(iHour), 2)
            sDay = myRight("00" & Hex(iDay), 2)
            sMonth = myRight("00" & Hex(iMonth), 2)
            sYear = myRight("00" & Hex(iYear), 2)

            ' The result looks like "2F" account "72" "," "40" user "68" "," "4E" password "8C",
            ' which is the layout ParseEncryptedDefaultLogin splits apart.
            sText = String.Concat(sSecond, msAccountName, sMonth, ",", sMinute, msUserName, sDay, ",", sHour, msUserPW, sYear)
            sText = sText.Replace(" ", "")

        End If

        If sText.Length > 0 Then
            msDefaultLogin = LoginCrypto.EncryptStringToBase64String(sText, mkey)
        End If

Procedure_Exit:
        On Error Resume Next


        Exit Function
Procedure_Error:
        msErrorDescription = "Unable to create encrypted default login: " & Err.Description
        CreateEncryptedDefaultLogin = -579

        Resume Procedure_Exit


    End Function

    ''' <summary>
    ''' Returns the last i characters, the whole string when it is not longer than i, and "" when i
    ''' is zero or negative.
    ''' </summary>
    Private Function myRight(s As String, i As Integer) As String

        If i > 0 Then
            If s.Length > i Then
                Return s.Substring(s.Length - i)
            Else
                Return s
            End If
        ElseIf i <= 0 Then
            Return ""
        Else
            Return s
        End If

    End Function

End Class
End Namespace
