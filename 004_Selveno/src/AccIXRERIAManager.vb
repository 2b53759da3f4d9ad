' Connects the active desktop window with a separate phone book program. It drives that program
' through text commands sent by a client object, and it uses copy keystrokes, the clipboard and
' typed keystrokes on the desktop side. ToolBarAction is the entry point. Search actions copy the
' highlighted text and turn it into a search criterion. Get-contact actions wait for a click on
' the phone book's button pad and then type or copy the chosen contact data back. Send actions
' split copied text into lines, give each line a one-letter class, store the result in the
' class-level name, address, phone, email, web and notes fields, and then write those fields into
' an existing or new phone book entry.
Imports System.IO
Imports System.Windows.Forms
''' <summary>
''' One instance holds one working contact at a time. ActiveApp supplies the owner and active window
''' titles that ToolBarAction, myGetEntry, SendInfo and myShowScripts capture, so that focus can be
''' handed back to that window when an action ends.
''' </summary>
Public Class AccIXRERIAManager

    ''' <summary>
    ''' Passed as the GUID argument of SendMessageNoWait by both the phone book and calendar message
    ''' senders.
    ''' </summary>
    Private Const accNullGUID = "{00000000-0000-0000-0000-000000000000}"

    Private mActiveApp As clsActiveApp

    'Enum for all available return methods
    Private Const GE_NAMEADDR1 As Integer = 0
    Private Const GE_NAMEADDR1PHONE As Integer = 1
    Private Const GE_NAMEADDR2 As Integer = 2
    Private Const GE_NAMEADDR2PHONE As Integer = 3
    Private Const GE_EMAIL As Integer = 4
    Private Const GE_PHONE As Integer = 5
    Private Const GE_FAX As Integer = 6
    Private Const GE_NAME As Integer = 7
    Private Const GE_COMP As Integer = 8
    ''' <summary>
    ''' GE_ALL has no Case of its own in myGetEntry, so it falls into the Case Else branch together
    ''' with any other unlisted value. There the whole entry, or a parameterised selection, is read
    ''' into the class fields instead of being typed.
    ''' </summary>
    Private Const GE_ALL As Integer = 9
    Private Const GE_WEB As Integer = 10

    ''' <summary>
    ''' Send options. SI_ANY lets LinesToData classify every line. SI_NAME through SI_COMPNAME force
    ''' the class of the first one or two lines. SI_EMAIL, SI_WEB and SI_NOTES bypass
    ''' classification. SI_CLIPBOARD reads the clipboard as it is, without sending a copy keystroke,
    ''' and is then treated as SI_ANY.
    ''' </summary>
    Private Const SI_ANY As Integer = 0
    Private Const SI_NAME As Integer = 1
    Private Const SI_COMP As Integer = 2
    Private Const SI_NAMECOMP As Integer = 3
    Private Const SI_COMPNAME As Integer = 4
    Private Const SI_EMAIL As Integer = 5
    Private Const SI_NOTES As Integer = 6
    Private Const SI_CLIPBOARD As Integer = 7
    Private Const SI_WEB As Integer = 8


    'Personal Info
    Public gName As AccIXRERIAContact.NameType

    ''' <summary>
    ''' ClearData sizes each collection to its _MAX. The matching count field tells how many leading
    ''' slots hold data, and the fetch and parse code keeps each count within these limits.
    ''' </summary>
    Private Const ADDR_MAX As Integer = 10
    Public gAddrNum As Integer
    Public gAddr() As AccIXRERIAContact.AddrType

    Private Const PHONES_MAX As Integer = 10
    Private gPhoneNum As Integer
    Private gPhone() As AccIXRERIAContact.PhoneType
    ''' <summary>
    ''' One-based phone book indices of the first fax phone and the first non-fax phone, as reported
    ''' by the phone book. myGetPhones reads both before every fetch and uses them as the starting
    ''' points of its chain walks.
    ''' </summary>
    Private gPhoneFirstFax As Integer
    Private gPhoneFirstNoFax As Integer

    Private Const EMAIL_MAX As Integer = 10
    Private gEmailNum As Integer
    Private gEmail() As AccIXRERIAContact.EmailType

    Private Const WEB_MAX As Integer = 10
    Private gWebNum As Integer
    Private gWeb() As AccIXRERIAContact.WebType

    'Notes
    Private gNotesPublic As String

    ''' <summary>
    ''' Calls ClearData so that every array is allocated and every slot holds a fresh structure
    ''' before any parse or fetch indexes into it.
    ''' </summary>
    Public Sub New()
        ClearData()
    End Sub

    ''' <summary>
    ''' Resets the working contact. The name becomes a new NameType, every count returns to zero,
    ''' every array is re-created at its full _MAX length with new empty entries, and the notes are
    ''' emptied. LinesToData and myGetSelectedData call this first so that nothing from an earlier
    ''' action is written out again.
    ''' </summary>
    Private Sub ClearData()
        On Error Resume Next

        gName = New AccIXRERIAContact.NameType
        gAddrNum = 0
        ReDim gAddr(ADDR_MAX - 1)
        For i As Integer = 0 To (ADDR_MAX - 1)
            gAddr(i) = New AccIXRERIAContact.AddrType
        Next

        gPhoneNum = 0
        ReDim gPhone(PHONES_MAX - 1)
        For i As Integer = 0 To (PHONES_MAX - 1)
            gPhone(i) = New AccIXRERIAContact.PhoneType
        Next
        gPhoneFirstFax = 0
        gPhoneFirstNoFax = 0

        gEmailNum = 0
        ReDim gEmail(EMAIL_MAX - 1)
        For i As Integer = 0 To (EMAIL_MAX - 1)
            gEmail(i) = New AccIXRERIAContact.EmailType
        Next

        gWebNum = 0
        ReDim gWeb(WEB_MAX - 1)
        For i As Integer = 0 To (WEB_MAX - 1)
            gWeb(i) = New AccIXRERIAContact.WebType
        Next

        gNotesPublic = ""
    End Sub

    Public Property ActiveApp() As clsActiveApp
        Get
            Return mActiveApp
        End Get
        Set(Value As clsActiveApp)
            mActiveApp = Value
        End Set
    End Property

    ''' <summary>
    ''' Removes periods, commas and hyphens and converts the line to upper case, so the keyword
    ''' tables, which are upper case and unpunctuated, can match. For example, "Acme Co., Inc."
    ''' becomes "ACME CO INC".
    ''' </summary>
    Private Function AlphaLine(ByVal sLine As String) As String
        On Error Resume Next

        Return sLine.Replace(".", "").Replace(",", "").Replace("-", "").ToUpper
    End Function
    ''' <summary>
    ''' True only when the address slot at index i has an empty city, state and zip. LinesToData
    ''' uses this to decide whether a city, state and zip line can fill the current address or must
    ''' open a new slot.
    ''' </summary>
    Private Function bBlankCSZ(ByVal i As Integer) As Boolean
        On Error Resume Next

        If gAddr(i).City.Length > 0 Then
            bBlankCSZ = False
        ElseIf gAddr(i).State.Length > 0 Then
            bBlankCSZ = False
        ElseIf gAddr(i).Zip.Length > 0 Then
            bBlankCSZ = False
        Else
            bBlankCSZ = True
        End If
    End Function
    ''' <summary>
    ''' Same test as bBlankCSZ, but for the zip only. A postal-code line reuses the current slot
    ''' only while that slot's zip is empty.
    ''' </summary>
    Private Function bBlankZip(ByVal i As Integer) As Boolean
        On Error Resume Next

        If gAddr(i).Zip.Length > 0 Then
            bBlankZip = False
        Else
            bBlankZip = True
        End If
    End Function
    ''' <summary>
    ''' Class A needs a mask not starting with a digit (a leading number is a street) plus the
    ''' A#A#A# pattern, with or without the middle space.
    ''' </summary>
    Private Function bCheckCanadaCSZ(ByVal sMaskLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        Dim bFound As Boolean = False

        If Not sMaskLine.StartsWith("#") Then
            ' Worked example: "Toronto ON M5V2T6" masks to "AAAAAAA AA A#A#A#", which contains
            ' A#A#A#, so the line gets class A. The mask is built from the original line, not from
            ' its alpha form.
            If sMaskLine.Contains("A#A#A#") Then
                bFound = True
            ElseIf sMaskLine.Contains("A#A #A#") Then
                bFound = True
            End If
        End If

        If bFound Then sClass = "A"

        bCheckCanadaCSZ = bFound
    End Function
    ''' <summary>
    ''' Class Z means a line that, once trimmed, is nothing but a postal code. For example, "M5V
    ''' 2T6" masks to "A#A #A#". Any other text on the line makes this test fail.
    ''' </summary>
    Private Function bCheckCanadaZip(ByVal sMaskLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        Dim bFound As Boolean = False

        If sMaskLine.Trim = "A#A#A#" Then
            bFound = True
        ElseIf sMaskLine.Trim = "A#A #A#" Then
            bFound = True
        End If

        If bFound Then sClass = "Z"

        bCheckCanadaZip = bFound
    End Function
    ''' <summary>
    ''' Class C when the alpha line ends in a short corporate suffix preceded by a space, or
    ''' contains a long corporate word anywhere. The leading space keeps "DISCO" from matching "
    ''' CO", while "ACME INC" ends with " INC" and matches.
    ''' </summary>
    Private Function bCheckCompany1(ByVal sLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        Dim bFound As Boolean = False
        Dim x As Integer

        Dim sEnds(7) As String
        sEnds(0) = " INC"
        sEnds(1) = " CORP"
        sEnds(2) = " LTD"
        sEnds(3) = " LIMITED"
        sEnds(4) = " ASSOC"
        sEnds(5) = " CO"
        sEnds(6) = " PA"
        sEnds(7) = " LLP"

        For x = 0 To 7
            If sLine.EndsWith(sEnds(x)) Then
                bFound = True
                Exit For
            End If
        Next x

        ' The same array is reused for the second list. Only indices 0 to 4 are read here, so
        ' slots 5 to 7 still hold suffixes from the first list but are not checked in this loop.
        If Not bFound Then
            sEnds(0) = "INCORPORATED"
            sEnds(1) = "CORPORATION"
            sEnds(2) = "ASSOCIATES"
            sEnds(3) = "COMPANY"
            sEnds(4) = "INTERNATIONAL"

            For x = 0 To 4
                If sLine.Contains(sEnds(x)) Then
                    bFound = True
                    Exit For
                End If
            Next x
        End If

        If bFound Then sClass = "C"

        bCheckCompany1 = bFound
    End Function
    ''' <summary>
    ''' Weaker company tests that give class 2, which LinesToData later turns into C unless a
    ''' neighbouring line is already C. The tests run in this order: word fragments followed by a
    ''' space, or joining words; the same fragments at the end of the line; a leading THE; and
    ''' finally a word count.
    ''' </summary>
    Private Function bCheckCompany2(ByVal sLine As String, ByVal sMaskLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        Dim bFound As Boolean = False
        Dim x As Integer

        Dim sCheck(20) As String
        sCheck(0) = "'S "
        sCheck(1) = "TION "
        sCheck(2) = "TIONS "
        sCheck(3) = "MENT "
        sCheck(4) = "MENTS "
        sCheck(5) = "IES "
        sCheck(6) = " THE "
        sCheck(7) = " AT "
        sCheck(8) = " OF "
        sCheck(9) = " AND "
        sCheck(10) = "&"
        For x = 0 To 10
            If sLine.Contains(sCheck(x)) Then
                bFound = True
                Exit For
            End If
        Next x

        If Not bFound Then
            sCheck(0) = "'S"
            sCheck(1) = "TION"
            sCheck(2) = "TIONS"
            sCheck(3) = "MENT"
            sCheck(4) = "MENTS"
            sCheck(5) = "IES"
            For x = 0 To 5
                If sLine.EndsWith(sCheck(x)) Then
                    bFound = True
                    Exit For
                End If
            Next x
        End If

        If Not bFound Then
            If sLine.StartsWith("THE ") Then bFound = True
        End If

        ' The word-count test applies only to digit-free lines. Four or more words qualify. Three
        ' words qualify unless the mask shows a one-letter word between spaces. For example, "BLUE
        ' SKY TRAVEL" qualifies with three words.
        If Not bFound Then
            If Not sMaskLine.Contains("#") Then
                x = CountWords(sLine)
                If x >= 4 Then
                    bFound = True
                ElseIf x = 3 Then
                    bFound = True
                    If sMaskLine.Contains(" A ") Then
                        bFound = False
                    ElseIf sMaskLine.Contains(" VON ") Then
                        bFound = False
                    ElseIf sMaskLine.Contains(" VAN ") Then
                        bFound = False
                    End If
                End If
            End If
        End If

        If bFound Then sClass = "2"

        bCheckCompany2 = bFound
    End Function
    ''' <summary>
    ''' A one-word line is provisionally class 3. LinesToData makes it C, or makes it ? when a
    ''' neighbouring line is already C.
    ''' </summary>
    Private Function bCheckCompany3(ByVal sLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        Dim bFound As Boolean = False

        If CountWords(sLine) = 1 Then
            sClass = "3"
            bFound = True
        Else
            bFound = False
        End If

        bCheckCompany3 = bFound
    End Function
    ''' <summary>
    ''' Class Y for a few exact country spellings of the alpha line. Periods are stripped first, so
    ''' "U.S.A." arrives here as "USA" and "U. S. A." arrives as "U S A".
    ''' </summary>
    Private Function bCheckCountry(ByVal sLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        Dim bFound As Boolean = False

        If sLine = "CANADA" Then
            sClass = "Y"
            bFound = True
        ElseIf sLine = "USA" Then
            sClass = "Y"
            bFound = True
        ElseIf sLine = "U S A" Then
            sClass = "Y"
            bFound = True
        ElseIf sLine.StartsWith("UNITED STATES") Then
            sClass = "Y"
            bFound = True
        Else
            bFound = False
        End If

        bCheckCountry = bFound
    End Function
    ''' <summary>
    ''' Class U for a US city, state and zip line: the mask must contain a run of five digits and
    ''' must not start with a digit. A "BOX " that ends four or five characters before those digits
    ''' rejects the line. For example, "PO BOX 12345" has BOX at 3 and digits at 7 and is refused,
    ''' while "Austin, TX 78701" passes.
    ''' </summary>
    Private Function bCheckCSZ(ByVal sLine As String, ByVal sMaskLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        Dim bFound As Boolean = False
        Dim x As Integer
        Dim y As Integer

        If Not sMaskLine.StartsWith("#") Then
            x = sMaskLine.IndexOf("#####")
            If x >= 0 Then
                y = sLine.IndexOf("BOX ")
                If y < 0 Then
                    bFound = True
                Else
                    If (y <> x - 5) And (y <> x - 4) Then
                        bFound = True
                    End If
                End If
            End If
        End If

        If bFound Then sClass = "U"

        bCheckCSZ = bFound
    End Function
    ''' <summary>
    ''' Fills the caller's array with title prefixes, each ending in a space, and returns how many
    ''' there are. Compound titles come before their one-word starts, so the first-match loops in
    ''' bCheckName1 and ParseName take "MR AND MRS " before "MR ".
    ''' </summary>
    Private Function SetTitleList(ByRef sTitle() As String) As Integer
        On Error GoTo L1
        Dim lMax As Integer

        lMax = 22
        ReDim sTitle(lMax - 1)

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

' If filling fails, the count drops to zero, so callers loop over nothing instead of over a partly
' filled array.
L0:
        On Error Resume Next
        SetTitleList = lMax
        Exit Function

L1:
        lMax = 0
        Resume L0
    End Function
    ''' <summary>
    ''' Suffix list with leading spaces, matched with EndsWith against the alpha line. For example,
    ''' "JOHN SMITH JR" ends with " JR". The count is zero if filling fails.
    ''' </summary>
    Private Function SetPostList(ByRef sPost() As String) As Integer
        On Error GoTo L1
        Dim lMax As Integer

        lMax = 13
        ReDim sPost(lMax - 1)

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

L0:
        On Error Resume Next
        SetPostList = lMax
        Exit Function

L1:
        lMax = 0
        Resume L0
    End Function
    ''' <summary>
    ''' Class N when the alpha line starts with a known title or ends with a known suffix. Because
    ''' periods are stripped first, "Dr. Jane Doe" arrives as "DR JANE DOE" and matches "DR ".
    ''' </summary>
    Private Function bCheckName1(ByVal sLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        Dim x As Integer

        Dim bFound As Boolean = False

        Dim sTitle() As String = Nothing
        Dim lTitleMax As Integer = SetTitleList(sTitle)
        For x = 0 To lTitleMax - 1
            If sLine.StartsWith(sTitle(x)) Then
                bFound = True
                Exit For
            End If
        Next x

        If Not bFound Then
            Dim sPost() As String = Nothing
            Dim lPostMax As Integer = SetPostList(sPost)
            For x = 0 To lPostMax - 1
                If sLine.EndsWith(sPost(x)) Then
                    bFound = True
                    Exit For
                End If
            Next x
        End If

        If bFound Then sClass = "N"

        bCheckName1 = bFound
    End Function
    ''' <summary>
    ''' Counts one-letter words in a digit-free mask: each " A. " and " A ", plus a leading "A. " or
    ''' "A ". Exactly one such word gives class M, a possible name with an initial. "John Q. Public"
    ''' masks to "AAAA A. AAAAAA" and counts one.
    ''' </summary>
    Private Function bCheckName2(ByVal sMaskLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        Dim bFound As Boolean = False
        Dim x As Integer
        Dim y As Integer

        If Not sMaskLine.Contains("#") Then
            x = 0
            y = sMaskLine.IndexOf(" A. ")
            Do While y >= 0
                x += 1
                y = sMaskLine.IndexOf(" A. ", y + 1)
            Loop
            y = sMaskLine.IndexOf(" A ")
            Do While y >= 0
                x += 1
                y = sMaskLine.IndexOf(" A ", y + 1)
            Loop
            If sMaskLine.StartsWith("A. ") Then
                x += 1
            ElseIf sMaskLine.StartsWith("A ") Then
                x += 1
            End If

            If x = 1 Then bFound = True
        End If

        If bFound Then sClass = "M"

        bCheckName2 = bFound
    End Function
    ''' <summary>
    ''' Class P when a listed job word appears as a whole word in a digit-free line. The character
    ''' before it must be a space or the line start, and the character after it must be a space or
    ''' the line end. "SALES MANAGER" matches and "MANAGERIAL" does not. Only the first occurrence
    ''' of each word is examined.
    ''' </summary>
    Private Function bCheckPosition(ByVal sLine As String, ByVal sMaskLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        Dim bFound As Boolean = False
        Dim sCheck(18) As String
        Dim x As Integer
        Dim y As Integer

        If Not sMaskLine.Contains("#") Then
            sCheck(0) = "ADMINISTRATOR"
            sCheck(1) = "ANALYST"
            sCheck(2) = "ASSISTANT"
            sCheck(3) = "ATTORNEY"
            sCheck(4) = "CEO"
            sCheck(5) = "CFO"
            sCheck(6) = "CHAIRMAN"
            sCheck(7) = "CONSULTANT"
            sCheck(8) = "COORDINATOR"
            sCheck(9) = "DIRECTOR"
            sCheck(10) = "ENGINEER"
            sCheck(11) = "MANAGER"
            sCheck(12) = "OFFICER"
            sCheck(13) = "OWNER"
            sCheck(14) = "PARTNER"
            sCheck(15) = "PRESIDENT"
            sCheck(16) = "REPRESENTATIVE"
            sCheck(17) = "SECRETARY"
            sCheck(18) = "SUPERVISOR"

            For x = 0 To 18
                y = sLine.IndexOf(sCheck(x))
                If y >= 0 Then
                    bFound = True
                    If y > 0 Then
                        If sLine(y - 1) <> " " Then bFound = False
                    End If
                    If (y + sCheck(x).Length) < sLine.Length Then
                        If sLine(y + sCheck(x).Length) <> " " Then bFound = False
                    End If
                    If bFound Then Exit For
                End If
            Next x
        End If

        If bFound Then sClass = "P"

        bCheckPosition = bFound
    End Function
    ''' <summary>
    ''' Street detection in four passes, giving class S. The passes check road words anywhere,
    ''' street types at the line end, suite or apartment prefixes at the start, and, only when the
    ''' mask starts with a digit, street or unit words inside the line. "123 MAIN ST APT 4" fails
    ''' the end test and is caught by " ST " in the last pass.
    ''' </summary>
    Private Function bCheckStreet1(ByVal sLine As String, ByVal sMaskLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        Dim bFound As Boolean = False
        Dim sCheck(30) As String
        Dim x As Integer

        sCheck(0) = "BOULEVARD"
        sCheck(1) = "HIGHWAY"
        sCheck(2) = "JUNCTION"
        sCheck(3) = "PARKWAY"
        For x = 0 To 3
            If sLine.Contains(sCheck(x)) Then
                bFound = True
                Exit For
            End If
        Next x

        If Not bFound Then
            sCheck(0) = " ST"
            sCheck(1) = " STREET"
            sCheck(2) = " AVE"
            sCheck(3) = " AVENUE"
            sCheck(4) = " PL"
            sCheck(5) = " PLACE"
            sCheck(6) = " LN"
            sCheck(7) = " LANE"
            sCheck(8) = " CT"
            sCheck(9) = " COURT"
            sCheck(10) = " BLVD"
            sCheck(11) = " CIR"
            sCheck(12) = " CIRCLE"
            sCheck(13) = " DR"
            sCheck(14) = " DRIVE"
            sCheck(15) = " HWY"
            sCheck(16) = " JCT"
            sCheck(17) = " PKY"
            sCheck(18) = " RD"
            sCheck(19) = " ROAD"
            sCheck(20) = " TER"
            sCheck(21) = " TERR"
            sCheck(22) = " TERRACE"

            For x = 0 To 22
                If sLine.EndsWith(sCheck(x)) Then
                    bFound = True
                    Exit For
                End If
            Next x
        End If

        If Not bFound Then
            sCheck(0) = "STE "
            sCheck(1) = "SUITE "
            sCheck(2) = "APT "

            For x = 0 To 2
                If sLine.StartsWith(sCheck(x)) Then
                    bFound = True
                    Exit For
                End If
            Next x
        End If

        If Not bFound Then
            If sMaskLine.StartsWith("#") Then
                sCheck(0) = " ST "
                sCheck(1) = " STREET "
                sCheck(2) = " AVE "
                sCheck(3) = " AVENUE "
                sCheck(4) = " PL "
                sCheck(5) = " PLACE "
                sCheck(6) = " LN "
                sCheck(7) = " LANE "
                sCheck(8) = " CT "
                sCheck(9) = " COURT "
                sCheck(10) = " BLVD "
                sCheck(11) = " CIR "
                sCheck(12) = " CIRCLE "
                sCheck(13) = " DR "
                sCheck(14) = " DRIVE "
                sCheck(15) = " HWY "
                sCheck(16) = " JCT "
                sCheck(17) = " PKY "
                sCheck(18) = " RD "
                sCheck(19) = " ROAD "
                sCheck(20) = " TER "
                sCheck(21) = " TERR "
                sCheck(22) = " TERRACE "
                sCheck(23) = " STE "
                sCheck(24) = " SUITE "
                sCheck(25) = " APT "

                For x = 0 To 25
                    If sLine.Contains(sCheck(x)) Then
                        bFound = True
                        Exit For
                    End If
                Next x
            End If
        End If

        If bFound Then sClass = "S"

        bCheckStreet1 = bFound
    End Function
    ''' <summary>
    ''' Last-resort street rule: any line still unclassified that begins with a digit becomes class
    ''' S.
    ''' </summary>
    Private Function bCheckStreet2(ByVal sMaskLine As String, ByRef sClass As String) As Boolean
        On Error Resume Next

        If sMaskLine.StartsWith("#") Then
            sClass = "S"
            Return True
        End If

        Return False
    End Function
    ''' <summary>
    ''' Counts the non-empty pieces after splitting on single spaces, so runs of spaces add no
    ''' words. "A  B" splits into "A", "" and "B" and counts 2. An empty line gives 0.
    ''' </summary>
    Private Function CountWords(ByVal sLine As String) As Integer
        On Error Resume Next

        Dim sBreak() As String
        Dim x As Integer

        If sLine.Length > 0 Then
            sBreak = sLine.Split(New Char() {" "c})
            For x = 0 To sBreak.Length - 1
                If sBreak(x).Length > 0 Then CountWords += 1
            Next x
        End If
    End Function
    ''' <summary>
    ''' Splits on spaces and moves the non-empty words to the front of the array in place, returning
    ''' how many there are. For "JOHN  SMITH" the split gives "JOHN", "" and "SMITH"; SMITH moves to
    ''' index 1, index 2 is blanked, and the result is 2. Every position at or after the returned
    ''' count ends up empty.
    ''' </summary>
    Private Function ParseWords(ByVal sLine As String, ByRef sArray() As String) As Integer
        On Error Resume Next

        Dim i As Integer
        Dim j As Integer

        If sLine.Length > 0 Then
            sArray = sLine.Split(New Char() {" "c})
            For i = 0 To sArray.Length - 1
                If sArray(i).Length > 0 Then
                    ParseWords += 1
                    If j < i Then
                        sArray(j) = sArray(i)
                        sArray(i) = ""
                    End If
                    j += 1
                End If
            Next i
        End If
    End Function
    ''' <summary>
    ''' Shows the text in the program's own message form. Messages longer than 100 characters
    ''' request the larger layout, and the dialog opens only when SetupForm returns 0.
    ''' </summary>
    Private Sub csMsgBox(ByVal msg As String)
        'Display a message
        On Error Resume Next

        Using f As New frmMessage
            If msg.Length > 100 Then f.DoubleSize()
            If f.SetupForm(Application.ProductName, msg, True, False, False, 20000) = 0 Then f.ShowDialog()
        End Using
    End Sub
    ''' <summary>
    ''' Lets the user pick one email entry in a list dialog. It returns -1 with an empty selection
    ''' unless the dialog's bSend flag is set; in that case SaveSettings supplies both the return
    ''' value and the chosen text. myGetEmail must have filled gEmail first. Focus is handed back to
    ''' the phone book once the dialog is disposed.
    ''' </summary>
    Private Function myDisplayEmail(ByRef sSelection As String) As Integer
        On Error Resume Next

        Dim bVal As Boolean

        sSelection = ""
        myDisplayEmail = -1

        Using fD As New frmListItems
            With fD
                Call .SetupEmail(gEmail, gEmailNum)
                .ShowDialog()
                If .bSend Then myDisplayEmail = .SaveSettings(sSelection)
                Call .Close()
            End With
        End Using

        Call SwitchToPB()
    End Function
    ''' <summary>
    ''' Web counterpart of myDisplayEmail. It reads gWeb as filled by myGetWeb and also returns -1
    ''' when nothing is sent.
    ''' </summary>
    Private Function myDisplayWeb(ByRef sSelection As String) As Integer
        On Error Resume Next

        Dim bVal As Boolean

        sSelection = ""
        myDisplayWeb = -1

        Using fD As New frmListItems
            With fD
                Call .SetupWeb(gWeb, gWebNum)
                .ShowDialog()
                If .bSend Then myDisplayWeb = .SaveSettings(sSelection)
                Call .Close()
            End With
        End Using

        Call SwitchToPB()
    End Function
    ''' <summary>
    ''' Phone counterpart of myDisplayEmail. lPhoneType is passed on to the dialog; myGetEntry
    ''' passes 0 for all phones and 2 for fax numbers, matching the PType it gave myGetPhones.
    ''' </summary>
    Private Function myDisplayPhones(ByRef sSelection As String, ByVal lPhoneType As Integer) As Integer
        On Error Resume Next

        Dim bVal As Boolean

        sSelection = ""
        myDisplayPhones = -1

        Using fD As New frmListItems
            With fD
                Call .SetupPhone(gPhone, gPhoneNum, lPhoneType)
                .ShowDialog()
                If .bSend Then myDisplayPhones = .SaveSettings(sSelection)
                Call .Close()
            End With
        End Using

        Call SwitchToPB()
    End Function
    ''' <summary>
    ''' Reads the loaded entry's address count and copies addresses into gAddr, returning how many
    ''' were stored. With lIndexToGet above zero, only that address is stored, into slot 1, and only
    ''' if it exists. With zero, addresses 1 to count are copied, capped at ADDR_MAX, so 12
    ''' addresses store 10. gAddrNum is reset first, so a failed count query leaves zero.
    ''' </summary>
    Private Function myGetAddress(Optional ByVal lIndexToGet As Integer = 0) As Integer
        On Error Resume Next

        Dim sAns As String
        Dim lNum As Integer
        Dim i As Integer

        sAns = ""

        gAddrNum = 0

        If ExecuteAPIToPBCleanResult("GETADDRESS", sAns) = 0 Then
            lNum = Val(sAns)
            If lNum > 0 Then
                If lIndexToGet > 0 Then
                    If lIndexToGet <= lNum Then
                        gAddrNum = 1
                        Call myGrabAddress(lIndexToGet, 1)
                    End If
                Else
                    gAddrNum = lNum
                    If gAddrNum > ADDR_MAX Then gAddrNum = ADDR_MAX
                    For i = 1 To gAddrNum
                        Call myGrabAddress(i, i)
                    Next i
                End If
            End If
        End If

        myGetAddress = gAddrNum
    End Function
    ''' <summary>
    ''' Reads ten address fields for the one-based phone book index lIndexToGet and writes them into
    ''' slot lIndexToSave - 1. Each command is sent only while every earlier one returned 0, so a
    ''' failure leaves the remaining fields unchanged, and its status is returned.
    ''' </summary>
    Private Function myGrabAddress(ByVal lIndexToGet As Integer, ByVal lIndexToSave As Integer) As Integer
        On Error Resume Next

        Dim lStatus As Integer

        Dim sCmd As String
        Dim sIndex As String
        Dim sAns As String

        lStatus = 0
        sCmd = ""
        sIndex = ""
        sAns = ""

        sCmd = "GETADDRESS "
        sIndex = lIndexToGet.ToString

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "TYPE " & sIndex, sAns)
        If lStatus = 0 Then gAddr(lIndexToSave - 1).AType = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "POS " & sIndex, sAns)
        If lStatus = 0 Then gAddr(lIndexToSave - 1).Position = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "COMPANY " & sIndex, sAns)
        If lStatus = 0 Then gAddr(lIndexToSave - 1).Company = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "DEPT " & sIndex, sAns)
        If lStatus = 0 Then gAddr(lIndexToSave - 1).Dept = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "STREET1 " & sIndex, sAns)
        If lStatus = 0 Then gAddr(lIndexToSave - 1).Street1 = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "STREET2 " & sIndex, sAns)
        If lStatus = 0 Then gAddr(lIndexToSave - 1).Street2 = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "CITY " & sIndex, sAns)
        If lStatus = 0 Then gAddr(lIndexToSave - 1).City = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "STATE " & sIndex, sAns)
        If lStatus = 0 Then gAddr(lIndexToSave - 1).State = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "ZIP " & sIndex, sAns)
        If lStatus = 0 Then gAddr(lIndexToSave - 1).Zip = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "COUNTRY " & sIndex, sAns)
        If lStatus = 0 Then gAddr(lIndexToSave - 1).Country = sAns.Trim

        myGrabAddress = lStatus
    End Function
    ''' <summary>
    ''' Fills gPhone according to PType. 0 copies all phones up to 10, 1 walks the non-fax chain, 2
    ''' walks the fax chain, and 3 copies only the phone at lIndexToGet. The two first-index queries
    ''' run before any case, gPhoneNum is reset before the case runs, and the return value is the
    ''' number of phones stored.
    ''' </summary>
    Private Function myGetPhones(ByVal PType As Integer, Optional ByVal lIndexToGet As Integer = 0) As Integer

        On Error Resume Next

        Dim i As Integer
        Dim lNext As Integer
        Dim lLast As Integer
        Dim sAns As String
        Dim lNum As Integer
        Dim lStatus As Integer

        sAns = ""
        lStatus = 0


        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult("GETPHONE FIRSTNOFAXINDEX", sAns)
        If lStatus = 0 Then gPhoneFirstNoFax = Val(sAns)

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult("GETPHONE FIRSTFAXINDEX", sAns)
        If lStatus = 0 Then gPhoneFirstFax = Val(sAns)

        gPhoneNum = 0

        Select Case PType
            Case 0 'all phones
                If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult("GETPHONE", sAns)
                If lStatus = 0 Then
                    lNum = Val(sAns)
                    If lNum > 0 Then
                        gPhoneNum = lNum
                        If gPhoneNum > 10 Then gPhoneNum = 10
                        For i = 1 To gPhoneNum
                            Call myGrabPhone(i, i)
                        Next i
                    End If
                End If

            Case 1 'nofax phones
                ' Starting at the first non-fax index, each step stores that phone and then asks
                ' FIRSTNOFAXINDEX, with the current index, for the next one. The walk stops on an
                ' answer of 0 or less, on an answer that repeats the index just stored, or on a
                ' failed command. For example, answers 2, 5, 5 store phones 2 and 5.
                i = gPhoneFirstNoFax
                lLast = 0
                Do While i > 0 And lLast <> i And lStatus = 0
                    gPhoneNum += 1
                    Call myGrabPhone(i, gPhoneNum)
                    lLast = i
                    If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult("GETPHONE FIRSTNOFAXINDEX " & Format(i), sAns)
                    If lStatus = 0 Then i = Val(sAns)
                Loop

            Case 2 'fax phones
                ' Same chain walk as the non-fax case, but over fax phones, using FIRSTFAXINDEX.
                i = gPhoneFirstFax
                lLast = 0
                Do While i > 0 And lLast <> i And lStatus = 0
                    gPhoneNum += 1
                    Call myGrabPhone(i, gPhoneNum)
                    lLast = i
                    If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult("GETPHONE FIRSTFAXINDEX " & Format(i), sAns)
                    If lStatus = 0 Then i = Val(sAns)
                Loop

            Case 3 'single phone
                ' Stores a single phone into slot 1, and only when lIndexToGet lies between 1 and
                ' the entry's phone count.
                If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult("GETPHONE", sAns)
                If lStatus = 0 Then
                    lNum = Val(sAns)
                    If (lNum > 0 And lIndexToGet <= lNum And lIndexToGet > 0) Then
                        gPhoneNum = 1
                        Call myGrabPhone(lIndexToGet, 1)
                    End If
                End If

        End Select

        myGetPhones = gPhoneNum
    End Function
    ''' <summary>
    ''' Reads eight phone fields for index lIndexToGet into slot lIndexToSave - 1, using the same
    ''' status gating as myGrabAddress and returning the first nonzero status.
    ''' </summary>
    Private Function myGrabPhone(ByVal lIndexToGet As Integer, ByVal lIndexToSave As Integer) As Integer
        On Error Resume Next

        Dim lStatus As Integer

        Dim sCmd As String
        Dim sIndex As String
        Dim sAns As String

        lStatus = 0
        sCmd = ""
        sIndex = ""
        sAns = ""

        sCmd = "GETPHONE "
        sIndex = lIndexToGet.ToString

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "TYPE " & sIndex, sAns)
        If lStatus = 0 Then gPhone(lIndexToSave - 1).PType = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "FULL " & sIndex, sAns)
        If lStatus = 0 Then gPhone(lIndexToSave - 1).PFull = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "FULLNOTYPE " & sIndex, sAns)
        If lStatus = 0 Then gPhone(lIndexToSave - 1).PNoType = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "DIAL " & sIndex, sAns)
        If lStatus = 0 Then gPhone(lIndexToSave - 1).PDial = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "AREA " & sIndex, sAns)
        If lStatus = 0 Then gPhone(lIndexToSave - 1).PACode = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "PHONE " & sIndex, sAns)
        If lStatus = 0 Then gPhone(lIndexToSave - 1).PNum = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "COUNTRY " & sIndex, sAns)
        If lStatus = 0 Then gPhone(lIndexToSave - 1).PCCode = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "EXT " & sIndex, sAns)
        If lStatus = 0 Then gPhone(lIndexToSave - 1).PExt = sAns.Trim

        myGrabPhone = lStatus
    End Function
    ''' <summary>
    ''' Email counterpart of myGetAddress. It uses the same single-index or all-items rule, and the
    ''' count is capped at EMAIL_MAX.
    ''' </summary>
    Private Function myGetEmail(Optional ByVal lIndexToGet As Integer = 0) As Integer
        On Error Resume Next

        Dim sAns As String
        Dim lNum As Integer
        Dim i As Integer

        sAns = ""

        gEmailNum = 0

        If ExecuteAPIToPBCleanResult("GETEMAIL", sAns) = 0 Then
            lNum = Val(sAns)
            If lNum > 0 Then

                If lIndexToGet > 0 Then
                    If lIndexToGet <= lNum Then
                        gEmailNum = 1
                        Call myGrabEmail(lIndexToGet, 1)
                    End If

                Else

                    gEmailNum = lNum
                    If gEmailNum > EMAIL_MAX Then gEmailNum = EMAIL_MAX
                    For i = 1 To gEmailNum
                        Call myGrabEmail(i, i)
                    Next i

                End If
            End If
        End If

        myGetEmail = gEmailNum
    End Function
    ''' <summary>
    ''' Reads the type and address of one email entry into slot lIndexToSave - 1. The address is
    ''' requested only if the type read succeeded.
    ''' </summary>
    Private Function myGrabEmail(ByVal lIndexToGet As Integer, ByVal lIndexToSave As Integer) As Integer
        On Error Resume Next

        Dim lStatus As Integer

        Dim sCmd As String
        Dim sIndex As String
        Dim sAns As String

        lStatus = 0
        sCmd = ""
        sIndex = ""
        sAns = ""

        sCmd = "GETEMAIL "
        sIndex = lIndexToGet.ToString

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "TYPE " & sIndex, sAns)
        If lStatus = 0 Then gEmail(lIndexToSave - 1).EType = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "ADDRESS " & sIndex, sAns)
        If lStatus = 0 Then gEmail(lIndexToSave - 1).EAddr = sAns.Trim

        myGrabEmail = lStatus
    End Function
    ''' <summary>
    ''' Web counterpart of myGetAddress, capped at WEB_MAX.
    ''' </summary>
    Private Function myGetWeb(Optional ByVal lIndexToGet As Integer = 0) As Integer
        On Error Resume Next

        Dim sAns As String
        Dim lNum As Integer
        Dim i As Integer

        sAns = ""

        gWebNum = 0

        If ExecuteAPIToPBCleanResult("GETWEB", sAns) = 0 Then
            lNum = Val(sAns)
            If lNum > 0 Then

                If lIndexToGet > 0 Then
                    If lIndexToGet <= lNum Then
                        gWebNum = 1
                        Call myGrabWeb(lIndexToGet, 1)
                    End If

                Else

                    gWebNum = lNum
                    If gWebNum > WEB_MAX Then gWebNum = WEB_MAX
                    For i = 1 To gWebNum
                        Call myGrabWeb(i, i)
                    Next i

                End If
            End If
        End If

        myGetWeb = gWebNum
    End Function
    ''' <summary>
    ''' Reads the type and address of one web entry into slot lIndexToSave - 1, with the same gating
    ''' as myGrabEmail.
    ''' </summary>
    Private Function myGrabWeb(ByVal lIndexToGet As Integer, ByVal lIndexToSave As Integer) As Integer

        On Error Resume Next

        Dim lStatus As Integer

        Dim sCmd As String
        Dim sIndex As String
        Dim sAns As String

        lStatus = 0
        sCmd = ""
        sIndex = ""
        sAns = ""

        sCmd = "GETWEB "
        sIndex = lIndexToGet.ToString

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "TYPE " & sIndex, sAns)
        If lStatus = 0 Then gWeb(lIndexToSave - 1).WType = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "ADDRESS " & sIndex, sAns)
        If lStatus = 0 Then gWeb(lIndexToSave - 1).WAddr = sAns.Trim

        myGrabWeb = lStatus
    End Function
    ''' <summary>
    ''' Copies data from the contact highlighted in the phone book into the window that was active
    ''' when the action began. It records that window, brings the phone book up, shows a two-button
    ''' pad and waits. On the send button it loads the entry, builds text for lDataOption, and
    ''' either places it on the clipboard or switches back and types it. Returns 0, -101 if the
    ''' phone book cannot start, -102 if it is off its main screen, or the first failing command
    ''' status.
    ''' </summary>
    Private Function myGetEntry(ByVal lDataOption As Integer, Optional ByVal sIXRERIAParams As String = "") As Integer
        On Error Resume Next

        Dim lPosParen As Integer
        Dim bWait As Boolean
        Dim lBtnClick As Integer
        Dim bPBActive As Boolean
        Dim sAns As String
        Dim sStatus As String
        Dim sBtnText As String
        Dim sPadCaption As String
        Dim sSend As String

        Dim tWait As System.DateTime

        Dim sCurOwnerTitle As String
        Dim sCurActiveTitle As String

        Dim sFkey As String
        Dim sLKey As String

        Dim bRTC As Boolean


        sAns = ""
        sStatus = ""
        sCurOwnerTitle = ""
        sCurActiveTitle = ""
        sSend = ""


        ' The titles are captured before anything moves focus, because ReturnToApp needs them
        ' later to find the original window again.
        sCurOwnerTitle = mActiveApp.ActiveOwnerTitle
        sCurActiveTitle = mActiveApp.ActiveWindowTitle

        ' bPBActive marks that the action started inside the phone book itself. In that case
        ' output goes to the clipboard, and no launch or switch is attempted here.
        bPBActive = IsPBActive()
        If Not bPBActive Then
            tWait = Now.AddMilliseconds(100)
            Do While (tWait > Now)
                Application.DoEvents()
            Loop

            If Not StartPB(True) Then
                myGetEntry = -101
            End If
        End If

        ' The function result doubles as the status variable. It starts at the default 0, and each
        ' stage runs only while it is still 0.
        If myGetEntry = 0 Then
            ' GETSTATUS must report NORMAL. Otherwise the user is asked to go back to the search
            ' screen and the action ends with -102.
            If Not PBStatus() = "NORMAL" Then
                csMsgBox("Return the Phone Book to the main search screen and try again.")
                Call StartPB(True)
                myGetEntry = -102
            End If
        End If

        bWait = False
        ' The loop repeats only when bWait is cleared, which happens after a recoverable user
        ' mistake: nothing highlighted, or no email, web, phone or fax on the contact. The pad is
        ' then shown again. Any nonzero status ends the loop.
        Do While (Not bWait) And myGetEntry = 0
            bWait = True

            ' The button caption follows the data option, with the ampersand marking the access
            ' key. Options without a Case keep "S&end Data".
            sBtnText = "S&end Data"
            Select Case lDataOption
                Case GE_EMAIL : sBtnText = "S&end Email"
                Case GE_WEB : sBtnText = "S&end Web"
                Case GE_PHONE : sBtnText = "S&end Phone Number"
                Case GE_FAX : sBtnText = "S&end Fax Number"
                Case GE_NAME : sBtnText = "S&end Name"
                Case GE_COMP : sBtnText = "S&end Company"

            End Select

            If bPBActive Then
                PBButtonPadOn(sBtnText, "Windows Clipboard")
            Else
                ' For an outside window, the pad caption is the part of the owner title after the
                ' first " - ", or "Send" when there is no title or the part is shorter than 4
                ' characters. For example, "Report.docx - Editor" gives "Editor".
                If String.IsNullOrWhiteSpace(sCurOwnerTitle) Then
                    sPadCaption = "Send"
                Else
                    sPadCaption = sCurOwnerTitle.Trim()
                    lPosParen = sPadCaption.IndexOf(" - ")
                    If lPosParen >= 1 Then
                        sPadCaption = sPadCaption.Substring(lPosParen + 3).Trim()
                    End If
                    If sPadCaption.Length < 4 Then sPadCaption = "Send"
                End If
                PBButtonPadOn(sBtnText, sPadCaption)
            End If

            ' Button 1 is the send button. Any other value, such as Cancel (2) or 0 when no click
            ' was read, skips the block, and bWait stays True, so the loop ends.
            lBtnClick = PBButtonPadWait()
            If lBtnClick = 1 Then

                ' Separator between the name, address and phone pieces. It is CRLF for clipboard
                ' text and a bare CR for keystrokes, since SendKeysPrep would strip line feeds
                ' anyway.
                If bPBActive Then
                    sFkey = vbCrLf
                Else
                    sFkey = vbCr
                End If
                sLKey = ""

                ' GETSR ENTRY 1 is read as a number. A value of 0 or less is taken to mean that no
                ' contact is highlighted, which shows a message and re-shows the pad.
                myGetEntry = ExecuteAPIToPBCleanResult("GETSR ENTRY 1", sAns)
                If myGetEntry <> 0 Then
                    'failed
                ElseIf Val(sAns) <= 0 Then
                    bWait = False
                    csMsgBox("You must highlight a phone book contact.")
                    Call SwitchToPB()
                Else

                    ' LOADENTRY is issued before any of the field reads below, which then read the
                    ' entry it loads.
                    myGetEntry = ExecuteAPIToPBIgnoreResult("LOADENTRY")
                    If myGetEntry = 0 Then
                        Select Case lDataOption
                            ' Name line, then full address 1. Each piece is added only when it is
                            ' non-empty, and the address itself gets no trailing separator.
                            Case GE_NAMEADDR1
                                myGetEntry = ExecuteAPIToPBCleanResult("GETNAME TITLE FIRST LAST", sAns)
                                If myGetEntry = 0 Then
                                    If sAns.Length > 0 Then sLKey = sAns & sFkey
                                    myGetEntry = ExecuteAPIToPBCleanResult("GETADDRESS FULL 1", sAns)
                                    If myGetEntry = 0 Then
                                        If sAns.Length > 0 Then sLKey = sLKey & sAns
                                    End If
                                End If

                            Case GE_NAMEADDR1PHONE
                                myGetEntry = ExecuteAPIToPBCleanResult("GETNAME TITLE FIRST LAST", sAns)
                                If myGetEntry = 0 Then
                                    If sAns.Length > 0 Then sLKey = sAns & sFkey
                                    myGetEntry = ExecuteAPIToPBCleanResult("GETADDRESS FULL 1", sAns)
                                    If myGetEntry = 0 Then
                                        If sAns.Length > 0 Then sLKey = sLKey & sAns
                                    End If
                                    If myGetEntry = 0 Then
                                        ' The phone variants refresh gPhone through
                                        ' myGetPhones(0), then add each phone's full text followed
                                        ' by the separator, after the name and address text.
                                        If myGetPhones(0) > 0 Then
                                            For i As Integer = 0 To gPhoneNum - 1
                                                sLKey = sLKey & gPhone(i).PFull & sFkey
                                            Next i
                                        End If
                                    End If
                                End If

                            ' Same as the first variant, but using the entry's second address.
                            Case GE_NAMEADDR2
                                myGetEntry = ExecuteAPIToPBCleanResult("GETNAME TITLE FIRST LAST", sAns)
                                If myGetEntry = 0 Then
                                    If sAns.Length > 0 Then sLKey = sAns & sFkey
                                    myGetEntry = ExecuteAPIToPBCleanResult("GETADDRESS FULL 2", sAns)
                                    If myGetEntry = 0 Then
                                        If sAns.Length > 0 Then sLKey = sLKey & sAns
                                    End If
                                End If

                            Case GE_NAMEADDR2PHONE
                                myGetEntry = ExecuteAPIToPBCleanResult("GETNAME TITLE FIRST LAST", sAns)
                                If myGetEntry = 0 Then
                                    If sAns.Length > 0 Then sLKey = sAns & sFkey
                                    myGetEntry = ExecuteAPIToPBCleanResult("GETADDRESS FULL 2", sAns)
                                    If myGetEntry = 0 Then
                                        If sAns.Length > 0 Then sLKey = sLKey & sAns
                                    End If
                                    If myGetEntry = 0 Then
                                        If myGetPhones(0) > 0 Then
                                            For i As Integer = 0 To gPhoneNum - 1
                                                sLKey = sLKey & gPhone(i).PFull & sFkey
                                            Next i
                                        End If
                                    End If
                                End If

                            ' The email, web, phone and fax options fetch their list, then let the
                            ' user choose one entry. An empty list shows a message and re-shows
                            ' the pad. A cancelled dialog leaves sLKey empty, so nothing is typed.
                            Case GE_EMAIL
                                If myGetEmail(0) > 0 Then
                                    sStatus = ""
                                    If (myDisplayEmail(sStatus) >= 0) Then sLKey = sStatus
                                Else
                                    bWait = False
                                    csMsgBox("The selected contact has no email addresses.")
                                    Call SwitchToPB()
                                End If

                            Case GE_WEB
                                If myGetWeb(0) > 0 Then
                                    sStatus = ""
                                    If (myDisplayWeb(sStatus) >= 0) Then sLKey = sStatus
                                Else
                                    bWait = False
                                    csMsgBox("The selected contact has no web addresses.")
                                    Call SwitchToPB()
                                End If

                            Case GE_PHONE
                                If myGetPhones(0, 0) > 0 Then
                                    sStatus = ""
                                    If (myDisplayPhones(sStatus, 0) >= 0) Then sLKey = sStatus
                                Else
                                    bWait = False
                                    csMsgBox("The selected contact has no phone numbers.")
                                    Call SwitchToPB()
                                End If

                            Case GE_FAX
                                ' myGetPhones(2) walks the fax chain only, so the dialog lists fax
                                ' numbers.
                                If myGetPhones(2, 0) > 0 Then
                                    sStatus = ""
                                    If (myDisplayPhones(sStatus, 2) >= 0) Then sLKey = sStatus
                                Else
                                    bWait = False
                                    csMsgBox("The selected contact has no fax numbers.")
                                    Call SwitchToPB()
                                End If

                            Case GE_NAME
                                ' Name and company each come from a single read that goes straight
                                ' into sLKey.
                                myGetEntry = ExecuteAPIToPBCleanResult("GETNAME TITLE FIRST LAST", sLKey)

                            Case GE_COMP
                                myGetEntry = ExecuteAPIToPBCleanResult("GETADDRESS COMPANY 1", sLKey)

                            ' Case Else. Without parameters, the whole entry is read into the
                            ' class fields. With parameters, GETSELECT returns index words for
                            ' myGetSelectedData, and a negative answer sets bRTC so that focus
                            ' simply returns. In this branch sLKey stays empty.
                            Case Else
                                If (sIXRERIAParams.Length = 0) Then
                                    Call myGetEntryData()
                                Else
                                    myGetEntry = ExecuteAPIToPBCleanResult("GETSELECT " & sIXRERIAParams, sAns)
                                    If myGetEntry = 0 Then
                                        If Val(sAns) < 0 Then
                                            'nothing is selected
                                            bRTC = True
                                        Else
                                            Call myGetSelectedData(sIXRERIAParams, sAns)
                                        End If
                                    End If
                                End If

                        End Select

                    End If
                End If


                ' Output step, reached only when the pad is not being re-shown and every command
                ' so far has succeeded.
                If bWait And myGetEntry = 0 Then
                    If bRTC Then
                        Call ReturnToApp(sCurOwnerTitle, sCurActiveTitle)

                    ElseIf bPBActive Then
                        ' When the action started in the phone book, the text replaces the
                        ' clipboard content instead of being typed.
                        Call My.Computer.Clipboard.Clear()
                        Call My.Computer.Clipboard.SetText(sLKey)

                    Else
                        ' Otherwise focus goes back to the original window. A 1.2-second pumped
                        ' wait precedes the typing, and braces and SendKeys special characters are
                        ' escaped before sending.
                        Call ReturnToApp(sCurOwnerTitle, sCurActiveTitle)
                        If sLKey.Length > 0 Then
                            tWait = Now.AddMilliseconds(1200)
                            Do While (tWait > Now)
                                System.Threading.Thread.Sleep(5)
                                Application.DoEvents()
                            Loop
                            sSend = SendKeysPrep(sLKey) '  send entry to app send object
                            Call mySendKeys(sSend, True)
                        End If
                    End If
                End If
            End If
        Loop

        ' This final focus return for outside windows runs after the loop, whether the action
        ' succeeded, failed or was cancelled.
        If Not bPBActive Then
            Call ReturnToApp(sCurOwnerTitle, sCurActiveTitle)
        End If
    End Function

    ''' <summary>
    ''' Fills the working contact from a GETSELECT answer. sParams names the parts in order, for
    ''' example "NAME ADDRESS PHONE", and each ADDRESS, PHONE, FAX, EMAIL or WEB word takes the next
    ''' word of sIndex. An index above zero fetches just that item. With "2 0", address 2 is read
    ''' and the phone is skipped. NAME takes no index word, since the name is read first anyway.
    ''' </summary>
    Private Sub myGetSelectedData(ByVal sParams As String, ByVal sIndex As String)
        On Error GoTo L3
        Dim i As Integer
        Dim lNameNum As Integer
        Dim sWord() As String
        Dim sIndexWords() As String
        Dim sEach As String
        Dim lAnyIndex As Integer
        Dim lCurIndex As Integer
        Dim lIndexNum As Integer

        ' The reset comes first, so any part that sParams does not name stays empty.
        Call ClearData()

        Call myGetName()

        sParams = sParams.Trim.ToUpper
        sWord = sParams.Split(New Char() {" "c})
        lNameNum = sWord.GetUpperBound(0) + 1

        sIndexWords = sIndex.Split(New Char() {" "c})
        lIndexNum = sIndexWords.GetUpperBound(0) + 1

        lCurIndex = 0

        For i = 0 To lNameNum - 1
            ' The loop stops as soon as the index words run out, even if a NAME word would come
            ' next.
            If lCurIndex >= lIndexNum Then
                Exit For
            End If
            lAnyIndex = -1
            sEach = sWord(i)
            Select Case sEach

                Case "NAME"

                Case "ADDRESS"
                    lAnyIndex = Val(sIndexWords(lCurIndex))
                    If lAnyIndex > 0 Then
                        Call myGetAddress(lAnyIndex)
                    End If
                    lCurIndex += 1

                Case "PHONE", "FAX"
                    lAnyIndex = Val(sIndexWords(lCurIndex))
                    If lAnyIndex > 0 Then
                        Call myGetPhones(3, lAnyIndex)
                    End If
                    lCurIndex += 1

                Case "EMAIL"
                    lAnyIndex = Val(sIndexWords(lCurIndex))
                    If lAnyIndex > 0 Then
                        Call myGetEmail(lAnyIndex)
                    End If
                    lCurIndex += 1

                Case "WEB"
                    lAnyIndex = Val(sIndexWords(lCurIndex))
                    If lAnyIndex > 0 Then
                        Call myGetWeb(lAnyIndex)
                    End If
                    lCurIndex += 1

            End Select
        Next i

L3:
    End Sub
    ''' <summary>
    ''' Reads the loaded entry's name and all of its addresses, phones, emails and web addresses
    ''' into the class fields, each capped at its maximum.
    ''' </summary>
    Private Sub myGetEntryData()
        On Error Resume Next

        Call myGetName()
        Call myGetAddress()
        Call myGetPhones(0)
        Call myGetEmail()
        Call myGetWeb()
    End Sub
    ''' <summary>
    ''' Returns the text selected in the foreground window. With bFillCB, the clipboard text is
    ''' saved, the clipboard is cleared and a copy keystroke is sent. The clipboard is then polled
    ''' for up to 2 seconds until non-empty text appears. If nothing arrives, the saved text is
    ''' returned, so an empty selection yields the previous clipboard content. Without bFillCB, the
    ''' current clipboard text is read as it is.
    ''' </summary>
    Private Function myGetHighlightedText(ByVal bFillCB As Boolean) As String
        On Error Resume Next

        Dim bVal As Boolean
        Dim tCheck As System.DateTime
        Dim sSaveCB As String

        myGetHighlightedText = ""
        sSaveCB = ""

        If bFillCB Then
            sSaveCB = My.Computer.Clipboard.GetText.Trim
            Call My.Computer.Clipboard.Clear()

            bVal = True
            If bVal Then
                ' Ctrl+Insert is the copy keystroke sent. The repeated DoEvents calls let the copy
                ' be processed before polling starts.
                System.Windows.Forms.SendKeys.SendWait("^{INSERT}")
                Application.DoEvents()
                Application.DoEvents()
                Application.DoEvents()
            End If
        End If

        tCheck = Now.AddSeconds(2)
        myGetHighlightedText = My.Computer.Clipboard.GetText.Trim
        Do While (tCheck > Now) And myGetHighlightedText.Length = 0
            myGetHighlightedText = My.Computer.Clipboard.GetText.Trim
            System.Threading.Thread.Sleep(10)
            Application.DoEvents()
        Loop

        If myGetHighlightedText.Length = 0 Then
            myGetHighlightedText = sSaveCB
        End If
    End Function
    ''' <summary>
    ''' Sets bUsed before reading, then fills the title, first, middle, last, suffix and nickname.
    ''' It stops at the first failing command and returns that status.
    ''' </summary>
    Private Function myGetName() As Integer

        On Error Resume Next

        Dim lStatus As Integer

        Dim sCmd As String
        Dim sAns As String

        lStatus = 0
        sCmd = ""
        sAns = ""

        sCmd = "GETNAME "
        gName.bUsed = True

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "TITLE", sAns)
        If lStatus = 0 Then gName.NTitle = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "FIRST", sAns)
        If lStatus = 0 Then gName.NFirst = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "MIDDLE", sAns)
        If lStatus = 0 Then gName.NMid = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "LAST", sAns)
        If lStatus = 0 Then gName.NLast = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "POST", sAns)
        If lStatus = 0 Then gName.NPost = sAns.Trim

        If lStatus = 0 Then lStatus = ExecuteAPIToPBCleanResult(sCmd & "NICK", sAns)
        If lStatus = 0 Then gName.NNick = sAns.Trim

        myGetName = lStatus
    End Function
    ''' <summary>
    ''' Uses a fresh clsActiveApp to ask whether the phone book executable is the active
    ''' application. A nonzero status or an error leaves False. IsPBRunning, by contrast, only asks
    ''' whether the process exists.
    ''' </summary>
    Public Function IsPBActive() As Boolean
        On Error Resume Next

        Dim sExe As String
        Dim clsAA As clsActiveApp

        IsPBActive = False
        clsAA = New clsActiveApp
        sExe = "oadbook.exe"

        If clsAA.IsActiveAppByExe(sExe) = 0 Then
            IsPBActive = clsAA.AppIsActive
        End If
    End Function
    ''' <summary>
    ''' Turns cleaned lines into the working contact, changing lNum and sLines in place. The email,
    ''' web and notes options store lines directly. Otherwise each line is masked; email, web and
    ''' phone lines are parsed out and removed; blank lines at the edges are trimmed; each remaining
    ''' line gets a one-letter class from a fixed order of tests; neighbour rules settle doubtful
    ''' lines; and a final pass copies each line into the name, an address slot or the notes.
    ''' </summary>
    Private Sub LinesToData(ByRef lNum As Integer, ByRef sLines() As String, ByVal lDataOption As Integer)

        On Error Resume Next

        Dim i As Integer
        Dim c As Integer
        Dim t As Integer
        Dim bGot As Boolean
        Dim bCheckTrailFields As Boolean
        Dim bHandled As Boolean
        Dim sClass() As String
        Dim sStatus As String
        Dim sCity As String
        Dim sState As String
        Dim sZip As String
        Dim sCountry As String
        Dim sMaskZip As String

        sCity = ""
        sState = ""
        sZip = ""
        sCountry = ""
        sMaskZip = ""

        Call ClearData()

        If lNum <= 0 Then Exit Sub

        ' Email option. Each line, up to EMAIL_MAX, is offered to bParseEmail, and a line it
        ' rejects is written into slot i with the type "Email".
        If lDataOption = SI_EMAIL Then
            t = lNum
            If t > EMAIL_MAX Then t = EMAIL_MAX
            For i = 0 To t - 1
                If Not bParseEmail(sLines(i)) Then
                    gEmail(i).EType = "Email"
                    gEmail(i).EAddr = sLines(i)
                End If
            Next i

        ElseIf lDataOption = SI_WEB Then
            t = lNum
            If t > WEB_MAX Then t = WEB_MAX
            For i = 0 To t - 1
                If Not bParseURL(sLines(i)) Then
                    gWeb(i).WType = "Web Site"
                    gWeb(i).WAddr = sLines(i)
                End If
            Next i

        ElseIf lDataOption = SI_NOTES Then
            ' Notes option. Every line is appended to the notes, followed by CRLF.
            For i = 0 To lNum - 1
                gNotesPublic = gNotesPublic & sLines(i) & vbCrLf
            Next i

        Else
            ' Masks are built from the original lines before any parser empties them, so mask i
            ' always describes line i.
            Dim sMask(lNum - 1) As String
            For i = 0 To lNum - 1
                sMask(i) = MaskLine(sLines(i))
            Next i

            Dim bRemoved(lNum - 1) As Boolean
            ' The email, web and phone parsers store what they find and set the line to empty.
            ' Such lines are flagged and removed below. A line that yields one kind is not tested
            ' for the others.
            For i = 0 To lNum - 1
                bRemoved(i) = True
                If Not bParseEmail(sLines(i)) Then
                    If Not bParseURL(sLines(i)) Then
                        If Not bParsePhone(sLines(i), sMask(i)) Then
                            bRemoved(i) = False
                        End If
                    End If
                End If
            Next i
            ' Removing from the end backwards keeps the indices of lines not yet visited valid.
            ' Each removal shifts later lines and masks down by one and shortens lNum.
            For i = lNum - 1 To 0 Step -1
                If bRemoved(i) Then
                    lNum -= 1
                    For j As Integer = i To lNum - 1
                        sLines(j) = sLines(j + 1)
                        sMask(j) = sMask(j + 1)
                    Next j
                End If
            Next i

            ' RemoveLeading shifts sLines but not sMask, so the masks are shifted here by the same
            ' count c. RemoveTrailing only shortens lNum, so the masks need no change after it.
            c = RemoveLeading(lNum, sLines)
            If c > 0 Then
                For i = 0 To lNum - 1
                    sMask(i) = sMask(i + c)
                Next i
            End If

            c = RemoveTrailing(lNum, sLines)
            If lNum <= 0 Then
                Exit Sub
            End If

            ' a holds the alpha form of each line. The keyword tests use it, while the digit and
            ' pattern tests use the mask.
            Dim a As String()
            ReDim a(lNum)
            For i = 0 To lNum - 1
                a(i) = AlphaLine(sLines(i))
            Next i

            ' Classes: B blank, U US city/state/zip, A Canadian city/province/postal code, Z
            ' postal code alone, T city and province only, C company, 2 and 3 provisional company,
            ' N name, M name with one initial, S street, Y country, P position, D department, ?
            ' unknown.
            ReDim sClass(lNum - 1)
            For i = 0 To lNum - 1
                ' A line whose alpha form is empty, such as one made only of hyphens, becomes B
                ' and is dropped in the final pass.
                If a(i) = "" Then
                    sClass(i) = "B"
                Else
                    ' The first test that matches wins, so the order matters. Postal-code patterns
                    ' come first, then the keyword tests for company suffixes, titles, streets and
                    ' countries, then the weaker tests for job words, initials and word counts,
                    ' and last the leading-digit street rule.
                    bGot = bCheckCSZ(a(i), sMask(i), sClass(i))
                    If Not bGot Then bGot = bCheckCanadaZip(sMask(i), sClass(i))
                    If Not bGot Then bGot = bCheckCanadaCSZ(sMask(i), sClass(i))
                    If Not bGot Then bGot = bCheckCompany1(a(i), sClass(i))
                    If Not bGot Then bGot = bCheckName1(a(i), sClass(i))
                    If Not bGot Then bGot = bCheckStreet1(a(i), sMask(i), sClass(i))
                    If Not bGot Then bGot = bCheckCountry(a(i), sClass(i))
                    If Not bGot Then bGot = bCheckPosition(a(i), sMask(i), sClass(i))
                    If Not bGot Then bGot = bCheckName2(sMask(i), sClass(i))
                    If Not bGot Then bGot = bCheckCompany2(a(i), sMask(i), sClass(i))
                    If Not bGot Then bGot = bCheckCompany3(a(i), sClass(i))
                    If Not bGot Then bGot = bCheckStreet2(sMask(i), sClass(i))
                    If Not bGot Then sClass(i) = "?"
                End If
            Next i

            Select Case lDataOption
                Case SI_NAME
                    sClass(0) = "N"
                Case SI_COMP
                    sClass(0) = "C"
                Case SI_NAMECOMP
                    sClass(0) = "N"
                    If lNum = 2 Then
                        sClass(1) = "N"
                    ElseIf lNum > 2 Then
                        If sClass(2) <> "C" Then sClass(1) = "C"
                    End If
                Case SI_COMPNAME
                    sClass(0) = "C"
                    If lNum = 2 Then
                        sClass(1) = "N"
                    ElseIf lNum > 2 Then
                        If sClass(2) <> "N" Then sClass(1) = "N"
                    End If
            End Select

            ' An M line directly above a Z line becomes T. Otherwise it stays a name only when no
            ' other line is already N, and becomes ? if one is.
            For i = 0 To lNum - 1
                If sClass(i) = "M" Then
                    If i < lNum - 1 Then
                        If sClass(i + 1) = "Z" Then
                            sClass(i) = "T"
                        End If
                    End If
                    If sClass(i) = "M" Then
                        For t = 0 To lNum - 1
                            If sClass(t) = "N" Then
                                sClass(i) = "?"
                                Exit For
                            End If
                        Next t
                    End If
                    If sClass(i) = "M" Then
                        sClass(i) = "N"
                    End If

                ElseIf sClass(i) = "2" Then
                    If i < lNum - 1 Then
                        If sClass(i + 1) = "Z" Then
                            sClass(i) = "T"
                        End If
                    End If
                    If lNum > 1 And sClass(i) = "2" Then
                        If i = 0 Then
                            'first line
                            If sClass(1) = "C" Then
                                sClass(i) = "?"
                            End If
                        ElseIf i = lNum - 1 Then
                            'last line
                            If sClass(lNum - 2) = "C" Then
                                sClass(i) = "?"
                            End If
                        Else
                            If (sClass(i - 1) = "C") Or (sClass(i + 1) = "C") Then
                                sClass(i) = "?"
                            End If
                        End If
                    End If
                    If sClass(i) = "2" Then
                        sClass(i) = "C"
                    End If

                ElseIf sClass(i) = "3" Then
                    If lNum > 1 Then
                        If i = 0 Then
                            'first line
                            If sClass(1) = "C" Then
                                sClass(i) = "?"
                            End If
                        ElseIf i = lNum - 1 Then
                            'last line
                            If sClass(lNum - 2) = "C" Then
                                sClass(i) = "?"
                            End If
                        Else
                            If (sClass(i - 1) = "C") Or (sClass(i + 1) = "C") Then
                                sClass(i) = "?"
                            End If
                        End If
                    End If
                    If sClass(i) = "3" Then
                        sClass(i) = "C"
                    End If
                End If
            Next i

            'now handle all background scenarios
            'at this point, everything not categorized should be a "?"
            'if there are no "?" then done
            bGot = False
            ' bGot records whether any ? remains. Some of the following passes run only in that
            ' case.
            For i = 0 To lNum - 1
                If sClass(i) = "?" Then
                    bGot = True
                    Exit For
                End If
            Next i

            If bGot Then
                ' A ? directly above a postal-code line is taken to be its city and province line.
                For i = 0 To lNum - 2
                    If sClass(i) = "?" Then
                        If sClass(i + 1) = "Z" Then sClass(i) = "T"
                    End If
                Next i
            End If
            ' A ? directly above a city line (U, A or T) becomes a street. This pass runs whether
            ' or not bGot is set.
            For i = 0 To lNum - 2
                If sClass(i) = "?" Then
                    If (sClass(i + 1) = "U") Or (sClass(i + 1) = "A") Or (sClass(i + 1) = "T") Then
                        sClass(i) = "S"
                    End If
                End If
            Next i

            ' If the first line is still ? and no line is a name, the first line becomes the name.
            ' Any remaining ? that contains DEPT or DEPARTMENT becomes D.
            If bGot Then
                If sClass(0) = "?" Then
                    bGot = False
                    For c = 0 To lNum - 1
                        If sClass(c) = "N" Then
                            bGot = True
                            Exit For
                        End If
                    Next c
                    If Not bGot Then
                        sClass(0) = "N"
                    End If
                End If
                For i = 0 To lNum - 1
                    If sClass(i) = "?" Then
                        If (a(i).Contains("DEPT")) Then
                            sClass(i) = "D"
                        ElseIf (a(i).Contains("DEPARTMENT")) Then
                            sClass(i) = "D"
                        End If
                    End If
                Next i
            End If

            If lNum > 1 Then
                If sClass(0) <> "C" And sClass(1) = "?" Then
                    If Not sMask(1).Contains("#") Then
                        bGot = True
                        If lNum > 2 Then
                            If sClass(2) = "C" Then bGot = False
                        End If
                        If bGot Then sClass(1) = "C"
                    End If
                End If
            End If
            If lNum > 2 Then
                If sClass(0) <> "C" And sClass(1) <> "C" And sClass(2) = "?" Then
                    If Not sMask(2).Contains("#") Then
                        bGot = True
                        If lNum > 3 Then
                            If sClass(3) = "C" Then bGot = False
                        End If
                        If bGot Then sClass(2) = "C"
                    End If
                End If
            End If

            ' A ? that contains digits, directly above a street, joins the street unless the line
            ' two below is also a street. Each address slot holds only Street1 and Street2.
            For i = 0 To lNum - 2
                If sClass(i) = "?" Then
                    If sClass(i + 1) = "S" Then
                        If sMask(i).Contains("#") Then
                            sClass(i) = "S"
                            If i < lNum - 2 Then
                                If sClass(i + 2) = "S" Then
                                    sClass(i) = "?"
                                End If
                            End If
                        End If
                    End If
                End If
            Next i

            ' A ? between a company and a street is a department. A ? between a name and a company
            ' is a position.
            For i = 1 To lNum - 2
                If sClass(i) = "?" Then
                    If (sClass(i - 1) = "C") And (sClass(i + 1) = "S") Then
                        sClass(i) = "D"
                    End If
                End If
            Next i
            For i = 1 To lNum - 2
                If sClass(i) = "?" Then
                    If (sClass(i - 1) = "N") And (sClass(i + 1) = "C") Then
                        sClass(i) = "P"
                    End If
                End If
            Next i

            If lNum > 1 Then
                If sClass(0) <> "C" And sClass(1) = "?" Then
                    bGot = True
                    If lNum > 2 Then
                        If sClass(2) = "C" Then bGot = False
                    End If
                    If bGot Then sClass(1) = "C"
                End If
            End If
            If lNum > 2 Then
                If sClass(0) <> "C" And sClass(1) <> "C" And sClass(2) = "?" Then
                    bGot = True
                    If lNum > 3 Then
                        If sClass(3) = "C" Then bGot = False
                    End If
                    If bGot Then sClass(2) = "C"
                End If
            End If

            ' Second round of the street-joining rule, now also allowing lines without digits.
            For i = 0 To lNum - 2
                If sClass(i) = "?" Then
                    If sClass(i + 1) = "S" Then
                        sClass(i) = "S"
                        If i < lNum - 2 Then
                            If sClass(i + 2) = "S" Then sClass(i) = "?"
                        End If
                    End If
                End If
            Next i

            For i = 1 To lNum - 2
                If sClass(i) = "?" Then
                    If (sClass(i - 1) = "C") And (sClass(i + 1) = "S") Then
                        sClass(i) = "D"
                    End If
                End If
            Next i
            For i = 1 To lNum - 2
                If sClass(i) = "?" Then
                    If (sClass(i - 1) = "N") And (sClass(i + 1) = "C") Then
                        sClass(i) = "P"
                    End If
                End If
            Next i

            ' Fallbacks for what is still unknown. A ? between another ? and a street is a
            ' department. A ? above a street or department is a company. The first ? above a
            ' company becomes the name if there is none yet, and any other ? above a company is a
            ' position. Lines still unknown go to the notes.
            For i = 1 To lNum - 2
                If sClass(i) = "?" Then
                    If (sClass(i - 1) = "?") And (sClass(i + 1) = "S") Then
                        sClass(i) = "D"
                    End If
                End If
            Next i
            For i = 0 To lNum - 2
                If sClass(i) = "?" Then
                    If (sClass(i + 1) = "S") Or (sClass(i + 1) = "D") Then
                        sClass(i) = "C"
                    End If
                End If
            Next i
            For i = 0 To lNum - 2
                If sClass(i) = "?" Then
                    If sClass(i + 1) = "C" Then
                        bGot = False
                        For c = 0 To lNum - 1
                            If sClass(c) = "N" Then
                                bGot = True
                                Exit For
                            End If
                        Next c
                        If Not bGot Then
                            sClass(i) = "N"
                            Exit For
                        End If
                    End If
                End If
            Next i
            For i = 0 To lNum - 2
                If sClass(i) = "?" Then
                    If sClass(i + 1) = "C" Then
                        sClass(i) = "P"
                    End If
                End If
            Next i

            ' Copy pass. bGot True means the next address line must open a new slot. It starts
            ' True so that the first such line opens slot 1. A field already filled in the current
            ' slot also opens a new slot. Once 10 slots are used, the line goes to the notes.
            bGot = True
            For i = 0 To lNum - 1
                bHandled = False
                Select Case sClass(i)
                    Case "N"
                        ' Only the first name line is parsed, because ParseName sets bUsed. Later
                        ' N lines go to the notes.
                        If gName.bUsed Then
                            bHandled = True
                        Else
                            Call ParseName(sLines(i))
                        End If

                    ' P, C and D share one pattern. After a city or country line they open a new
                    ' slot; otherwise they fill the current slot's field if it is empty, or open a
                    ' new slot if it is not.
                    Case "P"
                        If bGot Then
                            bGot = False
                            If gAddrNum < 10 Then
                                gAddrNum += 1
                                gAddr(gAddrNum - 1).Position = sLines(i)
                            Else
                                bHandled = True
                            End If
                        Else
                            If gAddr(gAddrNum - 1).Position = "" Then
                                gAddr(gAddrNum - 1).Position = sLines(i)
                            ElseIf gAddrNum < 10 Then
                                gAddrNum += 1
                                gAddr(gAddrNum - 1).Position = sLines(i)
                            Else
                                bHandled = True
                            End If
                        End If

                    Case "C"
                        If bGot Then
                            bGot = False
                            If gAddrNum < 10 Then
                                gAddrNum += 1
                                gAddr(gAddrNum - 1).Company = sLines(i)
                            Else
                                bHandled = True
                            End If
                        Else
                            If gAddr(gAddrNum - 1).Company = "" Then
                                gAddr(gAddrNum - 1).Company = sLines(i)
                            ElseIf gAddrNum < 10 Then
                                gAddrNum += 1
                                gAddr(gAddrNum - 1).Company = sLines(i)
                            Else
                                bHandled = True
                            End If
                        End If

                    Case "D"
                        If bGot Then
                            bGot = False
                            If gAddrNum < 10 Then
                                gAddrNum += 1
                                gAddr(gAddrNum - 1).Dept = sLines(i)
                            Else
                                bHandled = True
                            End If
                        Else
                            If gAddr(gAddrNum - 1).Dept = "" Then
                                gAddr(gAddrNum - 1).Dept = sLines(i)
                            ElseIf gAddrNum < 10 Then
                                gAddrNum += 1
                                gAddr(gAddrNum - 1).Dept = sLines(i)
                            Else
                                bHandled = True
                            End If
                        End If

                    ' A country line fills the current slot or a new one and sets bGot, so
                    ' whatever follows starts another address.
                    Case "Y"
                        If bGot Then
                            bGot = False
                            If gAddrNum < 10 Then
                                gAddrNum += 1
                                gAddr(gAddrNum - 1).Country = sLines(i)
                                bGot = True
                            Else
                                bHandled = True
                            End If
                        Else
                            If gAddr(gAddrNum - 1).Country = "" Then
                                gAddr(gAddrNum - 1).Country = sLines(i)
                                bGot = True
                            ElseIf gAddrNum < 10 Then
                                gAddrNum += 1
                                gAddr(gAddrNum - 1).Country = sLines(i)
                                bGot = True
                            Else
                                bHandled = True
                            End If
                        End If

                    ' Street lines fill Street1, then Street2, then open a new slot.
                    Case "S"
                        If bGot Then
                            bGot = False
                            If gAddrNum < 10 Then
                                gAddrNum += 1
                                gAddr(gAddrNum - 1).Street1 = sLines(i)
                            Else
                                bHandled = True
                            End If
                        Else
                            If gAddr(gAddrNum - 1).Street1 = "" Then
                                gAddr(gAddrNum - 1).Street1 = sLines(i)
                            ElseIf gAddr(gAddrNum - 1).Street2 = "" Then
                                gAddr(gAddrNum - 1).Street2 = sLines(i)
                            ElseIf gAddrNum < 10 Then
                                gAddrNum += 1
                                gAddr(gAddrNum - 1).Street1 = sLines(i)
                            Else
                                bHandled = True
                            End If
                        End If

                    ' A T line carries only the city and province, split by ParseCanadaCS, and
                    ' reuses the current slot when that slot's city, state and zip are empty. bGot
                    ' is left False only when a Z or Y line follows, so the postal code or country
                    ' lands in the same slot.
                    Case "T"
                        'parse canada cs only
                        Call ParseCanadaCS(sLines(i), sCity, sState)
                        If bGot Then
                            bGot = False
                            If gAddrNum < 10 Then
                                gAddrNum += 1
                            Else
                                bHandled = True
                            End If
                        Else
                            If bBlankCSZ(gAddrNum - 1) Then
                                'ok do nothing
                            ElseIf gAddrNum < 10 Then
                                gAddrNum += 1
                            Else
                                bHandled = True
                            End If
                        End If
                        If Not bHandled Then
                            gAddr(gAddrNum - 1).City = sCity
                            gAddr(gAddrNum - 1).State = sState
                            bGot = True
                            If i < lNum - 1 Then
                                If sClass(i + 1) = "Y" Or sClass(i + 1) = "Z" Then
                                    bGot = False
                                End If
                            End If
                        End If

                    ' A Z line fills the zip of the current slot if it is empty. A following Y
                    ' line keeps the slot open for the country.
                    Case "Z"
                        'parse zip only
                        If bGot Then
                            bGot = False
                            If gAddrNum < 10 Then
                                gAddrNum += 1
                            Else
                                bHandled = True
                            End If
                        Else
                            If bBlankZip(gAddrNum - 1) Then
                                'ok do nothing
                            ElseIf gAddrNum < 10 Then
                                gAddrNum += 1
                            Else
                                bHandled = True
                            End If
                        End If
                        If Not bHandled Then
                            gAddr(gAddrNum - 1).Zip = sLines(i)
                            bGot = True
                            If i < lNum - 1 Then
                                If sClass(i + 1) = "Y" Then
                                    bGot = False
                                End If
                            End If
                        End If

                    ' U and A lines are split into city, state, zip and any trailing country. The
                    ' current slot is reused only when its city, state and zip are empty and
                    ' either the new line or the slot has no country.
                    Case "U", "A"
                        'parse csz only (either US or Canada)
                        If sClass(i) = "U" Then
                            Call ParseCSZ(sLines(i), sMask(i), sCity, sState, sZip, sCountry)
                        Else
                            Call ParseCanadaCSZ(sLines(i), sMask(i), sCity, sState, sZip, sCountry)
                        End If
                        If bGot Then
                            bGot = False
                            If gAddrNum < 10 Then
                                gAddrNum += 1
                            Else
                                bHandled = True
                            End If
                        Else
                            If bBlankCSZ(gAddrNum - 1) And (sCountry = "" Or gAddr(gAddrNum - 1).Country = "") Then
                                'ok do nothing
                            ElseIf gAddrNum < 10 Then
                                gAddrNum += 1
                            Else
                                bHandled = True
                            End If
                        End If
                        If Not bHandled Then
                            gAddr(gAddrNum - 1).City = sCity
                            gAddr(gAddrNum - 1).State = sState
                            gAddr(gAddrNum - 1).Zip = sZip
                            gAddr(gAddrNum - 1).Country = sCountry
                            bGot = True
                            If i < lNum - 1 Then
                                If sClass(i + 1) = "Y" Then
                                    bGot = False
                                End If
                            End If
                        End If

                    Case "B"

                    Case Else
                        bHandled = True
                End Select
                ' Lines that could not be placed, such as those after the 10 slots are used, extra
                ' names, and ? or other unknown classes, are kept in the notes with CRLF.
                If bHandled Then
                    gNotesPublic = gNotesPublic & sLines(i) & vbCrLf
                End If
            Next i
        End If

    End Sub
    ''' <summary>
    ''' Builds a shape string of the same length as the line. Digits become #, spaces, hyphens and
    ''' periods are kept, and every other character becomes A. For example, "(512) 555-1234 x7"
    ''' gives "A###A ###-#### A#".
    ''' </summary>
    Private Function MaskLine(ByVal sLine As String) As String
        On Error Resume Next

        Dim sMask As String
        Dim c As Char
        Dim i As Integer

        sMask = ""

        For i = 0 To sLine.Length - 1
            c = sLine(i)
            If Char.IsDigit(c) Then
                sMask = sMask & "#"
            ElseIf (c = " ") Or (c = "-") Or (c = ".") Then
                sMask = sMask & c
            Else
                sMask = sMask & "A"
            End If
        Next i

        MaskLine = sMask
    End Function
    ''' <summary>
    ''' Collapses each doubled backslash in a path into a single backslash.
    ''' </summary>
    Private Function oaCleanFile(ByVal sFile As String) As String
        On Error Resume Next

        Return sFile.Replace("\\", "\")
    End Function
    ''' <summary>
    ''' Splits a city and province line at the first comma if there is one, otherwise at the last
    ''' space, and uses the whole line as the city when there is neither. For example, "Saint John
    ''' NB" gives the city "Saint John" and the province "NB".
    ''' </summary>
    Private Sub ParseCanadaCS(ByRef sLine As String, ByRef sCity As String, ByRef sState As String)
        On Error Resume Next

        Dim c As Integer


        sCity = ""
        sState = ""

        c = sLine.IndexOf(",")
        If c >= 0 Then
            sCity = sLine.Substring(0, c).Trim
            sState = sLine.Substring(c + 1).Trim
        Else
            c = sLine.LastIndexOf(" ")
            If c >= 0 Then
                sCity = sLine.Substring(0, c).Trim
                sState = sLine.Substring(c + 1).Trim
            Else
                sCity = sLine
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cuts the postal code out at its mask position: six characters for A#A#A#, seven with the
    ''' space. Anything after it becomes the country, and the text before it is split like
    ''' ParseCanadaCS. For example, "Toronto, ON M5V 2T6 Canada" gives the zip "M5V 2T6", the
    ''' country "Canada", the city "Toronto" and the province "ON".
    ''' </summary>
    Private Sub ParseCanadaCSZ(ByVal sLine As String, ByVal sMask As String, ByRef sCity As String, ByRef sState As String, ByRef sZip As String, ByRef sCountry As String)
        On Error Resume Next

        Dim c As Integer
        Dim d As Integer

        sZip = ""
        sCity = ""
        sState = ""
        sCountry = ""

        c = sMask.IndexOf("A#A#A#")
        d = 6
        If c < 0 Then
            c = sMask.IndexOf("A#A #A#")
            d = 7
        End If
        If c >= 0 Then
            If sLine.Length > c + d Then
                sZip = sLine.Substring(c, d).Trim
                sCountry = sLine.Substring(c + d).Trim
            Else
                sZip = sLine.Substring(c).Trim
            End If
            sLine = sLine.Substring(0, c)
        End If

        c = sLine.IndexOf(",")
        If c >= 0 Then
            sCity = sLine.Substring(0, c).Trim
            sState = sLine.Substring(c + 1).Trim
        Else
            c = sLine.LastIndexOf(" ")
            If c >= 0 Then
                sCity = sLine.Substring(0, c).Trim
                sState = sLine.Substring(c + 1).Trim
            Else
                sCity = sLine
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds the first five-digit run in the mask and extends it over following digits, hyphens and
    ''' spaces so that ZIP+4 is covered. That span is the zip, anything after it is the country, and
    ''' the text before it is split into city and state. For example, "Austin, TX 78701-1234" gives
    ''' "Austin", "TX" and "78701-1234".
    ''' </summary>
    Private Sub ParseCSZ(ByVal sLine As String, ByVal sMask As String, ByRef sCity As String, ByRef sState As String, ByRef sZip As String, ByRef sCountry As String)
        On Error Resume Next

        Dim c As Integer
        Dim d As Integer
        Dim t As Char
        Dim b As Boolean

        sZip = ""
        sCity = ""
        sState = ""
        sCountry = ""

        c = sMask.IndexOf("#####")
        d = 5
        If c >= 0 Then
            b = False
            Do While Not b
                If sMask.Length > c + d Then
                    t = sMask(c + d)
                    If t = "#" Or t = "-" Or t = " " Then
                        d += 1
                    Else
                        b = True
                    End If
                Else
                    b = True
                End If
            Loop
        End If
        If c >= 0 Then
            If sLine.Length > c + d Then
                sZip = sLine.Substring(c, d).Trim
                sCountry = sLine.Substring(c + d).Trim
            Else
                sZip = sLine.Substring(c).Trim
            End If
            sLine = sLine.Substring(0, c)
        End If

        c = sLine.IndexOf(",")
        If c >= 0 Then
            sCity = sLine.Substring(0, c).Trim
            sState = sLine.Substring(c + 1).Trim
        Else
            c = sLine.LastIndexOf(" ")
            If c >= 0 Then
                sCity = sLine.Substring(0, c).Trim
                sState = sLine.Substring(c + 1).Trim
            Else
                sCity = sLine
            End If
        End If
    End Sub
    ''' <summary>
    ''' Claims a line that has an @ after its first character, as long as fewer than EMAIL_MAX - 1
    ''' emails are stored. Text before the last space ahead of the @ becomes the type (default
    ''' "Email"), and the address runs up to the next space, with enclosing angle brackets removed.
    ''' For example, "Work: &lt;jo@host&gt; (office)" gives "Work:" and "jo@host". The line is then
    ''' emptied for LinesToData.
    ''' </summary>
    Private Function bParseEmail(ByRef sLine As String) As Boolean
        On Error Resume Next

        Dim bVal As Boolean
        Dim c As Integer
        Dim d As Integer

        Dim sType As String
        Dim sAddress As String

        bVal = False
        sType = ""
        sAddress = ""

        d = sLine.IndexOf("@")
        If d >= 1 Then
            If gEmailNum < EMAIL_MAX - 1 Then
                bVal = True
            End If
        End If

        If bVal Then
            c = sLine.LastIndexOf(" ", d)
            If c > 0 Then
                sType = sLine.Substring(0, c).Trim
                sLine = sLine.Substring(c + 1).Trim
                d = sLine.IndexOf("@")
            End If
            If sType.Length = 0 Then sType = "Email"

            c = sLine.IndexOf(" ", d)
            If c >= 0 Then
                sAddress = sLine.Substring(0, c).Trim
            Else
                sAddress = sLine.Trim
            End If
            If sAddress.StartsWith("<") Then
                If sAddress.EndsWith(">") Then
                    sAddress = sAddress.Substring(1, sAddress.Length - 2).Trim
                End If
            End If

            sLine = ""
            gEmail(gEmailNum).EType = sType
            gEmail(gEmailNum).EAddr = sAddress
            gEmailNum += 1
        End If

        bParseEmail = bVal
    End Function
    ''' <summary>
    ''' Splits a text block into lines. Tabs become spaces and the block is trimmed; then CR is the
    ''' separator if present (with LF dropped), otherwise LF, and a block with neither gives one
    ''' line. Blank lines at both ends are excluded from the returned count, while the array may
    ''' stay longer. An empty block returns 0.
    ''' </summary>
    Private Function ParseLines(ByVal sTextBlock As String, ByRef sLines() As String) As Integer
        On Error Resume Next

        sTextBlock = sTextBlock.Replace(vbTab, " ").Trim

        If sTextBlock.Contains(vbCr) Then
            sTextBlock = sTextBlock.Replace(vbLf, "")
            sLines = sTextBlock.Split(vbCr)
            ParseLines = sLines.GetUpperBound(0) + 1

        ElseIf sTextBlock.Contains(vbLf) Then
            sTextBlock = sTextBlock.Replace(vbCr, "")
            sLines = sTextBlock.Split(vbLf)
            ParseLines = sLines.GetUpperBound(0) + 1

        ElseIf sTextBlock.Length > 0 Then
            sLines = sTextBlock.Split(vbTab)
            ParseLines = sLines.GetUpperBound(0) + 1
        End If

        If ParseLines > 0 Then
            RemoveLeading(ParseLines, sLines)
        End If

        If ParseLines > 0 Then
            RemoveTrailing(ParseLines, sLines)
        End If
    End Function
    ''' <summary>
    ''' Splits one name line into the gName parts. Up to five passes look at a comma. A comma before
    ''' the first space, right after a period, or in a name starting with VAN, VON or DE swaps the
    ''' two sides, so "Smith, John" becomes " John Smith". Title, suffix and word-count rules then
    ''' follow.
    ''' </summary>
    Private Sub ParseName(ByRef sName As String)
        On Error Resume Next

        Dim n As Integer
        Dim c As Integer
        Dim t As Integer
        Dim sUp As String
        Dim l As Integer
        Dim sWord() As String
        Dim sA As String
        Dim bGot As Boolean
        Dim bSwap As Boolean

        bGot = False

        gName.bUsed = True

        c = 0
        t = 0
        Do
            bSwap = False
            c = sName.IndexOf(",", c)
            If c >= 1 Then
                n = sName.IndexOf(" ")
                If c < n Then
                    bSwap = True
                ElseIf sName(c - 1) = "." Then
                    bSwap = True
                ElseIf sName.StartsWith("VAN ", StringComparison.InvariantCultureIgnoreCase) Then
                    bSwap = True
                ElseIf sName.StartsWith("VON ", StringComparison.InvariantCultureIgnoreCase) Then
                    bSwap = True
                ElseIf sName.StartsWith("DE ", StringComparison.InvariantCultureIgnoreCase) Then
                    bSwap = True
                End If
                If bSwap Then
                    sName = sName.Substring(c + 1) & " " & sName.Substring(0, c)
                End If
                t += 1
            Else
                Exit Do
            End If
        Loop While t < 5

        ' The title is detected on the alpha copy but cut from the original. A title with k spaces
        ' ends at the k-th space. For example, "Mr. and Mrs. John Smith" matches "MR AND MRS ", so
        ' "Mr. and Mrs." becomes the title and "John Smith" remains.
        sA = AlphaLine(sName)

        Dim sTitle() As String = Nothing
        Dim lTitleMax As Integer = SetTitleList(sTitle)
        For c = 0 To lTitleMax - 1
            If sA.StartsWith(sTitle(c)) Then
                l = CharCount(sTitle(c), " ")
                n = CharPos(sName, " ", l)
                If n >= 0 Then
                    gName.NTitle = sName.Substring(0, n)
                    sName = sName.Substring(n + 1).Trim
                End If
                Exit For
            End If
        Next c

        ' A known suffix on the alpha copy removes the last word of the current name. For example,
        ' "John Smith, Jr." gives the suffix "Jr." and leaves "John Smith," for the word rules,
        ' which strip the comma.
        Dim sPost() As String = Nothing
        Dim lPostMax As Integer = SetPostList(sPost)
        For c = 0 To lPostMax - 1
            If sA.EndsWith(sPost(c)) Then
                n = sName.LastIndexOf(" ")
                If n >= 0 Then
                    gName.NPost = sName.Substring(n + 1)
                    sName = sName.Substring(0, n).Trim
                End If
                Exit For
            End If
        Next c

        ' Word-count rules. One word is the first name, or the last name when a title was found. A
        ' final word ending in a period becomes the suffix. Two words are first and last, except
        ' that after a title a leading VAN, VON or DE joins both into the last name. Three words
        ' are first, middle and last, with the same particle rule applied to the middle word.
        n = ParseWords(sName, sWord)
        If n <= 0 Then
            bGot = True
        End If

        If Not bGot Then
            If n = 1 Then
                If gName.NTitle = "" Then
                    gName.NFirst = sName
                Else
                    gName.NLast = sName
                End If
                bGot = True
            End If
        End If

        If Not bGot Then
            For c = 0 To n - 1
                sWord(c) = sWord(c).Replace(",", "")
            Next c
            If sWord(n - 1).EndsWith(".") Then
                gName.NPost = sWord(n - 1)
                n -= 1
                If n = 1 Then
                    gName.NLast = sWord(0)
                    bGot = True
                End If
            End If
        End If

        If Not bGot Then
            If n = 2 Then
                If gName.NTitle = "" Then
                    gName.NFirst = sWord(0)
                    gName.NLast = sWord(1)
                Else
                    sUp = sWord(0).ToUpper
                    If sUp <> "VAN" Then
                        If sUp <> "VON" Then
                            If sUp <> "DE" Then
                                gName.NFirst = sWord(0)
                                gName.NLast = sWord(1)
                            Else
                                gName.NLast = sWord(0) & " " & sWord(1)
                            End If
                        Else
                            gName.NLast = sWord(0) & " " & sWord(1)
                        End If
                    Else
                        gName.NLast = sWord(0) & " " & sWord(1)
                    End If
                End If
                bGot = True
            End If
        End If

        If Not bGot Then
            If n = 3 Then
                gName.NFirst = sWord(0)
                sUp = sWord(1).ToUpper
                If sUp <> "VAN" Then
                    If sUp <> "VON" Then
                        If sUp <> "DE" Then
                            gName.NMid = sWord(1)
                            gName.NLast = sWord(2)
                        Else
                            gName.NLast = sWord(1) & " " & sWord(2)
                        End If
                    Else
                        gName.NLast = sWord(1) & " " & sWord(2)
                    End If
                Else
                    gName.NLast = sWord(1) & " " & sWord(2)
                End If
                bGot = True
            End If
        End If

        ' Four or more words: the first word, then the second word as middle name together with
        ' following one-letter or period-ended words, and the rest as the last name. For example,
        ' "John Q. R. Public Smith" gives the middle "Q. R." and the last "Public Smith".
        If Not bGot Then
            gName.NFirst = sWord(0)
            gName.NMid = sWord(1)
            c = 2
            Do While (c < n - 1) And sWord(c).Length = 1 Or sWord(c).EndsWith(".")
                gName.NMid = gName.NMid & " " & sWord(c)
                c += 1
            Loop
            gName.NMid = gName.NMid.Trim
            For t = c To n - 1
                gName.NLast = gName.NLast & " " & sWord(t)
            Next t
            gName.NLast = gName.NLast.Trim

        End If

    End Sub
    ''' <summary>
    ''' Counts the occurrences of sFind in sData, overlapping ones included. Counting stops once a
    ''' match index reaches 1000.
    ''' </summary>
    Private Function CharCount(ByVal sData As String, ByVal sFind As String) As Integer
        On Error Resume Next

        Dim c As Integer

        CharCount = 0
        c = sData.IndexOf(sFind)
        Do While (c >= 0) And (c < 1000)
            CharCount += 1
            c = sData.IndexOf(sFind, c + 1)
        Loop
    End Function
    ''' <summary>
    ''' For a count k above zero, returns the index of the k-th occurrence, or -1 when there are
    ''' fewer than k occurrences or k is not positive. The search stops after 100 steps.
    ''' </summary>
    Private Function CharPos(ByVal sData As String, ByVal sFind As String, ByVal lCharCount As Integer) As Integer
        'Return the position of the charCount instance of sFind in sData
        On Error Resume Next

        Dim c As Integer

        CharPos = -1

        If lCharCount > 0 Then
            c = 1
            CharPos = sData.IndexOf(sFind)
            Do While (CharPos >= 0) And (c < 100) And (c < lCharCount)
                c += 1
                CharPos = sData.IndexOf(sFind, CharPos + 1)
            Loop
        End If
    End Function
    ''' <summary>
    ''' Recognises a phone number by the mask run ###-#### or ###.#### with no digit directly before
    ''' it, as long as fewer than PHONES_MAX - 1 phones are stored. Text before the number is the
    ''' type, with a three-digit area code cut from its end. Text after the number, minus a leading
    ''' x, is the extension. For example, "Fax 512-555-1234" gives the area "512", the number
    ''' "555-1234" and the type "Fax ".
    ''' </summary>
    Private Function bParsePhone(ByRef sLine As String, ByRef sMask As String) As Boolean
        On Error Resume Next

        Dim i As Integer
        Dim n As Integer
        Dim bGot As Boolean
        Dim sPb As String
        Dim lPhoneLen As Integer
        Dim sPa As String
        Dim sPc As String
        Dim sPn As String
        Dim sExt As String
        Dim sPbT As String
        Dim sPExt As String
        Dim sPbM As String

        bGot = False
        sPb = ""
        lPhoneLen = 8
        sPa = ""
        sPb = ""
        sPc = ""
        sPn = ""
        sExt = ""
        sPbT = ""
        sPExt = ""
        sPbM = ""

        'check for 123-1234
        i = sMask.IndexOf("###-####")

        If i < 0 Then
            i = sMask.IndexOf("###.####")
        End If
        If i >= 1 Then
            If sMask(i - 1) = "#" Then
                i = -1
            End If
        End If
        If i >= 0 Then
            If gPhoneNum < PHONES_MAX - 1 Then
                bGot = True
            End If
        End If

        If bGot Then
            'determine phone core length
            Do While (sMask.Length > i + lPhoneLen) AndAlso (sMask(i + lPhoneLen) = "#")
                lPhoneLen += 1
            Loop

            sPb = sLine.Substring(0, i)
            sPbT = sMask.Substring(0, i)
            sPn = sLine.Substring(i, lPhoneLen)
            sPExt = sLine.Substring(i + lPhoneLen)
            sPbM = sMask.Substring(i + lPhoneLen)

            'if ext is not null, then my first letter can be X
            If sPExt.Length > 0 Then
                If sPExt(0) = "X" Or sPExt(0) = "x" Then
                    sPExt = sPExt.Substring(1)
                    sPbM = sPbM.Substring(1)
                End If
            End If
            sLine = ""

            n = sPbT.Length
            If n > 0 Then
                i = 0

                ' The area code is taken only when it sits right before the number: "###-", "###."
                ' or "###A" leaves four characters to cut, and "A###A" leaves five, as in
                ' "(512)555-1234". In every case the three digits start four characters before the
                ' number.
                If sPbT.EndsWith("###-") Then
                    i = 4
                ElseIf sPbT.EndsWith("A###A") Then
                    i = 5
                ElseIf sPbT.EndsWith("###A") Then
                    i = 4
                ElseIf sPbT.EndsWith("###.") Then
                    i = 4
                End If

                If i > 0 Then
                    sPc = sPb.Substring(n - 4, 3)
                    sPb = sPb.Substring(0, n - i)
                End If
            End If

            sPa = sPb
            i = gPhoneNum
            gPhoneNum += 1
            gPhone(i).PType = sPa
            gPhone(i).PCCode = sExt
            gPhone(i).PACode = sPc
            gPhone(i).PNum = sPn
            gPhone(i).PExt = sPExt

            'check for another phone number in ext
            If sPExt.Length > 0 Then
                ' The extension text and its remaining mask are parsed again. If they hold a
                ' second number, it is stored after this one and this entry's extension is
                ' cleared.
                If bParsePhone(sPExt, sPbM) Then
                    gPhone(i).PExt = ""
                End If
            End If
        End If

        bParsePhone = bGot
    End Function
    Private Function bParseURL(ByRef sLine As String) As Boolean
        On Error Resume Next

        Dim b As Boolean
        Dim i As Integer
        Dim p As Integer
        Dim sType As String
        Dim sAddr As String
        Dim sProt(3) As String

        b = False
        sType = ""
        sAddr = ""

        sProt(0) = "http:"
        sProt(1) = "https:"
        sProt(2) = "ftp:"
        sProt(3) = "www."

        For i = 0 To 3
            p = sLine.IndexOf(sProt(i))
            If p = 0 Then
                'if found at beginning then address is whole line and type is blank
                sAddr = sLine
                sType = ""
                Exit For
            ElseIf p > 0 Then
                'must be preceded by a space
                If sLine(p - 1) = " " Then
                    'break on space
                    sAddr = sLine.Substring(p)
                    sType = sLine.Substring(0, p)
                    Exit For
                End If
            End If
        Next i


        If sAddr.Length > 0 Then
            If gWebNum >= WEB_MAX - 1 Then
                b = False
            Else
                b = True
                sLine = ""
                gWeb(gWebNum).WType = sType
                gWeb(gWebNum).WAddr = sAddr
                gWebNum += 1
            End If
        Else
            b = False
        End If

        bParseURL = b
    End Function
    ''' <summary>
    ''' Hides the button pad. PBButtonPadWait calls this after every wait.
    ''' </summary>
    Private Function PBButtonPadOff() As Integer
        On Error Resume Next

        PBButtonPadOff = ExecuteAPIToPBIgnoreResult("BUTTONPAD HIDE")
    End Function
    ''' <summary>
    ''' Sets up the two-button pad: the given send text, Cancel as button 2 and as the cancel
    ''' button, and the caption. It then shows the pad. Each command is sent only after the previous
    ''' one returned 0, and the first failure is returned.
    ''' </summary>
    Private Function PBButtonPadOn(sButtonText As String, sPadCaption As String) As Integer
        On Error Resume Next

        PBButtonPadOn = ExecuteAPIToPBIgnoreResult("BUTTONPAD NUM=2")
        If PBButtonPadOn = 0 Then
            PBButtonPadOn = ExecuteAPIToPBIgnoreResult("BUTTONPAD TEXT1=" & sButtonText)
        End If
        If PBButtonPadOn = 0 Then
            PBButtonPadOn = ExecuteAPIToPBIgnoreResult("BUTTONPAD TEXT2=Cancel")
        End If
        If PBButtonPadOn = 0 Then
            PBButtonPadOn = ExecuteAPIToPBIgnoreResult("BUTTONPAD CANCEL=2")
        End If
        If PBButtonPadOn = 0 Then
            PBButtonPadOn = ExecuteAPIToPBIgnoreResult("BUTTONPAD CAPTION=" & sPadCaption)
        End If
        If PBButtonPadOn = 0 Then
            PBButtonPadOn = ExecuteAPIToPBIgnoreResult("BUTTONPAD SHOW")
        End If
    End Function
    ''' <summary>
    ''' Three-button version used by SendInfo: two action buttons, with Cancel as button 3.
    ''' </summary>
    Private Function PBButtonPadOn3(sB1Text As String, sB2Text As String, sPadCaption As String) As Integer
        '3 button pad
        On Error Resume Next

        PBButtonPadOn3 = ExecuteAPIToPBIgnoreResult("BUTTONPAD NUM=3")
        If PBButtonPadOn3 = 0 Then
            PBButtonPadOn3 = ExecuteAPIToPBIgnoreResult("BUTTONPAD TEXT1=" & sB1Text)
        End If
        If PBButtonPadOn3 = 0 Then
            PBButtonPadOn3 = ExecuteAPIToPBIgnoreResult("BUTTONPAD TEXT2=" & sB2Text)
        End If
        If PBButtonPadOn3 = 0 Then
            PBButtonPadOn3 = ExecuteAPIToPBIgnoreResult("BUTTONPAD TEXT3=Cancel")
        End If
        If PBButtonPadOn3 = 0 Then
            PBButtonPadOn3 = ExecuteAPIToPBIgnoreResult("BUTTONPAD CANCEL=3")
        End If
        If PBButtonPadOn3 = 0 Then
            PBButtonPadOn3 = ExecuteAPIToPBIgnoreResult("BUTTONPAD CAPTION=" & sPadCaption)
        End If
        If PBButtonPadOn3 = 0 Then
            PBButtonPadOn3 = ExecuteAPIToPBIgnoreResult("BUTTONPAD SHOW")
        End If
    End Function
    ''' <summary>
    ''' Returns the number of the clicked pad button, or 0. After a fixed 2-second pumped delay, it
    ''' polls GETCLICK every 10 ms until it gets a non-empty answer, a command fails, or the phone
    ''' book stops being the active application. Only an answer starting with BUTTONPAD_CLICK=
    ''' yields a number, so "BUTTONPAD_CLICK=2" gives 2. The pad is hidden before returning.
    ''' </summary>
    Private Function PBButtonPadWait() As Integer
        On Error Resume Next

        Dim bVal As Boolean
        Dim sAns As String
        Dim tWait As System.DateTime

        PBButtonPadWait = 0
        sAns = ""

        tWait = Now.AddSeconds(2)
        Do While (tWait > Now)
            System.Threading.Thread.Sleep(10)
            Application.DoEvents()
        Loop

        Do While Not bVal
            If ExecuteAPIToPBCleanResult("BUTTONPAD GETCLICK", sAns) = 0 Then
                If sAns.Length > 0 Then
                    If sAns.StartsWith("BUTTONPAD_CLICK=") Then
                        PBButtonPadWait = Val(sAns.Substring("BUTTONPAD_CLICK=".Length).Trim)
                    End If
                    bVal = True
                End If
            Else
                bVal = True
            End If

            If Not bVal Then
                If Not IsPBActive() Then
                    bVal = True
                End If
            End If

            System.Threading.Thread.Sleep(10)
            Application.DoEvents()
        Loop

        Call PBButtonPadOff()
    End Function
    ''' <summary>
    ''' Clears the criteria, sets the given criterion (for example "Last=Smith") and runs the
    ''' search, stopping at the first nonzero status.
    ''' </summary>
    Private Function PBDoSearch(ByVal sSearchFor As String) As Integer
        On Error Resume Next

        PBDoSearch = ExecuteAPIToPBIgnoreResult("CLEARCRITERIA")
        If PBDoSearch = 0 Then
            PBDoSearch = ExecuteAPIToPBIgnoreResult("SETCRITERIA " & sSearchFor)
        End If
        If PBDoSearch = 0 Then
            PBDoSearch = ExecuteAPIToPBIgnoreResult("SEARCH")
        End If
    End Function
    ''' <summary>
    ''' Returns the GETSTATUS answer without its OK: prefix, or an empty string on failure. Callers
    ''' compare it with NORMAL.
    ''' </summary>
    Public Function PBStatus() As String
        On Error Resume Next

        Dim sAns As String

        PBStatus = ""
        sAns = ""

        Call ExecuteAPIToPBCleanResult("GETSTATUS", sAns)
        PBStatus = sAns
    End Function
    ''' <summary>
    ''' Returns the answer to GETSR Num 1 as a number, or 0 on failure. SendInfo treats 0 as no
    ''' contact found or highlighted.
    ''' </summary>
    Private Function PBTopSRNum() As Integer
        On Error Resume Next

        Dim sAns As String

        PBTopSRNum = 0
        sAns = ""

        If ExecuteAPIToPBCleanResult("GETSR Num 1", sAns) = 0 Then
            PBTopSRNum = Val(sAns)
        End If
    End Function
    ''' <summary>
    ''' Counts the zero-length lines at the start, shifts the rest down by that count and reduces
    ''' lLineCount; the slots at the tail keep their old values. A line of spaces stops the scan.
    ''' For example, "", "", "A", "B" with count 4 becomes "A", "B" with count 2. The count is
    ''' returned so that callers can shift parallel arrays the same way.
    ''' </summary>
    Private Function RemoveLeading(ByRef lLineCount As Integer, ByRef sLines() As String) As Integer
        On Error Resume Next

        Dim i As Integer

        RemoveLeading = 0
        For i = 0 To lLineCount - 1
            If sLines(i).Length = 0 Then
                RemoveLeading += 1
            Else
                Exit For
            End If
        Next i

        If RemoveLeading > 0 Then
            lLineCount -= RemoveLeading
            For i = 0 To lLineCount - 1
                sLines(i) = sLines(i + RemoveLeading)
            Next i
        End If
    End Function
    ''' <summary>
    ''' Only lowers lLineCount past the trailing zero-length lines. The array itself is left
    ''' unchanged.
    ''' </summary>
    Private Function RemoveTrailing(ByRef lLineCount As Integer, ByRef sLines() As String) As Integer
        On Error Resume Next

        Dim i As Integer

        RemoveTrailing = 0
        For i = lLineCount - 1 To 0 Step -1
            If sLines(i).Length = 0 Then
                RemoveTrailing += 1
            Else
                Exit For
            End If
        Next i

        If RemoveTrailing > 0 Then
            lLineCount -= RemoveTrailing
        End If
    End Function
    ''' <summary>
    ''' Brings back the window that was recorded before an action, and does nothing when there is no
    ''' owner title. The window finder is called with True as its third argument and, if nothing was
    ''' found, again with False. While those calls return 0, it waits up to 3 seconds, pumping
    ''' messages, until the active window title matches sTitleActive.
    ''' </summary>
    Public Sub ReturnToApp(ByVal sTitleOwner As String, ByVal sTitleActive As String)
        On Error Resume Next

        Dim bIsActive As Boolean
        Dim lStatus As Integer

        bIsActive = False
        lStatus = 0

        If sTitleOwner.Length = 0 Then lStatus = -1

        If lStatus = 0 Then
            Dim fW As AccAppWindowFinder
            fW = New AccAppWindowFinder()
            With fW
                lStatus = .FindWindowByAppTitle(sTitleActive, sTitleOwner, True, True)
                If lStatus = 0 Then bIsActive = .AppIsFound
            End With
        End If

        If lStatus = 0 Then
            If Not bIsActive Then
                Dim fW As AccAppWindowFinder
                fW = New AccAppWindowFinder()
                With fW
                    lStatus = .FindWindowByAppTitle(sTitleActive, sTitleOwner, False, True)
                    If lStatus = 0 Then bIsActive = .AppIsFound
                End With
            End If
        End If

        If lStatus = 0 Then
            Application.DoEvents()
            Application.DoEvents()
            Dim tc As System.DateTime = Now.AddSeconds(3)

            Dim clsAA As clsActiveApp = New clsActiveApp
            If clsAA.GetActiveApp(MyAppFormPtr()) = 0 Then
                Do While (tc > Now And sTitleActive <> clsAA.ActiveWindowTitle)
                    System.Threading.Thread.Sleep(5)
                    Application.DoEvents()
                    If clsAA.GetActiveApp(MyAppFormPtr()) <> 0 Then
                        Exit Sub
                    End If
                Loop
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the handle of the open form named frmToolBar, or IntPtr.Zero if there is none. If
    ''' there are several, the last one enumerated is used.
    ''' </summary>
    Public Function MyAppFormPtr() As IntPtr
        Dim pp As IntPtr = IntPtr.Zero
        For Each f As Form In My.Application.OpenForms
            If f.Name = "frmToolBar" Then
                pp = f.Handle
            End If
        Next
        Return pp
    End Function
    ''' <summary>
    ''' Form counterpart of MyAppFormPtr: returns the frmToolBar form itself, or Nothing.
    ''' </summary>
    Public Function MyAppForm() As Form
        Dim ff As Form = Nothing
        For Each f As Form In My.Application.OpenForms
            If f.Name = "frmToolBar" Then
                ff = f
            End If
        Next
        Return ff
    End Function
    ''' <summary>
    ''' Searches the phone book for the text highlighted in the current window. "default" picks
    ''' EADDR when the text has an @ and Last otherwise. Except for email searches, only the first
    ''' line is kept. Phone text becomes an OR list of spellings, email text the word around the @,
    ''' and web text its first word. The phone book is then started or switched to, and the search
    ''' runs.
    ''' </summary>
    Private Sub SearchPB(ByVal sSearchField As String)
        On Error Resume Next

        Dim sData As String
        Dim sSearchForInstruct As String

        Dim i As Integer
        Dim c As Integer
        Dim r As Integer
        Dim bValid As Boolean
        Dim bGot As Boolean
        Dim bLeadingParen As Boolean
        Dim bMiddleDot As Boolean
        Dim bMiddleDash As Boolean
        Dim sQuote As String

        Dim sPa As String
        Dim sPn As String
        Dim sPt As String
        Dim sPk As String
        Dim sWord() As String

        Dim sSearchFor As String

        Dim sClipboard As String
        Dim lSearchFlags As Integer

        sData = ""
        sPa = ""

        sData = myGetHighlightedText(True).Trim

        If sSearchField.Equals("default", StringComparison.OrdinalIgnoreCase) Then
            If sData.Contains("@") Then sSearchField = "EADDR" Else sSearchField = "Last"
        End If

        If sSearchField.ToUpper <> "EADDR" Then
            i = sData.IndexOf(vbCr)
            If i >= 0 Then
                sData = sData.Substring(0, i).Trim
            End If
            i = sData.IndexOf(vbLf)
            If i >= 0 Then
                sData = sData.Substring(0, i).Trim
            End If
        End If

        If sData.Length = 0 Then
            Exit Sub
        End If

        ' For a phone search, non-digits are stripped from both ends, everything up to a closing
        ' parenthesis is dropped, and spaces are removed. What remains must be digits plus dots or
        ' hyphens. When both dots and hyphens appear, no variants are built and the text is
        ' searched as it is.
        If sSearchField.ToUpper = "PHONE" Then
            sData = sData.Trim
            If sData.Length > 0 Then
                Do While Not Char.IsDigit(sData(0))
                    sData = sData.Substring(1)
                    If sData.Length = 0 Then Exit Do
                Loop
            End If
            If sData.Length > 0 Then
                Do While Not Char.IsDigit(sData(sData.Length - 1))
                    sData = sData.Substring(0, sData.Length - 1)
                    If sData.Length = 0 Then Exit Do
                Loop
            End If
            i = sData.IndexOf(")")
            If i >= 0 Then
                sData = sData.Substring(i + 1).Trim
            End If
            sData = sData.Replace(" ", "")

            bValid = False
            If sData.Length > 0 Then
                bValid = True
                bMiddleDot = False
                bMiddleDash = False
                For i = 0 To sData.Length - 1
                    If Not Char.IsDigit(sData(i)) Then
                        If sData(i) = "." Then
                            bMiddleDot = True
                        ElseIf sData(i) = "-" Then
                            bMiddleDash = True
                        Else
                            bValid = False
                            Exit For
                        End If
                    End If
                Next i
            End If

            ' With a single kind of separator, the number is also offered without separators, with
            ' the other separator and with a space. After duplicates are removed, "555-1234" gives
            ' "555-1234;5551234;555.1234;555 1234". With no separator, the last seven digits are
            ' split after the third: "5125551234" adds "5551234", "555-1234", "555.1234" and "555
            ' 1234".
            If bValid Then
                If bMiddleDot And bMiddleDash Then
                    'do nothing
                ElseIf bMiddleDot Or bMiddleDash Then
                    bGot = True

                    If bMiddleDot Then
                        sPt = "."
                        sPk = "-"
                    Else
                        sPt = "-"
                        sPk = "."
                    End If

                    sPn = sData
                    If sPn.Length >= 8 Then
                        sPa = sPn.Substring(sPn.Length - 8)
                        i = sPa.IndexOf(sPt)
                        r = sPa.LastIndexOf(sPt)
                        If i = r And i = 3 Then
                            'more 123-4567, remove middle
                            sData = sData & ";" & sPa.Replace(sPt, "")
                            If sPn.Length > 8 Then
                                sData = sData & ";" & sPa
                            End If
                        End If
                    End If

                    sData = sData & ";" & sPn.Replace(sPt, "") '1234567
                    sData = sData & ";" & sData.Replace(sPt, sPk) '123-4567
                    sData = sData & ";" & sData.Replace(sPt, " ") '123 4567

                ElseIf sData.Length >= 7 Then
                    'no separator - insert one for each option
                    bGot = True

                    If sData.Length > 7 Then
                        sPa = sData.Substring(sData.Length - 7)
                        sData = sData & ";" & sPa
                    Else
                        'sData is only 7, so use it as default
                        sPa = sData
                    End If
                    sData = sData & ";" & sPa.Substring(0, 3) & "-" & sPa.Substring(3)
                    sData = sData & ";" & sPa.Substring(0, 3) & "." & sPa.Substring(3)
                    sData = sData & ";" & sPa.Substring(0, 3) & " " & sPa.Substring(3)
                End If

                If bGot Then
                    ' An OR search is used only when at least two distinct spellings remain.
                    ' Otherwise bGot is cleared and the plain text is searched.
                    If sData.IndexOf(";") < 0 Then
                        'make sure there is more than one thing to search for
                        bGot = False
                    Else
                        'remove duplicates
                        sWord = sData.Split(New Char() {";"c})
                        sData = ""
                        For i = 0 To UBound(sWord)
                            sPa = sWord(i).Trim
                            If sPa.Length > 0 Then
                                If sData.Length = 0 Then
                                    sData = sPa
                                ElseIf (";" & sData & ";").IndexOf(";" & sPa & ";") < 0 Then
                                    sData = sData & ";" & sPa
                                End If
                            End If
                        Next i
                        If sData.IndexOf(";") < 0 Then
                            'make sure there is more than one thing to search for
                            bGot = False
                        End If
                    End If
                End If

                If bGot Then
                    ' The list is wrapped in double quotes followed by *, the form passed after
                    ' "OR=".
                    sData = """" & sData & """*"
                End If
            End If

        ElseIf sSearchField.ToUpper = "EADDR" Then
            ' For an email search, brackets, punctuation and line breaks become spaces and the
            ' word containing the @ is cut out. For example, "Jo <jo@host>, Sales" gives
            ' "jo@host". Without an @, the first word within the first 40 characters is used.
            sData = sData.Trim
            c = sData.IndexOf("@")
            If c >= 0 Then
                r = ("<>[](){},;:" & vbCr & vbLf).Length - 1
                For i = 0 To r
                    sData = sData.Replace(("<>[](){},;:" & vbCr & vbLf)(i), " "c)
                Next i
                i = sData.IndexOf(" ", c)
                If i >= 0 Then
                    sData = sData.Substring(0, i)
                End If
                i = sData.LastIndexOf(" ", c)
                If i >= 0 Then
                    sData = sData.Substring(i + 1)
                End If
            Else
                sData = sData.Replace(vbCr, "").Replace(vbLf, "")
                If sData.Length > 40 Then
                    sData = sData.Substring(0, 40).Trim
                Else
                    sData = sData.Trim
                End If
                i = sData.IndexOf(" ")
                If i >= 0 Then
                    sData = sData.Substring(0, i)
                End If
            End If

        ElseIf sSearchField.ToUpper = "WADDR" Then
            If sData.Length > 40 Then
                sData = sData.Substring(0, 40).Trim
            Else
                sData = sData.Trim
            End If

            i = sData.IndexOf(" ")
            If i >= 0 Then
                sData = sData.Substring(0, i)
            End If
        End If

        ' StartPB(True) shows a message if the phone book cannot be activated. An empty search
        ' value runs no search.
        If StartPB(True) Then
            If sData.Length > 0 Then
                sSearchForInstruct = ""
                If bGot Then sSearchForInstruct = " OR"
                sSearchForInstruct = sSearchField & sSearchForInstruct & "=" & sData
                Call PBDoSearch(sSearchForInstruct)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Merges the working contact into the loaded entry. If the entry already has a first or last
    ''' name, the parsed name only goes to the notes; otherwise it is written field by field.
    ''' Addresses, phones, emails and web items are placed after the entry's existing ones, up to
    ''' each maximum, and overflow goes to the notes, which are written last. Each command runs only
    ''' while the status is 0.
    ''' </summary>
    Private Function SendDataToPB() As Integer
        On Error Resume Next

        Dim lMin As Integer
        Dim lMax As Integer

        Dim i As Integer
        Dim c As Integer
        Dim n As Integer
        Dim sAns As String
        Dim sCmd As String
        Dim sIndex As String

        sAns = ""
        sCmd = ""
        sIndex = ""

        'name
        If gName.bUsed Then
            SendDataToPB = ExecuteAPIToPBCleanResult("GETNAME FIRST LAST", sAns)
            If SendDataToPB <> 0 Then
            ElseIf sAns.Length > 0 Then
                sAns = (gName.NTitle & " " & gName.NFirst & " " & gName.NMid & " " & gName.NLast & " " & gName.NPost).Trim
                If sAns.Length > 0 Then gNotesPublic = gNotesPublic & sAns & vbCrLf
                If gName.NNick.Length > 0 Then gNotesPublic = gNotesPublic & gName.NNick & vbCrLf
            Else
                sCmd = "SETNAME "

                If gName.NTitle.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "TITLE=" & gName.NTitle)
                If gName.NFirst.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "FIRST=" & gName.NFirst)
                If gName.NMid.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "MIDDLE=" & gName.NMid)
                If gName.NLast.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "LAST=" & gName.NLast)
                If gName.NPost.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "POST=" & gName.NPost)
                If gName.NNick.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "NICK=" & gName.NNick)

            End If
        End If

        'address
        If gAddrNum > 0 Then
            ' lMin is the entry's current address count, so new addresses start at index lMin + 1.
            ' With 8 existing addresses and 3 parsed, lMax is 10: indices 9 and 10 receive
            ' gAddr(0) and gAddr(1), and gAddr(2) goes into the notes field by field.
            SendDataToPB = ExecuteAPIToPBCleanResult("GETADDRESS", sAns)

            If SendDataToPB = 0 Then
                lMin = Val(sAns)
                If lMin < 0 Then lMin = 0
                lMax = lMin + gAddrNum
                If lMax > ADDR_MAX Then lMax = ADDR_MAX

                sCmd = "SETADDRESS "
                For c = lMin To lMax - 1
                    sIndex = " " & (c + 1).ToString & "="
                    i = c - lMin

                    If gAddr(i).AType.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "TYPE" & sIndex & gAddr(i).AType)
                    If gAddr(i).Position.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "POS" & sIndex & gAddr(i).Position)
                    If gAddr(i).Company.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "COMPANY" & sIndex & gAddr(i).Company)
                    If gAddr(i).Dept.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "DEPT" & sIndex & gAddr(i).Dept)
                    If gAddr(i).Street1.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "STREET1" & sIndex & gAddr(i).Street1)
                    If gAddr(i).Street2.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "STREET2" & sIndex & gAddr(i).Street2)
                    If gAddr(i).City.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "CITY" & sIndex & gAddr(i).City)
                    If gAddr(i).State.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "STATE" & sIndex & gAddr(i).State)
                    If gAddr(i).Zip.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "ZIP" & sIndex & gAddr(i).Zip)
                    If gAddr(i).Country.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "COUNTRY" & sIndex & gAddr(i).Country)
                Next c

                For c = (lMax - lMin) To gAddrNum - 1
                    If gAddr(c).AType <> "" Then gNotesPublic = gNotesPublic & gAddr(c).AType & vbCrLf
                    If gAddr(c).Position <> "" Then gNotesPublic = gNotesPublic & gAddr(c).Position & vbCrLf
                    If gAddr(c).Company <> "" Then gNotesPublic = gNotesPublic & gAddr(c).Company & vbCrLf
                    If gAddr(c).Dept <> "" Then gNotesPublic = gNotesPublic & gAddr(c).Dept & vbCrLf
                    If gAddr(c).Street1 <> "" Then gNotesPublic = gNotesPublic & gAddr(c).Street1 & vbCrLf
                    If gAddr(c).Street2 <> "" Then gNotesPublic = gNotesPublic & gAddr(c).Street2 & vbCrLf
                    If gAddr(c).City <> "" Then gNotesPublic = gNotesPublic & gAddr(c).City & vbCrLf
                    If gAddr(c).State <> "" Then gNotesPublic = gNotesPublic & gAddr(c).State & vbCrLf
                    If gAddr(c).Zip <> "" Then gNotesPublic = gNotesPublic & gAddr(c).Zip & vbCrLf
                    If gAddr(c).Country <> "" Then gNotesPublic = gNotesPublic & gAddr(c).Country & vbCrLf
                Next c
            End If
        End If

        'phone
        If gPhoneNum > 0 Then
            ' Phones follow the same placement rule. A phone that does not fit becomes one notes
            ' line made of its non-empty parts.
            SendDataToPB = ExecuteAPIToPBCleanResult("GETPHONE", sAns)

            If SendDataToPB = 0 Then
                lMin = Val(sAns)
                If lMin < 0 Then lMin = 0
                lMax = lMin + gPhoneNum
                If lMax > PHONES_MAX Then lMax = PHONES_MAX

                sCmd = "SETPHONE "
                For c = lMin To lMax - 1
                    sIndex = " " & Format(c + 1) & "="
                    i = c - lMin

                    If gPhone(i).PType.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "TYPE" & sIndex & gPhone(i).PType)
                    If gPhone(i).PCCode.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "COUNTRY" & sIndex & gPhone(i).PCCode)
                    If gPhone(i).PACode.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "AREA" & sIndex & gPhone(i).PACode)
                    If gPhone(i).PNum.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "PHONE" & sIndex & gPhone(i).PNum)
                    If gPhone(i).PExt.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "EXT" & sIndex & gPhone(i).PExt)
                Next c

                For c = (lMax - lMin) To gPhoneNum - 1
                    sAns = gPhone(c).PType
                    If gPhone(c).PCCode <> "" Then sAns = sAns & " " & gPhone(c).PCCode
                    If gPhone(c).PACode <> "" Then sAns = sAns & " " & gPhone(c).PACode
                    If gPhone(c).PNum <> "" Then sAns = sAns & " " & gPhone(c).PNum
                    If gPhone(c).PExt <> "" Then sAns = sAns & " " & gPhone(c).PExt
                    gNotesPublic = gNotesPublic & sAns.Trim & vbCrLf
                Next c
            End If
        End If

        'email
        If gEmailNum > 0 Then
            ' Emails follow the same placement rule, and an overflowing email becomes a "type
            ' address" line in the notes.
            SendDataToPB = ExecuteAPIToPBCleanResult("GETEMAIL", sAns)

            If SendDataToPB = 0 Then
                lMin = Val(sAns)
                If lMin < 0 Then lMin = 0
                lMax = lMin + gEmailNum
                If lMax > EMAIL_MAX Then lMax = EMAIL_MAX

                sCmd = "SETEMAIL "
                For c = lMin To lMax - 1
                    sIndex = " " & Format(c + 1) & "="
                    i = c - lMin

                    If gEmail(i).EType.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "TYPE" & sIndex & gEmail(i).EType)
                    If gEmail(i).EAddr.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "ADDRESS" & sIndex & gEmail(i).EAddr)
                Next c

                For c = (lMax - lMin) To gEmailNum - 1
                    sAns = (gEmail(c).EType & " " & gEmail(c).EAddr).Trim
                    gNotesPublic = gNotesPublic & sAns & vbCrLf
                Next c
            End If
        End If

        'Web
        If gWebNum > 0 Then
            ' Web entries follow the same placement rule, with overflow written to the notes as
            ' "type address".
            SendDataToPB = ExecuteAPIToPBCleanResult("GETWEB", sAns)

            If SendDataToPB = 0 Then
                lMin = Val(sAns)
                If lMin < 0 Then lMin = 0
                lMax = lMin + gWebNum
                If lMax > WEB_MAX Then lMax = WEB_MAX

                sCmd = "SETWEB "
                For c = lMin To lMax - 1
                    sIndex = " " & Format(c + 1) & "="
                    i = c - lMin

                    If gWeb(i).WType.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "TYPE" & sIndex & gWeb(i).WType)
                    If gWeb(i).WAddr.Length > 0 And SendDataToPB = 0 Then SendDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "ADDRESS" & sIndex & gWeb(i).WAddr)
                Next c

                For c = (lMax - lMin) To gWebNum - 1
                    sAns = (gWeb(c).WType & " " & gWeb(c).WAddr).Trim
                    gNotesPublic = gNotesPublic & sAns & vbCrLf
                Next c
            End If
        End If

        'notes
        If gNotesPublic.Length > 0 And SendDataToPB = 0 Then
            ' The notes are sent with SETNOTESAPPEND here, while SendNewDataToPB, which fills a
            ' fresh entry, uses SETNOTES.
            SendDataToPB = ExecuteAPIToPBIgnoreResult("SETNOTESAPPEND " & gNotesPublic)
        End If

    End Function
    ''' <summary>
    ''' Sends highlighted text to an existing or new contact. It returns -101 when started inside
    ''' the phone book (except with the clipboard option), -102 when there are no lines, -103 when
    ''' the phone book cannot start, and -104 when it is off its main screen. After parsing and
    ''' searching, a three-button pad offers merge, new contact, or cancel. lDataOption is ByRef and
    ''' becomes SI_ANY for the clipboard case.
    ''' </summary>
    Private Function SendInfo(ByRef lDataOption As Integer) As Integer

        On Error Resume Next

        Dim sDialog As String
        Dim lPosParen As Integer
        Dim lBtnClick As Integer
        Dim sData As String
        Dim sCurOwnerTitle As String
        Dim sCurActiveTitle As String
        Dim bRetry As Boolean
        Dim lNum As Integer
        Dim sLines() As String

        sData = ""
        sCurOwnerTitle = ""
        sCurActiveTitle = ""
        sDialog = ""

        If SendInfo = 0 Then
            If lDataOption <> SI_CLIPBOARD Then
                If IsPBActive() Then SendInfo = -101
            End If
        End If
        If SendInfo = 0 Then
            sCurOwnerTitle = mActiveApp.ActiveOwnerTitle
            sCurActiveTitle = mActiveApp.ActiveWindowTitle

            If lDataOption = SI_CLIPBOARD Then
                sData = myGetHighlightedText(False)
                lDataOption = SI_ANY
            Else
                sData = myGetHighlightedText(True)
            End If

            lNum = ParseLines(sData, sLines)
            If lNum = 0 Then
                SendInfo = -102
            End If
        End If

        If SendInfo = 0 Then
            If Not StartPB(True) Then
                SendInfo = -103
            End If
        End If
        If SendInfo = 0 Then
            If Not PBStatus() = "NORMAL" Then
                csMsgBox("Return the Phone Book to the main search screen and try again.")
                Call StartPB(True)
                SendInfo = -104
            End If
        End If

        If SendInfo = 0 Then
            Call LinesToData(lNum, sLines, lDataOption)

            ' The parsed last name is searched first. When the top result number is 0, or there is
            ' no last name, the first address's company is searched instead.
            If gName.NLast.Length > 0 Then
                Call PBDoSearch("Last=" & gName.NLast)
                If PBTopSRNum() = 0 Then
                    If gAddrNum > 0 And gAddr(0).Company <> "" Then
                        Call PBDoSearch("Company=" & gAddr(0).Company)
                    End If
                End If
            Else
                If gAddrNum > 0 And gAddr(0).Company <> "" Then
                    Call PBDoSearch("Company=" & gAddr(0).Company)
                End If
            End If

            bRetry = False
            Do While (SendInfo = 0 And Not bRetry)
                bRetry = True

                ' The pad caption is the owner title up to and including the first " - ", trimmed,
                ' or "Send". For example, "Report.docx - Editor" gives "Report.docx -". myGetEntry
                ' keeps the part after the separator instead.
                If String.IsNullOrWhiteSpace(sCurOwnerTitle) Then
                    sDialog = "Send"
                Else
                    sDialog = sCurOwnerTitle.Trim()
                    lPosParen = sDialog.IndexOf(" - ")
                    If lPosParen >= 1 Then
                        sDialog = sDialog.Substring(0, lPosParen + 3).Trim()
                    End If
                    If sDialog.Length < 4 Then sDialog = "Send"
                End If
                Call PBButtonPadOn3("Add To &Contact", "&New Contact", sDialog)
                lBtnClick = PBButtonPadWait()
                ' Button 1 needs a highlighted result; otherwise a message is shown and the pad
                ' reappears. LOADENTRY 0 1, SendDataToPB and BUTTON EDITLOADED then run in turn,
                ' each only after the previous one returned 0.
                If lBtnClick = 1 Then
                    If PBTopSRNum() = 0 Then
                        bRetry = False
                        csMsgBox("You must highlight a phone book contact.")
                        Call SwitchToPB()
                    Else
                        SendInfo = ExecuteAPIToPBIgnoreResult("LOADENTRY 0 1")
                        If SendInfo = 0 Then SendInfo = SendDataToPB()
                        If SendInfo = 0 Then SendInfo = ExecuteAPIToPBIgnoreResult("BUTTON EDITLOADED")
                    End If

                ElseIf lBtnClick = 2 Then
                    ' Button 2 creates a new entry and fills it with SendNewDataToPB. Any other
                    ' button only returns focus.
                    SendInfo = ExecuteAPIToPBIgnoreResult("NEWENTRY 1")
                    If SendInfo = 0 Then SendInfo = SendNewDataToPB()
                    If SendInfo = 0 Then SendInfo = ExecuteAPIToPBIgnoreResult("BUTTON NEWLOADED")

                Else
                    Call ReturnToApp(sCurOwnerTitle, sCurActiveTitle)

                End If
            Loop
        End If

    End Function
    ''' <summary>
    ''' Escapes text for SendKeys. Line feeds are dropped, braces become {{} and {}}, and each of (
    ''' ) [ ] + % ~ ^ is wrapped in braces. Braces are first swapped for control characters 1 and 2,
    ''' so the closing brace inside "{{}" is not escaped a second time. For example, "a+(b)" becomes
    ''' "a{+}{(}b{)}".
    ''' </summary>
    Private Function SendKeysPrep(ByVal sSend As String) As String
        On Error Resume Next

        Dim i As Integer

        sSend = sSend.Replace(vbLf, "")
        If sSend.Length > 0 Then
            sSend = sSend.Replace("{", Chr(1)).Replace("}", Chr(2))
            sSend = sSend.Replace(Chr(1), "{{}").Replace(Chr(2), "{}}")

            For i = 0 To ("()[]+%~^").Length - 1
                sSend = sSend.Replace(("()[]+%~^")(i), "{" & ("()[]+%~^")(i) & "}")
            Next i
        End If

        Return sSend
    End Function
    ''' <summary>
    ''' When Caps Lock is on, a {CAPSLOCK} keystroke is sent ahead of the text, toggling it off
    ''' before typing. Any exception from sending is swallowed.
    ''' </summary>
    Private Sub mySendKeys(ByVal sKeys As String, ByVal bWait As Boolean)
        Try
            If My.Computer.Keyboard.CapsLock Then
                My.Computer.Keyboard.SendKeys("{CAPSLOCK}" & sKeys, bWait)
            Else
                My.Computer.Keyboard.SendKeys(sKeys, bWait)
            End If
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Fills a freshly created entry. It writes the name fields when a name was parsed, and the
    ''' first address's company also as SETNAME COMPANY. It then writes every stored address, phone,
    ''' email and web item at one-based indices 1 to count, and finally the notes with SETNOTES,
    ''' stopping at the first nonzero status.
    ''' </summary>
    Private Function SendNewDataToPB() As Integer
        On Error Resume Next

        Dim i As Integer
        Dim sAns As String
        Dim sCmd As String
        Dim sIndex As String

        sAns = ""
        sCmd = ""
        sIndex = ""

        'name
        If gName.bUsed Then
            sCmd = "SETNAME "

            If gName.NTitle.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "TITLE=" & gName.NTitle)
            If gName.NFirst.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "FIRST=" & gName.NFirst)
            If gName.NMid.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "MIDDLE=" & gName.NMid)
            If gName.NLast.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "LAST=" & gName.NLast)
            If gName.NPost.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "POST=" & gName.NPost)
            If gName.NNick.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "NICK=" & gName.NNick)
        End If

        'company goes at the end of the name
        If gAddrNum > 0 Then
            If gAddr(0).Company.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult("SETNAME COMPANY=" & gAddr(0).Company)
        End If

        'address
        For i = 0 To gAddrNum - 1
            sIndex = " " & Format(i + 1) & "="

            sCmd = "SETADDRESS "
            If gAddr(i).AType.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "TYPE" & sIndex & gAddr(i).AType)
            If gAddr(i).Position.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "POS" & sIndex & gAddr(i).Position)
            If gAddr(i).Company.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "COMPANY" & sIndex & gAddr(i).Company)
            If gAddr(i).Dept.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "DEPT" & sIndex & gAddr(i).Dept)
            If gAddr(i).Street1.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "STREET1" & sIndex & gAddr(i).Street1)
            If gAddr(i).Street2.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "STREET2" & sIndex & gAddr(i).Street2)
            If gAddr(i).City.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "CITY" & sIndex & gAddr(i).City)
            If gAddr(i).State.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "STATE" & sIndex & gAddr(i).State)
            If gAddr(i).Zip.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "ZIP" & sIndex & gAddr(i).Zip)
            If gAddr(i).Country.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "COUNTRY" & sIndex & gAddr(i).Country)
        Next i

        'phones
        For i = 0 To gPhoneNum - 1
            sIndex = " " & Format(i + 1) & "="

            sCmd = "SETPHONE "
            If gPhone(i).PType.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "TYPE" & sIndex & gPhone(i).PType)
            If gPhone(i).PCCode.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "COUNTRY" & sIndex & gPhone(i).PCCode)
            If gPhone(i).PACode.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "AREA" & sIndex & gPhone(i).PACode)
            If gPhone(i).PNum.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "PHONE" & sIndex & gPhone(i).PNum)
            If gPhone(i).PExt.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "EXT" & sIndex & gPhone(i).PExt)
        Next i

        'email
        For i = 0 To gEmailNum - 1
            sIndex = " " & Format(i + 1) & "="

            sCmd = "SETEMAIL "
            If gEmail(i).EType.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "TYPE" & sIndex & gEmail(i).EType)
            If gEmail(i).EAddr.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "ADDRESS" & sIndex & gEmail(i).EAddr)
        Next i

        'web
        For i = 0 To gWebNum - 1
            sIndex = " " & Format(i + 1) & "="

            sCmd = "SETWEB "
            If gWeb(i).WType.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "TYPE" & sIndex & gWeb(i).WType)
            If gWeb(i).WAddr.Length > 0 And SendNewDataToPB = 0 Then SendNewDataToPB = ExecuteAPIToPBIgnoreResult(sCmd & "ADDRESS" & sIndex & gWeb(i).WAddr)
        Next i

        'notes
        If gNotesPublic.Length > 0 And SendNewDataToPB = 0 Then
            SendNewDataToPB = ExecuteAPIToPBIgnoreResult("SETNOTES " & gNotesPublic)
        End If

    End Function
    ''' <summary>
    ''' Same preparation steps and status codes as SendInfo, but with no search and no button pad:
    ''' the parsed data goes straight into a new entry. Returns the first nonzero status.
    ''' </summary>
    Private Function SendNewInfo(ByVal lDataOption As Integer) As Integer

        On Error Resume Next

        Dim lStatus As Integer
        Dim sData As String
        Dim lNum As Integer
        Dim sLines(0) As String

        lStatus = 0
        sData = ""

        If lDataOption <> SI_CLIPBOARD Then
            If IsPBActive() Then lStatus = -101
        End If

        If lStatus = 0 Then
            If lDataOption = SI_CLIPBOARD Then
                sData = myGetHighlightedText(False)
                lDataOption = SI_ANY
            Else
                sData = myGetHighlightedText(True)
            End If
        End If

        If lStatus = 0 Then
            lNum = ParseLines(sData, sLines)
            If lNum = 0 Then
                lStatus = -102
            End If
        End If

        If lStatus = 0 Then
            If Not StartPB(True) Then
                lStatus = -103
            End If
        End If
        If lStatus = 0 Then
            If Not PBStatus() = "NORMAL" Then
                csMsgBox("Return the Phone Book to the main search screen and try again.")
                Call StartPB(True)
                lStatus = -104
            End If
        End If

        If lStatus = 0 Then
            Call LinesToData(lNum, sLines, lDataOption)
        End If

        If lStatus = 0 Then
            lStatus = ExecuteAPIToPBIgnoreResult("NEWENTRY 1")
            If lStatus = 0 Then lStatus = SendNewDataToPB()
            If lStatus = 0 Then lStatus = ExecuteAPIToPBIgnoreResult("BUTTON NEWLOADED")
        End If

        SendNewInfo = lStatus

    End Function
    ''' <summary>
    ''' Dispatches a toolbar action. Focus first goes back to the window recorded in ActiveApp, so
    ''' the copy keystrokes and typed output reach it. Each menu value then maps to one search
    ''' field, get-contact option or send option, and the results of the called routines are not
    ''' checked here.
    ''' </summary>
    Public Sub ToolBarAction(uActionID As AccIXRERIAMenus.IXRERIAActionID_Enum)
        On Error Resume Next

        Dim lDataOption As Integer

        Call ReturnToApp(mActiveApp.ActiveOwnerTitle, mActiveApp.ActiveWindowTitle)

        Select Case uActionID
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.PhoneBook_Default : Call StartPB(True)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SearchPhoneBook_Default : Call SearchPB("default")
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SearchPhoneBook_LastName : Call SearchPB("Last")
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SearchPhoneBook_FirstName : Call SearchPB("First")
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SearchPhoneBook_Company : Call SearchPB("Company")
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SearchPhoneBook_Phone : Call SearchPB("Phone")
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SearchPhoneBook_Email : Call SearchPB("EAddr")
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SearchPhoneBook_Web : Call SearchPB("WAddr")
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SearchPhoneBook_AnyNotes : Call SearchPB("Notes")
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.GetContact_Default : Call myGetEntry(GE_NAMEADDR1)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.GetContact_NameAddress : Call myGetEntry(GE_NAMEADDR1)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.GetContact_NameAddressPhones : Call myGetEntry(GE_NAMEADDR1PHONE)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.GetContact_NameAddress2 : Call myGetEntry(GE_NAMEADDR2)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.GetContact_NameAddress2Phones : Call myGetEntry(GE_NAMEADDR2PHONE)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.GetContact_Email : Call myGetEntry(GE_EMAIL)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.GetContact_Web : Call myGetEntry(GE_WEB)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.GetContact_Phone : Call myGetEntry(GE_PHONE)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.GetContact_Fax : Call myGetEntry(GE_FAX)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.GetContact_Name : Call myGetEntry(GE_NAME)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.GetContact_Company : Call myGetEntry(GE_COMP)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToContact_Default : lDataOption = SI_ANY : Call SendInfo(lDataOption)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToContact_NameOnFirstLine : lDataOption = SI_NAME : Call SendInfo(lDataOption)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToContact_CompanyOnFirstLine : lDataOption = SI_COMP : Call SendInfo(lDataOption)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToContact_NameThenCompany : lDataOption = SI_NAMECOMP : Call SendInfo(lDataOption)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToContact_CompanyThenName : lDataOption = SI_COMPNAME : Call SendInfo(lDataOption)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToContact_Email : lDataOption = SI_EMAIL : Call SendInfo(lDataOption)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToContact_Web : lDataOption = SI_WEB : Call SendInfo(lDataOption)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToContact_PublicNotes : lDataOption = SI_NOTES : Call SendInfo(lDataOption)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToContact_Clipboard : lDataOption = SI_CLIPBOARD : Call SendInfo(lDataOption)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToNewContact_Default : Call SendNewInfo(SI_ANY)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToNewContact_NameOnFirstLine : Call SendNewInfo(SI_NAME)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToNewContact_CompanyOnFirstLine : Call SendNewInfo(SI_COMP)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToNewContact_NameThenCompany : Call SendNewInfo(SI_NAMECOMP)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToNewContact_CompanyThenName : Call SendNewInfo(SI_COMPNAME)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToNewContact_Email : Call SendNewInfo(SI_EMAIL)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToNewContact_Web : Call SendNewInfo(SI_WEB)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToNewContact_PublicNotes : Call SendNewInfo(SI_NOTES)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.SendToNewContact_Clipboard : Call SendNewInfo(SI_CLIPBOARD)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.Calendar_Default : Call StartCal(True)
            Case AccIXRERIAMenus.IXRERIAActionID_Enum.IxreriaScript : Call myShowScripts()
        End Select

    End Sub
    ''' <summary>
    ''' Shows the script picker. A nonzero SetupForm status skips the dialog and reports the form's
    ''' error text. After the dialog closes, focus returns to the original window and the chosen
    ''' script runs if its file exists. Any nonzero status or exception is shown in a message box in
    ''' Finally.
    ''' </summary>
    Private Function myShowScripts() As Integer
        Dim b As Boolean
        Dim sInstall As String
        Dim sScriptToRun As String

        myShowScripts = 0
        sInstall = ""
        sScriptToRun = ""

        Try
            Using fS As New frmIxreriaScripts
                With fS
                    myShowScripts = .SetupForm()
                    If myShowScripts <> 0 Then
                        sInstall = .ErrorDescription
                    Else
                        Call .ShowDialog()
                        sScriptToRun = .ScriptToRun
                    End If
                End With
            End Using
            Call ReturnToApp(mActiveApp.ActiveOwnerTitle, mActiveApp.ActiveWindowTitle)
            If Not String.IsNullOrWhiteSpace(sScriptToRun) Then
                If File.Exists(sScriptToRun) Then
                    Call myRunScript(sScriptToRun)
                End If
            End If

        Catch ex As Exception
            myShowScripts = -102
            sInstall = ex.ToString()

        Finally
            If myShowScripts <> 0 Then
                MsgBox("Script Error: " & Environment.NewLine & sInstall)
            End If
        End Try

    End Function
    ''' <summary>
    ''' Runs one script file through IxreriaScriptExecute, handing it the same ActiveApp. It returns
    ''' -101 for a missing file, -102 for an exception, and otherwise the executor's status, whose
    ''' ErrorDescription is shown when nonzero.
    ''' </summary>
    Private Function myRunScript(ByVal sScriptFile As String) As Integer
        Dim b As Boolean
        Dim sInstall As String

        myRunScript = 0
        sInstall = ""

        Try
            If Not String.IsNullOrWhiteSpace(sScriptFile) AndAlso File.Exists(sScriptFile) Then
                Dim sce As IxreriaScriptExecute = New IxreriaScriptExecute()
                sce.ActiveApp = mActiveApp
                sce.ScriptFileName = sScriptFile
                myRunScript = sce.Execute()
                If myRunScript <> 0 Then sInstall = sce.ErrorDescription
                sce = Nothing
            Else
                myRunScript = -101
                sInstall = "The script does not exist."
            End If

        Catch ex As Exception
            myRunScript = -102
            sInstall = ex.ToString()

        Finally
            If myRunScript <> 0 Then
                MsgBox("Script Error: " & Environment.NewLine & sInstall)
            End If
        End Try

    End Function
    ''' <summary>
    ''' Returns the text before the first occurrence of sTestChar's first character and puts the
    ''' trimmed text after it into sLineOut. For example, "a:b" with ":" gives "a" and "b". When the
    ''' character is absent or sTestChar is empty, the whole input comes back and sLineOut is empty.
    ''' </summary>
    Private Function UpToChar(ByVal sLineIn As String, ByRef sLineOut As String, ByVal sTestChar As String) As String
        On Error Resume Next

        Dim i As Integer

        UpToChar = sLineIn
        If sTestChar.Length > 1 Then sTestChar = sTestChar(0)

        sLineOut = ""
        If sTestChar.Length > 0 Then
            i = sLineIn.IndexOf(sTestChar)
            If i >= 0 Then
                UpToChar = sLineIn.Substring(0, i)
                sLineOut = sLineIn.Substring(i + 1).Trim
            End If
        End If
    End Function
    ''' <summary>
    ''' Public wrapper around the title-based switch to the phone book.
    ''' </summary>
    Public Function SwitchToPB() As Boolean
        On Error Resume Next

        Return mySwitchToPhoneBook()
    End Function
    ''' <summary>
    ''' Makes the phone book the active application, launching it if no process is running, and
    ''' returns whether that worked. Only after a fresh launch, and when bWaitForActive is set, it
    ''' retries the switch for up to 20 seconds and then waits 2 more seconds while pumping
    ''' messages. bDoMsg shows the executable path when activation fails.
    ''' </summary>
    Public Function StartPB(ByVal bDoMsg As Boolean, Optional ByVal bWaitForActive As Boolean = True) As Boolean
        On Error Resume Next

        Dim bWasRunning As Boolean
        Dim bIsRunning As Boolean
        Dim tExpire As System.DateTime

        bWasRunning = IsPBRunning()

        If bWasRunning Then
            bIsRunning = mySwitchToPhoneBook()
        Else
            bIsRunning = myStartPhoneBook()
        End If

        If bDoMsg And Not bIsRunning Then
            csMsgBox("The Phone Book application could not be activated." & vbCrLf & "(" & myPhoneBookExe() & ")")
        End If

        If bWaitForActive And bIsRunning And Not bWasRunning Then

            'Time expires in 20 seconds
            tExpire = Now.AddSeconds(20)

            Do While ((tExpire > Now) And (Not mySwitchToPhoneBook()))
                System.Threading.Thread.Sleep(5)
                Application.DoEvents()
            Loop

            tExpire = Now.AddSeconds(2)
            Do While (tExpire > Now)
                System.Threading.Thread.Sleep(5)
                Application.DoEvents()
            Loop

        End If

        Return bIsRunning
    End Function
    ''' <summary>
    ''' Launches the executable through clsShellExec3, adding /MIN when bMinimized is set. True
    ''' means only that the launch call was made with a non-blank path.
    ''' </summary>
    Private Function myStartPhoneBook(Optional ByVal bMinimized As Boolean = False) As Boolean
        Dim bVal As Boolean
        Dim sPhoneBookExe As String

        Try
            bVal = False

            sPhoneBookExe = myPhoneBookExe()
            If Not String.IsNullOrWhiteSpace(sPhoneBookExe) Then
                Dim sParam As String = ""

                If (bMinimized) Then
                    sParam = "/MIN"
                End If

                Dim se3 As New clsShellExec3
                se3.ShellExecuteOpen2(sPhoneBookExe, sParam, "")

                bVal = True
            End If

            Return bVal

        Catch
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Looks the phone book up by its executable name, with True as the finder's second argument,
    ''' and returns AppIsFound. Any exception gives False.
    ''' </summary>
    Private Function mySwitchToPhoneBook_byExe() As Boolean
        Dim bVal As Boolean
        Dim sExeName As String

        Try
            bVal = False
            sExeName = "oadbook.exe"

            Dim fA As AccAppFinder
            fA = New AccAppFinder()
            If fA.FindAppByExe(sExeName, True) = 0 Then
                bVal = fA.AppIsFound
            End If

            Return bVal

        Catch
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Looks the phone book up by its main window title, with True as the finder's second argument.
    ''' Any exception gives False.
    ''' </summary>
    Private Function mySwitchToPhoneBook_byTitle() As Boolean
        Dim bVal As Boolean
        Dim sTitle As String

        Try
            bVal = False
            sTitle = "Office Accelerator Phone Book"
            Dim fA As AccAppFinder
            fA = New AccAppFinder()
            If fA.FindAppByTitle(sTitle, True) = 0 Then
                bVal = fA.AppIsFound
            End If

            Return bVal

        Catch
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Same title lookup as mySwitchToPhoneBook_byTitle. This is the one StartPB and SwitchToPB
    ''' call.
    ''' </summary>
    Private Function mySwitchToPhoneBook() As Boolean
        Dim bVal As Boolean
        Dim sTitle As String

        Try
            bVal = False
            sTitle = "Office Accelerator Phone Book"

            Dim fA As AccAppFinder
            fA = New AccAppFinder()
            If fA.FindAppByTitle(sTitle, True) = 0 Then
                bVal = fA.AppIsFound
            End If

            Return bVal

        Catch
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Returns the folder of the phone book executable: the program's own folder when the file is
    ''' there, otherwise a fixed subfolder of Program Files. Returns an empty string on error.
    ''' </summary>
    Private Function myOAPath() As String
        Dim sExe As String
        Dim sDir As String

        myOAPath = ""

        Try
            sExe = "oadbook.exe"
            sDir = My.Application.Info.DirectoryPath
            If My.Computer.FileSystem.FileExists(Path.Combine(sDir, sExe)) Then
                Return sDir
            End If

            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "ZenroVan", "Office Accelerator")

        Catch
            Return ""

        End Try

    End Function
    Private Function myPhoneBookExe() As String
        Return Path.Combine(myOAPath(), "oadbook.exe")
    End Function
    ''' <summary>
    ''' Calendar counterpart of StartPB. It retries the switch for up to 10 seconds after a fresh
    ''' launch, with no extra pause afterwards.
    ''' </summary>
    Private Function StartCal(ByVal bDoMsg As Boolean, Optional ByVal bWaitForActive As Boolean = True) As Boolean
        On Error Resume Next

        Dim bWasRunning As Boolean
        Dim bIsRunning As Boolean
        Dim tExpire As System.DateTime

        bWasRunning = IsCalRunning()

        If bWasRunning Then
            bIsRunning = mySwitchToCalendar()
        Else
            bIsRunning = myStartCalendar()
        End If

        If bDoMsg And Not bIsRunning Then
            csMsgBox("The Calendar application could not be activated." & vbCrLf & "(" & myCalendarExe() & ")")
        End If

        If bWaitForActive And bIsRunning And Not bWasRunning Then

            'Time expires in 10 seconds
            tExpire = Now.AddSeconds(10)

            Do While ((tExpire > Now) And (Not mySwitchToCalendar()))
                System.Threading.Thread.Sleep(5)
                Application.DoEvents()
            Loop

        End If

        Return bIsRunning
    End Function
    ''' <summary>
    ''' Finds the calendar by its window title. The finder reference is released before the result
    ''' is returned.
    ''' </summary>
    Private Function mySwitchToCalendar() As Boolean
        Dim bVal As Boolean
        Dim sTitle As String

        Try
            bVal = False
            sTitle = "Office Accelerator Calendar"

            Dim fA As AccAppFinder
            fA = New AccAppFinder()
            If fA.FindAppByTitle(sTitle, True) = 0 Then
                bVal = fA.AppIsFound
            End If
            fA = Nothing

            Return bVal

        Catch
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Launches the calendar executable, with /MIN when bMinimized is set. True means only that the
    ''' launch call was made.
    ''' </summary>
    Private Function myStartCalendar(Optional ByVal bMinimized As Boolean = False) As Boolean
        Dim bVal As Boolean
        Dim sCaladarExe As String

        Try
            bVal = False

            sCaladarExe = myCalendarExe()
            If Not String.IsNullOrWhiteSpace(sCaladarExe) Then
                Dim sParam As String = ""

                If (bMinimized) Then
                    sParam = "/MIN"
                End If

                Dim se3 As New clsShellExec3
                se3.ShellExecuteOpen2(sCaladarExe, sParam, "")

                bVal = True
            End If

            Return bVal

        Catch
            Return False

        End Try

    End Function
    Private Function myCalendarExe() As String
        Return Path.Combine(myOAPath(), "oacal.exe")
    End Function
    ''' <summary>
    ''' When the calendar process is running, passes the message and up to three parameters to
    ''' SendMessageNoWait with the null GUID. Otherwise nothing is sent.
    ''' </summary>
    Private Sub SendMessageToCalendar(ByVal sMessage As String, Optional ByVal sParam1 As String = "", Optional ByVal sParam2 As String = "", Optional ByVal sParam3 As String = "")
        On Error Resume Next

        If IsCalRunning() Then
            Dim pC As AccPipeClientToCal
            pC = New AccPipeClientToCal
            Call pC.SendMessageNoWait(sMessage, accNullGUID, sParam1, sParam2, sParam3)
            pC = Nothing
        End If
    End Sub
    Private Sub ExecuteAPIToCalNoWait(ByVal sCommand As String)
        On Error Resume Next

        If IsCalRunning() Then
            Dim pC As AccPipeClientToCal
            pC = New AccPipeClientToCal
            Call pC.ExecuteAPICommand(sCommand)
            pC = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Runs a calendar command and discards its result text, returning only the status.
    ''' </summary>
    Private Function ExecuteAPIToCalIgnoreResult(ByVal sCommand As String) As Integer
        On Error Resume Next

        Dim sAns As String

        sAns = ""

        Return ExecuteAPIToCal(sCommand, sAns)
    End Function
    ''' <summary>
    ''' Returns the client's status and copies its Result only when that status is 0. When the
    ''' calendar is not running, no command is sent and 0 is returned with an empty result.
    ''' </summary>
    Private Function ExecuteAPIToCal(ByVal sCommand As String, ByRef sResult As String) As Integer
        On Error Resume Next

        Dim lStatus As Integer

        sResult = ""

        If IsCalRunning() Then
            Dim pC As AccPipeClientToCal
            pC = New AccPipeClientToCal
            lStatus = pC.ExecuteAPICommand(sCommand)
            If lStatus = 0 Then
                sResult = pC.Result
            End If
            pC = Nothing
        End If

        ExecuteAPIToCal = lStatus
    End Function
    ''' <summary>
    ''' Phone book counterpart of SendMessageToCalendar, sent only while the phone book process is
    ''' running.
    ''' </summary>
    Private Sub SendMessageToPB(ByVal sMessage As String, Optional ByVal sParam1 As String = "", Optional ByVal sParam2 As String = "", Optional ByVal sParam3 As String = "")
        On Error Resume Next

        If IsPBRunning() Then
            Dim pC As AccPipeClientToPB
            pC = New AccPipeClientToPB
            Call pC.SendMessageNoWait(sMessage, accNullGUID, sParam1, sParam2, sParam3)
            pC = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Sends the command without reading a result, and only while the phone book process is
    ''' running.
    ''' </summary>
    Public Sub ExecuteAPIToPBNoWait(ByVal sCommand As String)
        On Error Resume Next

        If IsPBRunning() Then
            Dim pC As AccPipeClientToPB
            pC = New AccPipeClientToPB
            Call pC.ExecuteAPICommand(sCommand)
            pC = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Runs a phone book command and returns only its status. Because the result is not checked for
    ''' the OK: prefix, a not-running phone book also returns 0 here.
    ''' </summary>
    Public Function ExecuteAPIToPBIgnoreResult(ByVal sCommand As String) As Integer
        On Error Resume Next

        Dim sAns As String

        sAns = ""

        Return ExecuteAPIToPB(sCommand, sAns)
    End Function
    ''' <summary>
    ''' Returns the client's status and copies its Result only on 0. When the phone book is not
    ''' running, nothing is sent, and 0 comes back with an empty result.
    ''' </summary>
    Public Function ExecuteAPIToPB(ByVal sCommand As String, ByRef sResult As String) As Integer
        On Error Resume Next

        Dim lStatus As Integer

        sResult = ""

        If IsPBRunning() Then
            Dim pC As AccPipeClientToPB
            pC = New AccPipeClientToPB
            lStatus = pC.ExecuteAPICommand(sCommand)
            If lStatus = 0 Then
                sResult = pC.Result
            End If
            pC = Nothing
        End If

        ExecuteAPIToPB = lStatus
    End Function
    ''' <summary>
    ''' Adds a success rule on top of ExecuteAPIToPB: the raw answer must start with "OK:", which is
    ''' removed, so "OK:3" gives "3". Any other answer, including the empty one when the phone book
    ''' is not running, becomes status -11 with an empty result.
    ''' </summary>
    Public Function ExecuteAPIToPBCleanResult(ByVal sCommand As String, ByRef sResult As String) As Integer
        On Error Resume Next

        Dim lStatus As Integer
        Dim sRaw As String

        sResult = ""
        sRaw = ""

        lStatus = ExecuteAPIToPB(sCommand, sRaw)
        If lStatus = 0 Then
            If sRaw.StartsWith("OK:") Then
                sResult = sRaw.Substring(3)
            Else
                lStatus = -11
            End If
        End If

        ExecuteAPIToPBCleanResult = lStatus
    End Function
    ''' <summary>
    ''' Checks for a running calendar process by executable name, passing False as the finder's
    ''' second argument where the switch functions pass True.
    ''' </summary>
    Private Function IsCalRunning() As Boolean
        On Error Resume Next

        Dim sExeName As String
        Dim lRunning As Long
        Dim bVal As Boolean

        bVal = False
        sExeName = "oacal.exe"

        Dim fA As AccAppFinder
        fA = New AccAppFinder()
        If fA.FindAppByExe(sExeName, False) = 0 Then
            bVal = fA.AppIsFound
        End If
        fA = Nothing

        IsCalRunning = bVal
    End Function
    ''' <summary>
    ''' Checks for a running phone book process by executable name. Unlike IsPBActive, it does not
    ''' check which application is in front.
    ''' </summary>
    Public Function IsPBRunning() As Boolean
        On Error Resume Next

        Dim sExeName As String
        Dim lRunning As Long
        Dim bVal As Boolean

        bVal = False
        sExeName = "oadbook.exe"

        Dim fA As AccAppFinder
        fA = New AccAppFinder()
        If fA.FindAppByExe(sExeName, False) = 0 Then
            bVal = fA.AppIsFound
        End If
        fA = Nothing

        IsPBRunning = bVal
    End Function

End Class
