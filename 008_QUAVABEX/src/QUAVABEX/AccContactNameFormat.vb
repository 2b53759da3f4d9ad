' Holds a contact's seven name parts and renders them by filling angle-bracket placeholders such
' as <LAST, FIRST> with the trimmed parts, keeping the text around each placeholder.
' FormatNameFieldList supplies ready-made placeholder strings for FormatName. The constructor
' calls ClearData, so every part starts as an empty string and FormatName can trim each property
' without testing it for Nothing.
Namespace QUAVABEX
Public Class AccContactNameFormat
    Public Property Title As String
    Public Property First As String
    Public Property Middle As String
    Public Property Last As String
    Public Property Post As String
    Public Property Nickname As String
    Public Property Company As String
    Public Sub ClearData()
        Me.Title = ""
        Me.First = ""
        Me.Middle = ""
        Me.Last = ""
        Me.Post = ""
        Me.Nickname = ""
        Me.Company = ""
    End Sub
    Public Sub New()
        Me.ClearData()
    End Sub
    ''' <summary>
    ''' Each entry is a single placeholder; FormatName uppercases the text between the brackets
    ''' before matching, so the mixed case here still resolves.
    ''' </summary>
    Public Function FormatNameFieldList() As List(Of String)
        On Error Resume Next
        Dim LIST As List(Of String) = New List(Of String)
        LIST.Add("<First>")
        LIST.Add("<Full Name>")
        LIST.Add("<First Last>")
        LIST.Add("<Title Last>")
        LIST.Add("<Title First Last>")
        LIST.Add("<Title First MidInit Last>")
        LIST.Add("<First Middle Last>")
        LIST.Add("<First MidInit Last>")
        LIST.Add("<Full Name (Nick)>")
        LIST.Add("<Title First Last (Nick)>")
        LIST.Add("<First Last (Nick)>")
        LIST.Add("<First Middle Last (Nick)>")
        LIST.Add("<Last, First>")
        LIST.Add("<Last, First (Nick)>")
        LIST.Add("<Last, Title First Middle Post>")
        LIST.Add("<Last, Title First Middle Post (Nick)>")
        LIST.Add("<Last, First Middle>")
        LIST.Add("<Last, First Middle (Nick)>")
        LIST.Add("<Nick>")
        LIST.Add("<Last>")
        LIST.Add("<Company>")
        Return LIST
    End Function
    Public Function FormatName(Optional ByVal sNameFormat As String = "<FULL NAME>", Optional ByVal bForceTitle As Boolean = True) As String
        '
        ' Format name from database values to name format
        ' sNameFormat look like e.g. "<LAST, TITLE FIRST MIDDLE>"
        ' like "<FIRST LAST (NICK)>"
        ' literal non-token items (e.g. ", ") are not removed.
        '
        Dim s As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim L As Integer
        Dim X As Integer
        Dim bAgain As Boolean
        Dim sTitle As String = ""
        Dim sFirst As String = ""
        Dim sMiddle As String = ""
        Dim sLast As String = ""
        Dim sPost As String = ""
        Dim sCompany As String = ""
        Dim sNick As String = ""
        Dim sInit As String = ""
        Dim sNameTokens() As String = Nothing
        Dim sNameValue() As String = Nothing
        Dim startPosition() As Integer = Nothing
        Dim iCount As Integer
        Dim iLen() As Integer = Nothing

        s = ""
        L = 0
        Dim IsInitialized As Boolean = False

        ' A blank format falls back to the full name; a format with no '<', or a '<' with no later
        ' '>', is returned unchanged.
        If String.IsNullOrWhiteSpace(sNameFormat) Then sNameFormat = "<FULL NAME>"
        ' Each pass replaces one placeholder, and X caps the work at ten passes. The next search
        ' restarts where the inserted text begins, so a '<' inside an inserted value would be
        ' processed too.
        Do While X < 10
            L = sNameFormat.IndexOf("<"c, L)
            If L < 0 Then Exit Do
            i = sNameFormat.IndexOf(">"c, L)
            If i < 0 Then Exit Do
            X += 1
            ' The bracket text is uppercased for matching, so any unrecognised words come back
            ' uppercase; an unknown placeholder such as <FOO> yields FOO.
            s = sNameFormat.Substring(L + 1, (i - L - 1)).ToUpper
            If Not IsInitialized Then
                sTitle = Me.Title.Trim
                sFirst = Me.First.Trim
                sMiddle = Me.Middle.Trim
                sLast = Me.Last.Trim
                sPost = Me.Post.Trim
                sCompany = Me.Company.Trim
                sNick = Me.Nickname.Trim
                If sMiddle.Length > 0 Then
                    sInit = sMiddle.Chars(0) & "."
                Else
                    sInit = ""
                End If
                iCount = 10
                ReDim sNameTokens(iCount)
                sNameTokens(0) = "TITLE"
                sNameTokens(1) = "FIRST"
                sNameTokens(2) = "MIDDLE"
                sNameTokens(3) = "LAST"
                sNameTokens(4) = "POST"
                sNameTokens(5) = "FULL NAME"
                sNameTokens(6) = "COMPANY"
                sNameTokens(7) = "NICK"
                sNameTokens(8) = "MIDINIT"
                sNameTokens(9) = "SURNAME"
                sNameTokens(10) = "FULLNAME"
                ReDim sNameValue(iCount)
                sNameValue(0) = sTitle
                sNameValue(1) = sFirst
                sNameValue(2) = sMiddle
                sNameValue(3) = sLast
                sNameValue(4) = sPost
                'sNameValue(5) will be filled in below
                sNameValue(6) = sCompany
                sNameValue(7) = sNick
                sNameValue(8) = sInit
                sNameValue(9) = sLast
                ' With bForceTitle False and a suffix present, the full name drops the title. A
                ' suffix is always appended after a comma: Dr, Ann, Beth, Cole, Jr gives "Dr Ann
                ' Beth Cole, Jr" when the title is forced.
                If Not bForceTitle AndAlso sPost.Length > 0 Then
                    sNameValue(5) = ((sFirst & " " & sMiddle).Trim & " " & sLast).Trim
                Else
                    sNameValue(5) = (((sTitle & " " & sFirst).Trim & " " & sMiddle).Trim & " " & sLast).Trim
                End If
                If sPost.Length > 0 Then
                    sNameValue(5) = sNameValue(5) & ", " & sPost
                End If
                sNameValue(10) = sNameValue(5)
                ' NICK falls back to the first name, then to title plus last name.
                If sNameValue(7).Length = 0 Then sNameValue(7) = sFirst
                If sNameValue(7).Length = 0 Then sNameValue(7) = Trim(sTitle & " " & sLast)
                ReDim startPosition(iCount)
                For k = 0 To iCount
                    ' startPosition actually holds each token's length, which is used to cut the
                    ' token out and to shift later positions.
                    startPosition(k) = sNameTokens(k).Length
                Next k
            End If
            ReDim iLen(iCount)
            For k = 0 To iCount
                ' iLen holds each token's first position in this placeholder, or -1. Positions are
                ' found before any replacement, so inserted values are never searched for tokens.
                iLen(k) = s.IndexOf(sNameTokens(k))
            Next k
            ' When titles are not forced and a suffix exists, TITLE is blanked unless POST stands
            ' at the very start of the placeholder.
            If Not bForceTitle AndAlso sPost.Length > 0 AndAlso iLen(4) <> 0 Then
                sNameValue(0) = ""
            Else
                sNameValue(0) = sTitle
            End If
            ' Tokens are replaced in table order, one occurrence each, and later tokens lying
            ' further right shift by the value length minus the token length. Example: LAST, FIRST
            ' MIDINIT with Cole/Ann/Beth. FIRST at 6 becomes Ann, moving MIDINIT from 12 to 10.
            ' LAST at 0 becomes Cole, which leaves MIDINIT at 10. MIDINIT then yields "Cole, Ann
            ' B."
            For k = 0 To iCount
                If iLen(k) >= 0 Then
                    s = s.Substring(0, iLen(k)) & sNameValue(k) & s.Substring(iLen(k) + startPosition(k))
                    For j = k + 1 To iCount
                        If iLen(k) < iLen(j) Then
                            iLen(j) = iLen(j) - startPosition(k) + sNameValue(k).Length
                        End If
                    Next j
                End If
            Next k
            s = s.Trim
            ' An empty leading part leaves a stray comma: with no last name, LAST, FIRST becomes
            ' ", Ann", which is cut to "Ann".
            If s.StartsWith(",") Then s = s.Substring(1).TrimStart
            bAgain = False
            ' Repeats until no double space, " , " or ",," remains, since one replacement can
            ' expose another when several parts are empty.
            While Not bAgain
                bAgain = True
                If s.Contains("  ") Then
                    bAgain = False
                    s = s.Replace("  ", " ")
                End If
                If s.Contains(" , ") Then
                    bAgain = False
                    s = s.Replace(" , ", ", ")
                End If
                If s.Contains(",,") Then
                    bAgain = False
                    s = s.Replace(",,", ",")
                End If
            End While
            sNameFormat = sNameFormat.Substring(0, L) & s & sNameFormat.Substring(i + 1)
        Loop
        Return sNameFormat
    End Function
End Class
End Namespace
