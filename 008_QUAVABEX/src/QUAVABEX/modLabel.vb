Namespace QUAVABEX
''' <summary>
''' Field codes for templates: each constant is the text written between angle brackets. Codes are
''' matched after upper-casing and trimming the text inside the brackets.
''' </summary>
Module modLabel
    Public Const MCFLD_TITLE As String = "TITLE"
    Public Const MCFLD_FIRST As String = "FIRST"
    Public Const MCFLD_MIDDLE As String = "MIDDLE"
    Public Const MCFLD_MIDINIT As String = "MIDINIT"
    Public Const MCFLD_LAST As String = "LAST"
    Public Const MCFLD_SURNAME As String = "SURNAME"
    Public Const MCFLD_POST As String = "POST"
    Public Const MCFLD_NICK As String = "NICK"
    ''' <summary>
    ''' Multi-word codes must match in full, spaces included. "&lt;FULL NAME&gt;" is filled, while
    ''' "&lt;FULLNAME&gt;" falls to Case Else and becomes empty text.
    ''' </summary>
    Public Const MCFLD_FULLNAME As String = "FULL NAME"
    Public Const MCFLD_FL As String = "FIRST LAST"
    Public Const MCFLD_TFL As String = "TITLE FIRST LAST"
    Public Const MCFLD_LF As String = "LAST, FIRST"
    Public Const MCFLD_TFMIL As String = "TITLE FIRST MIDINIT LAST"

    ''' <summary>
    ''' The UK variants give the same output as their counterparts, just as SURNAME reads the same
    ''' last name as LAST.
    ''' </summary>
    Public Const MCFLD_FL_UK As String = "FIRST SURNAME"
    Public Const MCFLD_TFL_UK As String = "TITLE FIRST SURNAME"
    Public Const MCFLD_LF_UK As String = "SURNAME, FIRST"
    Public Const MCFLD_TFMIL_UK As String = "TITLE FIRST MIDINIT SURNAME"

    Public Const MCFLD_ATYPE As String = "ADDRESS TYPE"
    Public Const MCFLD_POSITION As String = "POSITION"
    Public Const MCFLD_COMPANY As String = "COMPANY"
    Public Const MCFLD_DEPT As String = "DEPT"
    Public Const MCFLD_STREET1 As String = "STREET1"
    Public Const MCFLD_STREET2 As String = "STREET2"
    Public Const MCFLD_CITY As String = "CITY"
    Public Const MCFLD_STATE As String = "STATE"
    Public Const MCFLD_ZIP As String = "ZIP"
    Public Const MCFLD_POSTAL As String = "PCODE"
    Public Const MCFLD_CSZ As String = "CSZ"
    Public Const MCFLD_COUNTRY As String = "COUNTRY"
    Public Const MCFLD_COUNTY As String = "COUNTY"

    Public Const MCFLD_FULLPHONE As String = "FULL PHONE"
    Public Const MCFLD_AREAPHONE As String = "AREA-PHONE"

    Public Const MCFLD_EMAIL As String = "EMAIL"
    Public Const MCFLD_WEBSITE As String = "WEBSITE"

    ''' <summary>
    ''' Replaces each &lt;CODE&gt; in the template with contact data and returns the filled text.
    ''' All address codes share one chosen address. Phone, email and web codes each take the next
    ''' non-empty entry of their list. Under On Error Resume Next, a failing lookup, such as Trim on
    ''' a Nothing name part, just leaves the replacement empty and the loop carries on.
    ''' </summary>
    Public Function ReplaceFieldsWithDataApi(sInputString As String, uContact As DorvaZa.Contact.EditGetResult, bUseAddressOpt As Boolean, lUseAddrNum As Integer, sUseAddrType As String, Optional sCSZ As String = "", Optional bUseTitle As Boolean = False) As String
        On Error Resume Next
        Dim lAddrCount As Integer
        Dim lEMailNum As Integer = 1
        Dim lPhoneNum As Integer = 1
        Dim lWebNum As Integer = 1
        Dim sReplaceString As String = ""
        Dim sStr As String = ""
        Dim lPos As Integer
        Dim lEndPos As Integer
        Dim lNewStart As Integer
        Dim sField As String
        Dim bHasAddress As Boolean
        Dim uAddress As DorvaZa.Contact.AddressItem

        sStr = sInputString
        ' Codes are found in an upper-cased copy, so matching ignores case, while edits go to sStr
        ' to keep the contact data's own case. The copy is rebuilt after every edit so positions
        ' keep matching.
        sReplaceString = sStr.ToUpper
        lPos = InStr(sReplaceString, "<")
        Do While lPos > 0
            lEndPos = InStr(lPos, sReplaceString, ">")
            If lEndPos > 0 Then
                ' Example: for "<first>", lPos is 1 and lEndPos is 7, so Mid reads 5 characters
                ' from position 2, giving "FIRST".
                sField = Mid(sReplaceString, lPos + 1, (lEndPos - lPos) - 1)
                sField = sField.Trim()
                ' The function name serves as the replacement variable and is cleared on each
                ' code. Any branch that assigns nothing, such as an empty phone list, therefore
                ' substitutes empty text.
                ReplaceFieldsWithDataApi = ""

                Select Case sField
                    Case MCFLD_TITLE
                        ReplaceFieldsWithDataApi = uContact.Name.Title.Trim
                    Case MCFLD_FIRST
                        ReplaceFieldsWithDataApi = uContact.Name.First.Trim()
                    Case MCFLD_MIDDLE
                        ReplaceFieldsWithDataApi = uContact.Name.Middle.Trim()
                    Case MCFLD_MIDINIT
                        ReplaceFieldsWithDataApi = Left(Trim(uContact.Name.Middle), 1)
                    Case MCFLD_LAST, MCFLD_SURNAME
                        ReplaceFieldsWithDataApi = uContact.Name.Last.Trim
                    Case MCFLD_POST
                        ReplaceFieldsWithDataApi = uContact.Name.Post.Trim
                    Case MCFLD_NICK
                        ReplaceFieldsWithDataApi = uContact.Name.Nickname.Trim

                    Case MCFLD_FULLNAME
                        ReplaceFieldsWithDataApi = ApiContactNameItem.FormatFull(uContact.Name, bUseTitle)
                    Case MCFLD_FL, MCFLD_FL_UK
                        ReplaceFieldsWithDataApi = ApiContactNameItem.FormatFirstLast(uContact.Name)
                    Case MCFLD_TFL, MCFLD_TFL_UK
                        ReplaceFieldsWithDataApi = ApiContactNameItem.FormatTitleFirstLast(uContact.Name)
                    Case MCFLD_LF, MCFLD_LF_UK
                        ReplaceFieldsWithDataApi = ApiContactNameItem.FormatLastFirst(uContact.Name)
                    Case MCFLD_TFMIL, MCFLD_TFMIL_UK
                        ReplaceFieldsWithDataApi = ApiContactNameItem.FormatTitleFirstMiddleLast(uContact.Name)

                    Case MCFLD_ATYPE, MCFLD_POSITION, MCFLD_COMPANY, MCFLD_DEPT, MCFLD_STREET1, MCFLD_STREET2, MCFLD_CITY, MCFLD_STATE, MCFLD_ZIP, MCFLD_CSZ, MCFLD_COUNTRY, MCFLD_COUNTY, MCFLD_POSTAL
                        ' With ?., Count is Nothing when the list is Nothing. Nothing > 0 is not
                        ' True, so the Else branch gives empty text.
                        If uContact.Addresses?.Count > 0 Then
                            ' The address is chosen once per call, on the first address code.
                            ' Later address codes reuse lAddrCount, so every address line comes
                            ' from the same entry.
                            If Not bHasAddress Then
                                ' find which address to use
                                If Not bUseAddressOpt Then
                                    ' Example: lUseAddrNum 3 with two addresses falls back to 1,
                                    ' and so do 0 and negative numbers.
                                    lAddrCount = lUseAddrNum
                                    If lAddrCount > uContact.Addresses.Count Or lAddrCount < 1 Then
                                        lAddrCount = 1
                                    End If
                                Else
                                    lAddrCount = 1
                                    If sUseAddrType.Length > 0 Then
                                        ' FindIndex_ByType is read as zero-based, so 1 is added.
                                        ' Any result below 0 gives a value under 1, which falls
                                        ' back to the first address.
                                        lAddrCount = ApiContactAddressItem.FindIndex_ByType(uContact.Addresses, sUseAddrType) + 1
                                        If lAddrCount < 1 Then
                                            lAddrCount = 1
                                        End If
                                    End If
                                End If
                                bHasAddress = True
                            End If

                            If lAddrCount >= 1 And lAddrCount <= uContact.Addresses.Count Then
                                uAddress = uContact.Addresses(lAddrCount - 1)
                                Select Case sField
                                    Case MCFLD_ATYPE
                                        ReplaceFieldsWithDataApi = uAddress.Type
                                    Case MCFLD_POSITION
                                        ReplaceFieldsWithDataApi = uAddress.Position
                                    Case MCFLD_COMPANY
                                        ReplaceFieldsWithDataApi = uAddress.Company
                                    Case MCFLD_DEPT
                                        ReplaceFieldsWithDataApi = uAddress.Dept
                                    Case MCFLD_STREET1
                                        ReplaceFieldsWithDataApi = uAddress.StreetA
                                    Case MCFLD_STREET2
                                        ReplaceFieldsWithDataApi = uAddress.StreetB
                                    Case MCFLD_CITY
                                        ReplaceFieldsWithDataApi = uAddress.City
                                    Case MCFLD_STATE
                                        ReplaceFieldsWithDataApi = uAddress.State
                                    Case MCFLD_ZIP, MCFLD_POSTAL
                                        ReplaceFieldsWithDataApi = uAddress.Zip
                                    Case MCFLD_CSZ
                                        ReplaceFieldsWithDataApi = ApiContactAddressItem.FormatCSZ(uAddress, sCSZ)
                                    Case MCFLD_COUNTRY
                                        ReplaceFieldsWithDataApi = uAddress.Country
                                    Case MCFLD_COUNTY
                                        ReplaceFieldsWithDataApi = uAddress.County
                                    Case Else
                                End Select
                            End If
                        Else
                            ReplaceFieldsWithDataApi = ""
                        End If

                    Case MCFLD_FULLPHONE
                        If uContact.Phones?.Count > 0 Then
                            ' Skips blank phones. FULL PHONE and AREA-PHONE share lPhoneNum, so
                            ' each phone code consumes the next non-empty phone. With phones
                            ' [blank, A, B], "<FULL PHONE> <AREA-PHONE>" gives A in full, then B's
                            ' area number.
                            Do While uContact.Phones.Count >= lPhoneNum AndAlso ApiContactPhoneItem.IsEmpty(uContact.Phones(lPhoneNum - 1), True)
                                lPhoneNum += 1
                            Loop

                            If uContact.Phones.Count >= lPhoneNum Then
                                ReplaceFieldsWithDataApi = ApiContactPhoneItem.FormatPhone(uContact.Phones(lPhoneNum - 1), -1, False)
                                lPhoneNum += 1
                            Else
                                ReplaceFieldsWithDataApi = ""
                            End If
                        End If
                    Case MCFLD_AREAPHONE
                        If uContact.Phones?.Count > 0 Then
                            Do While uContact.Phones.Count >= lPhoneNum AndAlso ApiContactPhoneItem.IsEmpty(uContact.Phones(lPhoneNum - 1), True)
                                lPhoneNum += 1
                            Loop

                            If uContact.Phones.Count >= lPhoneNum Then
                                ReplaceFieldsWithDataApi = ApiContactPhoneItem.FormatAreaNumber(uContact.Phones(lPhoneNum - 1))
                                lPhoneNum += 1
                            Else
                                ReplaceFieldsWithDataApi = ""
                            End If
                        End If

                    Case MCFLD_EMAIL
                        If uContact.Emails?.Count > 0 Then
                            ' Same skip-and-advance pattern as phones, with its own counter, so a
                            ' second <EMAIL> gives the next non-empty address.
                            Do While uContact.Emails.Count >= lEMailNum AndAlso ApiContactEmailItem.IsEmpty(uContact.Emails(lEMailNum - 1), True)
                                lEMailNum += 1
                            Loop

                            If uContact.Emails.Count >= lEMailNum Then
                                ReplaceFieldsWithDataApi = uContact.Emails(lEMailNum - 1).Address
                                lEMailNum += 1
                            Else
                                ReplaceFieldsWithDataApi = ""
                            End If
                        End If

                    Case MCFLD_WEBSITE
                        If uContact.Webs?.Count > 0 Then
                            Do While uContact.Webs.Count >= lWebNum AndAlso ApiContactWebItem.IsEmpty(uContact.Webs(lWebNum - 1), True)
                                lWebNum += 1
                            Loop

                            If uContact.Webs.Count >= lWebNum Then
                                ReplaceFieldsWithDataApi = uContact.Webs(lWebNum - 1).Address
                                lWebNum += 1
                            Else
                                ReplaceFieldsWithDataApi = ""
                            End If
                        End If

                    Case Else
                        ReplaceFieldsWithDataApi = ""
                End Select

                ' Splices the replacement into sStr: Left keeps the text before "<", and Mid keeps
                ' everything after ">". The replacement's length can differ from the code's.
                sStr = Left(sStr, lPos - 1) & ReplaceFieldsWithDataApi & Mid(sStr, lEndPos + 1)

                ' A code at the very start that left a newline at the front has that newline
                ' dropped, so an empty first field leaves no blank first line.
                If lPos = 1 Then
                    If sStr.StartsWith(Environment.NewLine) Then
                        sStr = (sStr.Substring(Environment.NewLine.Length))
                    End If
                ElseIf lPos > Environment.NewLine.Length Then
                    ' Reads two newline lengths centred on lPos. With CRLF, "A\r\n<DEPT>\r\nB" and
                    ' an empty DEPT becomes "A\r\n\r\nB". Mid from position 2 for 4 characters is
                    ' "\r\n\r\n", so the second newline is removed, giving "A\r\nB".
                    sField = Mid(sStr, lPos - Environment.NewLine.Length, Environment.NewLine.Length + Environment.NewLine.Length)
                    If sField = Environment.NewLine & Environment.NewLine Then
                        sStr = Left(sStr, lPos - 1) & Mid(sStr, lPos + Environment.NewLine.Length)
                    End If
                End If

                sReplaceString = sStr.ToUpper()

                ' Scanning resumes after the inserted text, so a "<" inside contact data is never
                ' read as a code.
                lNewStart = lPos + ReplaceFieldsWithDataApi.Length
            Else
                ' A "<" with no later ">" stays as literal text, and the search moves on by one
                ' character.
                lNewStart = lPos + 1
            End If

            ' InStr is 1-based and returns 0 when nothing is found, which ends the loop.
            lPos = InStr(lNewStart, sReplaceString, "<")
        Loop

        Return sStr
    End Function

    ''' <summary>
    ''' In metric mode this converts inches to millimetres: times 2540 divided by 100 equals times
    ''' 25.4, so 2 inches gives 50.8. Otherwise the value is returned unchanged.
    ''' </summary>
    Public Function ConvertFromInches(ValToConvert As Single, isMetric As Boolean) As Single
        If isMetric Then
            ConvertFromInches = (ValToConvert * 2540) / 100
        Else
            ConvertFromInches = ValToConvert
        End If
    End Function

    ''' <summary>
    ''' Same conversion as ConvertFromInches, but the result is calculated as Single and only then
    ''' converted to Decimal.
    ''' </summary>
    Public Function ConvertFromInchesDec(ValToConvert As Single, isMetric As Boolean) As Decimal
        If isMetric Then
            ConvertFromInchesDec = (ValToConvert * 2540) / 100
        Else
            ConvertFromInchesDec = ValToConvert
        End If
    End Function

    ''' <summary>
    ''' Inverse of ConvertFromInches: in metric mode, millimetres are divided by 25.4, so 50.8 gives
    ''' 2.
    ''' </summary>
    Public Function ConvertToInches(ValToConvert As Single, isMetric As Boolean) As Single
        If isMetric Then
            ConvertToInches = ValToConvert / 25.4
        Else
            ConvertToInches = ValToConvert
        End If
    End Function

    ''' <summary>
    ''' Removes one occurrence of "&lt;" + code + "...&gt;", matched case-insensitively. Indexes
    ''' found in the upper-cased copy are applied to the original text. The match is on the prefix,
    ''' so code FIRST also removes "&lt;FIRST LAST&gt;" or "&lt;FIRST SURNAME&gt;" if one of them
    ''' comes first.
    ''' </summary>
    Private Function StripFieldCode(InputString As String, sField As String) As String
        Dim S1 As String = ""
        Dim sNew As String = ""
        Dim lPos As Integer
        Dim lPos2 As Integer

        On Error Resume Next

        If sField.Length <= 0 Then
            Return sNew
        End If
        S1 = InputString
        sNew = S1
        S1 = S1.ToUpper
        sField = sField.ToUpper

        lPos = S1.IndexOf("<" & sField)
        If lPos < 0 Then
            Return sNew
        End If
        ' Searches for ">" from the "<", so the cut ends at the first closing bracket after the
        ' code.
        lPos2 = S1.IndexOf(">"c, lPos)
        If lPos2 < 0 Then
            Return sNew
        End If
        sNew = sNew.Substring(0, lPos) & sNew.Substring(lPos2 + 1)
        ' If nothing remains after the cut position, there is no following newline to remove.
        If sNew.Length <= lPos + 1 Then
            Return sNew
        End If
        ' When the removed code was directly followed by a newline, that newline goes too. For
        ' example, "<DEPT>\r\nX" becomes "X", so a stripped line leaves no blank line.
        If sNew.IndexOf(Environment.NewLine, lPos) <> lPos Then Return sNew
        sNew = sNew.Substring(0, lPos) & sNew.Substring(lPos + Environment.NewLine.Length)
        Return sNew
    End Function

    ''' <summary>
    ''' Each False flag removes the codes of its group. Each StripFieldCode call removes only one
    ''' occurrence, so a code used twice keeps its second copy. Street, city, state, zip and contact
    ''' codes are never stripped here.
    ''' </summary>
    Public Function LabelStripFields(InputString As String, bUseName As Boolean, bUsePosition As Boolean, bUseCompany As Boolean, bUseDept As Boolean, bUseCountry As Boolean, bUseCounty As Boolean) As String
        Dim sNew As String = ""
        On Error Resume Next
        sNew = InputString
        If bUseName = False Then
            sNew = StripFieldCode(sNew, MCFLD_TITLE)
            sNew = StripFieldCode(sNew, MCFLD_FIRST)
            sNew = StripFieldCode(sNew, MCFLD_MIDDLE)
            sNew = StripFieldCode(sNew, MCFLD_MIDINIT)
            sNew = StripFieldCode(sNew, MCFLD_LAST)
            sNew = StripFieldCode(sNew, MCFLD_SURNAME)
            sNew = StripFieldCode(sNew, MCFLD_POST)
            sNew = StripFieldCode(sNew, MCFLD_NICK)
            sNew = StripFieldCode(sNew, MCFLD_FULLNAME)
            ' Earlier prefix matches can already have removed a combined code. The <FIRST call
            ' removes "<FIRST LAST>" when it is the first match, and this call then removes the
            ' next one, if any.
            sNew = StripFieldCode(sNew, MCFLD_FL)
            sNew = StripFieldCode(sNew, MCFLD_TFL)
            sNew = StripFieldCode(sNew, MCFLD_LF)
            sNew = StripFieldCode(sNew, MCFLD_TFMIL)
            sNew = StripFieldCode(sNew, MCFLD_FL_UK)
            sNew = StripFieldCode(sNew, MCFLD_TFL_UK)
            sNew = StripFieldCode(sNew, MCFLD_LF_UK)
            sNew = StripFieldCode(sNew, MCFLD_TFMIL_UK)
        End If
        If bUsePosition = False Then
            sNew = StripFieldCode(sNew, MCFLD_POSITION)
        End If
        If bUseCompany = False Then
            sNew = StripFieldCode(sNew, MCFLD_COMPANY)
        End If
        If bUseDept = False Then
            sNew = StripFieldCode(sNew, MCFLD_DEPT)
        End If
        If bUseCountry = False Then
            sNew = StripFieldCode(sNew, MCFLD_COUNTRY)
        End If
        If bUseCounty = False Then
            sNew = StripFieldCode(sNew, MCFLD_COUNTY)
        End If
        Return sNew
    End Function

End Module

End Namespace
