' Builds mail-merge data records for one contact and leaves the text in OutputRecords for the
' caller to write. The formats are a WP-style delimited form, RTF, comma-separated and
' tab-separated text. CreateForContact validates EntryID and MergeSettings, fetches the contact
' with the requested parts, then calls myCreateMergeData. That method sets the delimiters, picks
' the record ID and fills one field array per record. A contact can produce several records when
' its phones or addresses are spread over records, and each record may be repeated
' CopyContactCount times. CreateBlankRecords writes empty records with the same delimiters, so
' MergeSettings must be set before either public call.
Imports DorvaZa

Namespace QUAVABEX
    Public Class AccMenuMerge2ContactApi
        Public Property ErrorDescription As String
        Public Property MergeSettings As AccMenuMergeDataSettings
        ''' <summary>
        ''' Only the first CustomFieldIDsCount entries of CustomFieldIDs and CustomFieldIDOrder are
        ''' read, at the same index, so both arrays need at least that many entries.
        ''' </summary>
        Public Property CustomFieldIDsCount As Integer
        Public Property CustomFieldIDs As String()
        Public Property CustomFieldIDOrder As Integer()
        Public Property EntryID As String
        ''' <summary>
        ''' Set by CreateForContact; myCreateMergeData and myGetMergeEid read it without a null
        ''' check, so they run only after a successful fetch.
        ''' </summary>
        Private mContact As Contact.EditGetResult
        Public Property SelectEmail As Boolean
        Public Property SelectWeb As Boolean
        Public Property SelectCats As Boolean
        Public Property SelectCustom As Boolean
        Public Property SelectPublicNotes As Boolean
        Public Property SelectPrivateNotes As Boolean
        Public Property FailedContactName As String
        Public Property OutputRecords As String

        Public Function CreateForContact() As Integer
            Dim iRet As Integer
            Dim sMsg As String = ""
            Try
                Me.OutputRecords = ""
                Me.FailedContactName = ""
                ' EntryID must pass the helper's valid-and-not-null check for format "B" before
                ' anything is fetched; it fails with -102, and a missing MergeSettings fails with
                ' -104.
                If (Not AccGuidHelper.IsValidGuidAndNotNullGuid(Me.EntryID, "B")) Then
                    iRet = -102
                    sMsg = "Invalid EntryID: " & Me.EntryID
                ElseIf (Me.MergeSettings Is Nothing) Then
                    iRet = -104
                    sMsg = "MergeSettings is not set."
                End If

                ' iRet keeps its default of 0 unless a check failed, so each later stage runs only
                ' when every earlier one passed.
                If (iRet = 0) Then
                    ' Addresses, phones and details are always fetched because the merge reads
                    ' them unconditionally; the other parts follow the Select flags.
                    Dim oSelect = New ApiContactItemSelect
                    oSelect.GetAddress = True
                    oSelect.GetPhone = True
                    oSelect.GetEmail = Me.SelectEmail
                    oSelect.GetWeb = Me.SelectWeb
                    oSelect.GetCatLinks = Me.SelectCats
                    oSelect.GetCustom = Me.SelectCustom
                    oSelect.GetNotes = Me.SelectPublicNotes
                    oSelect.GetMyNotes = Me.SelectPrivateNotes
                    oSelect.GetDetails = True
                    Me.mContact = ApiContactItem.GetSelect(Me.EntryID, oSelect, sMsg)
                    If (Me.mContact Is Nothing) Then
                        iRet = -101
                    End If
                End If

                If (iRet = 0) Then
                    iRet = Me.myCreateMergeData
                    ' myCreateMergeData stores its message in ErrorDescription in its own Finally.
                    ' It is copied into sMsg here so the outer Finally writes it back instead of
                    ' erasing it.
                    If (iRet <> 0) Then sMsg = Me.ErrorDescription
                End If

            Catch ex As Exception
                iRet = -1212
                sMsg = ex.ToString
            Finally
                ' Runs on every path, so a successful call leaves ErrorDescription empty.
                Me.ErrorDescription = sMsg
            End Try
            Return iRet
        End Function

        ''' <summary>
        ''' Filled by mySetDelimiters, which both record builders call first; the empty defaults are
        ''' never used as delimiters.
        ''' </summary>
        Private msEndField As String = ""
        Private msEndRecord As String = ""
        Private Sub mySetDelimiters()
            ' The format tests are checked in this order and the first true one wins. If none is
            ' true, tab-separated text with newline record ends is used. The WP sequences are
            ' written out exactly as built here.
            If (Me.MergeSettings.IsDataFileFormatWP60) Then
                Me.msEndField = Chr(222)
                Me.msEndField &= vbLf & vbLf & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(0) & vbLf & ChrW(0)
                Me.msEndField &= Chr(222) & Chr(204)
                Me.msEndRecord = Chr(222)
                Me.msEndRecord &= System.Environment.NewLine & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(12) & ChrW(0)
                Me.msEndRecord &= Chr(222) & Chr(208) & Chr(9)
                Me.msEndRecord &= ChrW(12) & ChrW(0) & ChrW(0) & ChrW(2) & ChrW(0) & ChrW(0) & ChrW(0)
                Me.msEndRecord &= ChrW(12) & ChrW(0) & Chr(208)
            ElseIf (Me.MergeSettings.IsDataFileFormatRTF) Then
                ' RTF control words; the trailing space ends each control word so the next field
                ' text is not read as part of it.
                Me.msEndField = "\tab "
                Me.msEndRecord = "\par "
            ElseIf (Me.MergeSettings.IsDataFileFormatComma) Then
                ' Values are not quoted in the comma form, so commas inside values are turned into
                ' spaces when the record is built.
                Me.msEndField = ","
                Me.msEndRecord = System.Environment.NewLine
            Else
                Me.msEndField = Chr(9)
                Me.msEndRecord = System.Environment.NewLine
            End If
        End Sub

        ''' <summary>
        ''' Builds a name for the failure message: first and last name, else the company, else
        ''' "unknown". It relies on FailedContactName already being a non-null string.
        ''' </summary>
        Private Sub mySetFailedContactName()
            If (Me.mContact IsNot Nothing) AndAlso (Me.mContact.Name IsNot Nothing) Then
                Me.FailedContactName = ApiContactNameItem.FormatFirstLast(Me.mContact.Name)
                If (Me.FailedContactName.Length = 0) Then
                    Me.FailedContactName = Me.mContact.Name.Company
                End If
            End If
            If (Me.FailedContactName.Length = 0) Then
                Me.FailedContactName = "unknown"
            End If

        End Sub

        Private Function myCreateMergeData() As Integer
            Dim iRet As Integer
            Dim sMsg As String = ""
            Try
                Me.OutputRecords = ""
                Me.FailedContactName = ""
                ' With 3 custom IDs, the last index is 23, giving 24 fields (0 to 23): the
                ' standard block followed by one slot per custom ID.
                Dim lLastFieldIndex As Integer = (20 + Me.CustomFieldIDsCount)
                Dim sFields(lLastFieldIndex) As String
                ' Every slot starts as an empty string, so the later Length and Replace calls
                ' never meet Nothing.
                For lField As Integer = 0 To lLastFieldIndex
                    sFields(lField) = ""
                Next lField
                ' Must come before any record text is built, since the delimiter fields are empty
                ' until then.
                Me.mySetDelimiters()

                Dim sEmailIdEid As String = Me.myGetMergeEid()
                ' An empty ID fails the contact with -101 and no output. This happens, for
                ' example, in email mode when the first email is missing or invalid.
                If (String.IsNullOrWhiteSpace(sEmailIdEid)) Then
                    iRet = -101
                    Me.mySetFailedContactName()
                    sMsg = "Failed Contact: " & Me.FailedContactName
                End If

                If (iRet = 0) Then
                    ' The formatter gets a copy of the name parts and produces fields 2, 3 and 14
                    ' from the templates in MergeSettings.
                    Dim oNameFormat = New AccContactNameFormat
                    With Me.mContact.Name
                        oNameFormat.Title = .Title
                        oNameFormat.First = .First
                        oNameFormat.Middle = .Middle
                        oNameFormat.Last = .Last
                        oNameFormat.Post = .Post
                        oNameFormat.Nickname = .Nickname
                        oNameFormat.Company = .Company
                    End With

                    If (Me.MergeSettings.DocUseContactName) Then
                        sFields(0) = Me.mContact.Name.First.Trim
                        sFields(1) = Me.mContact.Name.Last.Trim
                        ' Fields 0 to 3 hold the first name, the last name, the name per the
                        ' DocContactName template and the full name. A template that formats to
                        ' empty falls back to the full name.
                        sFields(2) = oNameFormat.FormatName(Me.MergeSettings.DocContactName, Me.MergeSettings.UseNameTitle)
                        sFields(3) = oNameFormat.FormatName("<FULL NAME>", Me.MergeSettings.UseNameTitle)
                        If (sFields(2) = "") Then
                            sFields(2) = sFields(3)
                        End If

                        ' Postal rules take precedence: when UsePostalReg is set, the uppercase
                        ' option is not applied to these four fields.
                        If (Me.MergeSettings.UsePostalReg) Then
                            sFields(0) = AccPostalRegs.DoPostalRegs(sFields(0))
                            sFields(1) = AccPostalRegs.DoPostalRegs(sFields(1))
                            sFields(2) = AccPostalRegs.DoPostalRegs(sFields(2))
                            sFields(3) = AccPostalRegs.DoPostalRegs(sFields(3))
                        ElseIf (Me.MergeSettings.DocUseUpperName) Then
                            sFields(0) = sFields(0).ToUpper
                            sFields(1) = sFields(1).ToUpper
                            sFields(2) = sFields(2).ToUpper
                            sFields(3) = sFields(3).ToUpper
                        End If
                    Else
                        sFields(0) = ""
                        sFields(1) = ""
                        sFields(2) = ""
                        sFields(3) = ""
                    End If

                    ' The salutation is set whether or not contact names are used, and fields 18
                    ' to 20 are cleared. In range phone style, a non-empty first phone later
                    ' overwrites field 14.
                    sFields(14) = oNameFormat.FormatName(Me.MergeSettings.DocSalutation, Me.MergeSettings.UseNameTitle)
                    For iField As Integer = 0 To 2
                        sFields(18 + iField) = ""
                    Next iField

                    Dim oData = New ApiContactDataValue With {
                        .Contact = Me.mContact
                    }
                    ' Custom slots run from the standard field count to the end. A slot gets ""
                    ' when its index is past CustomFieldIDsCount or its ID is empty; otherwise the
                    ' value comes from the contact for that ID, using the order value at the same
                    ' index.
                    For lField As Integer = AccMenuMergeHeaderWP.mcStandardFieldCount To lLastFieldIndex
                        Dim sData = ""
                        Dim iIndex As Integer = (lField - AccMenuMergeHeaderWP.mcStandardFieldCount) ' Index is 0 based, fields start at 21
                        If (Me.CustomFieldIDsCount > iIndex) Then
                            Dim sID As String = Me.CustomFieldIDs(iIndex)
                            If (sID.Length > 0) Then
                                sData = oData.GetValueByDataID(sID, Me.CustomFieldIDOrder(iIndex))
                            End If
                        End If
                        sFields(lField) = sData
                    Next lField

                    ' iLoopCount is how many records this contact produces: at least 1, and the
                    ' larger of the phone and address demands.
                    Dim iLoopCount As Integer = 1
                    Dim iPhoneLoopCount As Integer = 0
                    Dim iNumPhones As Integer = Me.mContact.Phones.Count
                    If (Me.MergeSettings.DocPhoneStyleIsRange) Then
                        If (iNumPhones > Me.MergeSettings.DocPhoneCountMax) Then iNumPhones = Me.MergeSettings.DocPhoneCountMax
                        iPhoneLoopCount = 0
                        If (Me.MergeSettings.DocPhonesPerRecord > 0) Then
                            ' Ceiling division. For example, 5 phones at 2 per record gives (5 + 2
                            ' - 1) \ 2 = 3 records. When DocPhonesPerRecord is 0 or less,
                            ' iPhoneLoopCount stays 0 and phones add no records.
                            iPhoneLoopCount = (iNumPhones + Me.MergeSettings.DocPhonesPerRecord - 1) \ Me.MergeSettings.DocPhonesPerRecord
                            If (iPhoneLoopCount > iLoopCount) Then iLoopCount = iPhoneLoopCount
                        End If
                    End If

                    Dim iNumAddresses As Integer = Me.mContact.Addresses.Count
                    ' A negative DocAddressIndex means one record per address, capped at
                    ' DocAddressCountMax. For example, 3 addresses with a cap of 2 gives 2
                    ' records.
                    If (Me.MergeSettings.DocAddressIndex < 0) Then
                        If (iNumAddresses > Me.MergeSettings.DocAddressCountMax) Then iNumAddresses = Me.MergeSettings.DocAddressCountMax
                        If (iNumAddresses > iLoopCount) Then iLoopCount = iNumAddresses
                    Else
                        ' For user selected fixed index, addresses add no looping
                    End If

                    Dim sRecordText = ""
                    For loop1 As Integer = 0 To iLoopCount - 1
                        ' Because later passes start blank, the name, salutation and custom fields
                        ' appear only in the first record of a contact.
                        If (loop1 > 0) Then
                            ' clear values before each loop (except the first loop through)
                            ' If we do multiple records, we want to clear it for each record
                            For iClear As Integer = 0 To lLastFieldIndex
                                sFields(iClear) = ""
                            Next iClear
                        End If

                        Dim iAddrIndex As Integer = 0
                        If (Me.MergeSettings.DocAddressIndex < 0) Then
                            ' In per-address mode, pass n uses address n. A fixed index uses the
                            ' same address on every pass.
                            iAddrIndex = loop1
                        Else
                            iAddrIndex = Me.MergeSettings.DocAddressIndex
                        End If
                        ' With no addresses, only the first record carries the company, taken from
                        ' the contact name.
                        If (iNumAddresses = 0) Then
                            ' if no address, use contact company if not already output
                            If (loop1 = 0) Then
                                sFields(5) = Me.mContact.Name.Company
                            End If
                        Else
                            ' A fixed index past DocAddressCountMax is still used when there is a
                            ' single record. For example, with index 2, a cap of 2 and 3 phone
                            ' records, no record gets the address; with one record, it is used.
                            If (iAddrIndex < iNumAddresses) AndAlso
                                    ((iAddrIndex < Me.MergeSettings.DocAddressCountMax) OrElse (iLoopCount = 1)) Then

                                With Me.mContact.Addresses(iAddrIndex)
                                    sFields(4) = .Position.Trim
                                    sFields(5) = .Company.Trim
                                    sFields(6) = .Dept.Trim
                                    sFields(7) = .StreetA.Trim
                                    sFields(8) = .StreetB.Trim
                                    sFields(9) = ApiContactAddressItem.FormatCSZ(Me.mContact.Addresses(iAddrIndex), Me.MergeSettings.CSZFormat).Trim
                                    sFields(10) = .City.Trim
                                    sFields(11) = .State.Trim
                                    sFields(12) = .Zip.Trim
                                    sFields(13) = .Country.Trim
                                    ' A country equal to DefaultCountry, ignoring case, is left
                                    ' out.
                                    If (sFields(13).Equals(Me.MergeSettings.DefaultCountry, System.StringComparison.CurrentCultureIgnoreCase)) Then
                                        sFields(13) = ""
                                    End If
                                    If Not Me.MergeSettings.DocUseContactPosition Then
                                        sFields(4) = ""
                                    End If
                                    If Not Me.MergeSettings.DocUseContactDept Then
                                        sFields(6) = ""
                                    End If
                                    ' The bar code goes into field 17. In range phone style, a
                                    ' fourth phone in the same record overwrites it.
                                    If (Me.MergeSettings.UseBarCode = True) Then sFields(17) = ApiContactAddressItem.FormatBarCode(Me.mContact.Addresses(iAddrIndex))
                                End With
                            End If
                        End If
                        ' Applied after the address block, so it also covers the company set when
                        ' there are no addresses. Uppercasing here is independent of the
                        ' postal-rule branch for names.
                        If Not Me.MergeSettings.DocUseContactCompany Then
                            sFields(5) = ""
                        ElseIf Me.MergeSettings.DocUseUpperName Then
                            sFields(5) = sFields(5).ToUpper
                        End If

                        ' After extracting address fields, username, and company name, do postal regs.
                        If Me.MergeSettings.UsePostalReg Then
                            ' Fields 4 to 13 are the address block; postal rules run after
                            ' uppercasing, so both can apply to the company.
                            For lIndex As Integer = 4 To 13
                                sFields(lIndex) = AccPostalRegs.DoPostalRegs(sFields(lIndex))
                            Next
                        End If

                        Dim iPhoneIndex As Integer = 0
                        ' Range style places up to four consecutive phones in fields 14 to 17 on
                        ' each pass. With 5 phones at 2 per record, pass 0 takes phones 0 and 1,
                        ' pass 1 takes 2 and 3, and pass 2 takes phone 4 only.
                        If (Me.MergeSettings.DocPhoneStyleIsRange) Then
                            If (loop1 < iPhoneLoopCount) Then
                                Dim iPhonesPerRecord As Integer = Me.MergeSettings.DocPhonesPerRecord
                                If (iPhonesPerRecord <= 0) Then iPhonesPerRecord = 1
                                iPhoneIndex = (loop1 * Me.MergeSettings.DocPhonesPerRecord)
                                If (iPhoneIndex < iNumPhones) Then
                                    Dim sPhoneDoc = ApiContactPhoneItem.FormatPhone(Me.mContact.Phones(iPhoneIndex), -1, False)
                                    ' An empty formatted phone leaves the field as it was; on the
                                    ' first pass, field 14 then keeps the salutation.
                                    If (Not String.IsNullOrEmpty(sPhoneDoc)) Then sFields(14) = sPhoneDoc
                                End If
                                iPhoneIndex += 1
                                If (iPhoneIndex < iNumPhones) AndAlso (iPhonesPerRecord > 1) Then
                                    Dim sPhoneDoc = ApiContactPhoneItem.FormatPhone(Me.mContact.Phones(iPhoneIndex), -1, False)
                                    If (Not String.IsNullOrEmpty(sPhoneDoc)) Then sFields(15) = sPhoneDoc
                                End If
                                iPhoneIndex += 1
                                If (iPhoneIndex < iNumPhones) AndAlso (iPhonesPerRecord > 2) Then
                                    Dim sPhoneDoc = ApiContactPhoneItem.FormatPhone(Me.mContact.Phones(iPhoneIndex), -1, False)
                                    If (Not String.IsNullOrEmpty(sPhoneDoc)) Then sFields(16) = sPhoneDoc
                                End If
                                iPhoneIndex += 1
                                If (iPhoneIndex < iNumPhones) AndAlso (iPhonesPerRecord > 3) Then
                                    Dim sPhoneDoc = ApiContactPhoneItem.FormatPhone(Me.mContact.Phones(iPhoneIndex), -1, False)
                                    If (Not String.IsNullOrEmpty(sPhoneDoc)) Then sFields(17) = sPhoneDoc
                                End If
                            End If
                        Else
                            ' Otherwise, every pass gets the first phone matched by the "FAX"
                            ' search in field 15 and the first non-matching phone in field 16.
                            iPhoneIndex = ApiContactPhoneItem.IndexOfFax(Me.mContact.Phones, "FAX", 0)
                            If (iPhoneIndex >= 0) Then
                                sFields(15) = ApiContactPhoneItem.FormatPhone(Me.mContact.Phones(iPhoneIndex), -1, False)
                            End If
                            iPhoneIndex = ApiContactPhoneItem.IndexOfNonFax(Me.mContact.Phones, "FAX", 0)
                            If (iPhoneIndex >= 0) Then
                                sFields(16) = ApiContactPhoneItem.FormatPhone(Me.mContact.Phones(iPhoneIndex), -1, False)
                            End If
                        End If

                        ' Set when any field in this pass is non-empty; it decides below whether a
                        ' later pass is written at all.
                        Dim bOutputRecord As Boolean = False

                        Dim sRecText = ""
                        ' The WP form writes the record ID first, then every field followed by the
                        ' end-of-field sequence, then the end-of-record sequence.
                        If (Me.MergeSettings.IsDataFileFormatWP60) Then
                            ' -----------------------------------------------------------------
                            ' WP format file header = value(nnn5EN field delim character)
                            ' ------------------------------------------------------------------
                            sRecText = sEmailIdEid & Me.msEndField
                            For lField As Integer = 0 To lLastFieldIndex
                                If (sFields(lField).Length > 0) Then
                                    bOutputRecord = True
                                    ' Tabs become spaces first, so the following step turns them
                                    ' into the same replacement character as ordinary spaces.
                                    sFields(lField) = sFields(lField).Replace(Chr(9), " ")
                                    sFields(lField) = sFields(lField).Replace(System.Environment.NewLine, Chr(204))
                                    sFields(lField) = sFields(lField).Replace(" ", Chr(128))
                                End If
                                sRecText &= sFields(lField) & Me.msEndField
                            Next lField
                            sRecText &= Me.msEndRecord

                        ElseIf (Me.MergeSettings.IsDataFileFormatRTF) Then
                            ' -----------------------------------------------------------------
                            ' RTF data file
                            ' ------------------------------------------------------------------
                            sRecText = sEmailIdEid & Me.msEndField
                            ' Double quotes and the four characters held in these variables are
                            ' removed from RTF field text.
                            Dim sOpenQuote As String = Chr(145)
                            Dim sCloseQuote As String = Chr(146)
                            Dim sUpTick As String = Chr(147)
                            Dim sDownTick As String = Chr(148)
                            For lField As Integer = 0 To lLastFieldIndex
                                If (sFields(lField).Length > 0) Then
                                    bOutputRecord = True
                                    sFields(lField) = sFields(lField).Replace("\", "\\")
                                    sFields(lField) = sFields(lField).Replace("""", "").Replace(sOpenQuote, "").Replace(sCloseQuote, "").Replace(sUpTick, "").Replace(sDownTick, "")

                                    ' Translate chars to "\u1234?" that are not compatible with RTF files.
                                    For iChar = sFields(lField).Length - 1 To 0 Step -1
                                        If (AscW(sFields(lField)(iChar)) > 127) Then
                                            sFields(lField) = sFields(lField).Substring(0, iChar) & "\u" & AscW(sFields(lField)(iChar)).ToString & "?" & sFields(lField).Substring(iChar + 1)
                                        End If
                                    Next
                                    sFields(lField) = sFields(lField).Replace("{", "\{").Replace("}", "\}")
                                    sFields(lField) = sFields(lField).Replace(System.Environment.NewLine, "\line ")
                                    sFields(lField) = sFields(lField).Replace(Chr(9), "  ")
                                End If
                                ' The RTF, comma and text forms put no delimiter after the last
                                ' field, while the WP form writes one after every field.
                                If (lField < lLastFieldIndex) Then
                                    sRecText &= sFields(lField) & Me.msEndField
                                Else
                                    sRecText &= sFields(lField)
                                End If
                            Next lField
                            sRecText &= Me.msEndRecord

                        ElseIf (Me.MergeSettings.IsDataFileFormatComma) Then
                            ' -----------------------------------------------------------------
                            ' Comma data file
                            ' ------------------------------------------------------------------
                            For lField As Integer = 0 To lLastFieldIndex
                                If (sFields(lField).Length > 0) Then
                                    bOutputRecord = True
                                    sFields(lField) = sFields(lField).Replace(System.Environment.NewLine, " ")
                                    ' Newlines and commas become spaces because comma values are
                                    ' written unquoted.
                                    sFields(lField) = sFields(lField).Replace(",", " ")
                                End If
                                If (lField < lLastFieldIndex) Then
                                    sRecText &= sFields(lField) & Me.msEndField
                                Else
                                    sRecText &= sFields(lField)
                                End If
                            Next lField
                            sRecText &= Me.msEndRecord

                        Else
                            ' -----------------------------------------------------------------
                            ' Text data file
                            ' ------------------------------------------------------------------
                            For lField As Integer = 0 To lLastFieldIndex
                                If (sFields(lField).Length > 0) Then
                                    bOutputRecord = True
                                    ' Newlines become a space and tabs become two spaces, so a
                                    ' value cannot split a record or shift the columns.
                                    sFields(lField) = sFields(lField).Replace(System.Environment.NewLine, " ")
                                    sFields(lField) = sFields(lField).Replace(Chr(9), "  ")
                                End If
                                If (lField < lLastFieldIndex) Then
                                    sRecText &= sFields(lField) & Me.msEndField
                                Else
                                    sRecText &= sFields(lField)
                                End If
                            Next lField
                            sRecText &= Me.msEndRecord

                        End If

                        ' The first pass is always written, even when blank, so every contact
                        ' yields at least one record. Later passes with no data are dropped.
                        If (bOutputRecord) OrElse (loop1 = 0) Then

                            ' Each kept record is repeated CopyContactCount times; a count below 1
                            ' is treated as 1.
                            Dim iLoopCpy As Integer = Me.MergeSettings.CopyContactCount
                            If (iLoopCpy < 1) Then iLoopCpy = 1
                            For loop2 = 1 To iLoopCpy
                                sRecordText &= sRecText
                            Next loop2
                        End If
                    Next loop1

                    ' set output when processing contacts - write to file occurs in calling function
                    Me.OutputRecords = sRecordText
                End If

            Catch ex As Exception
                iRet = -9521
                sMsg = ex.ToString
            Finally
                Me.ErrorDescription = sMsg
            End Try
            Return iRet
        End Function

        ''' <summary>
        ''' Returns True only when MailAddress parses the text and it has no space, no trailing dot,
        ''' and a host with a dot that is longer than 2 characters. For example, "a@b" fails because
        ''' its host has no dot.
        ''' </summary>
        Private Function myIsValidEmail(ByVal sEmail As String) As Boolean
            Dim bRet As Boolean
            Try
                Dim oAddr = New System.Net.Mail.MailAddress(sEmail)
                If sEmail.Contains(" ") OrElse sEmail.EndsWith(".") OrElse Not oAddr.Host.Contains(".") OrElse oAddr.Host.Length <= 2 Then
                    Return False
                End If
                bRet = True
            Catch
            End Try
            Return bRet
        End Function

        ''' <summary>
        ''' Picks the first value written in WP and RTF records. In email mode it is the first email
        ''' if valid, else "" (which fails the contact). With a fixed address index above 0 it is
        ''' "EntryID/index". Otherwise it is EntryID, so index 0 looks the same as per-address mode.
        ''' </summary>
        Private Function myGetMergeEid() As String
            If (Me.MergeSettings.IsSendOutputToEmail) Then
                If (Me.mContact.Emails.Count > 0) Then
                    Dim sEmail As String = Me.mContact.Emails(0).Address.Trim
                    If (Me.myIsValidEmail(sEmail)) Then Return sEmail
                End If
                Return ""
            ElseIf (Me.MergeSettings.DocAddressIndex > 0) Then
                Return Me.mContact.EntryID & "/" & Me.MergeSettings.DocAddressIndex.ToString
            End If
            Return Me.mContact.EntryID
        End Function

        ''' <summary>
        ''' Writes BlankRecordCount empty records and returns 0, or -9522 with the exception text in
        ''' ErrorDescription. WP records get FieldCount field ends. RTF records get one leading
        ''' field end for the ID slot, then FieldCount - 1 more. Comma and text records share the
        ''' last branch with FieldCount - 1 delimiters; for example, FieldCount 3 in tab text gives
        ''' two tabs and a newline. A count of 0 or less leaves OutputRecords empty.
        ''' </summary>
        Public Function CreateBlankRecords(ByVal BlankRecordCount As Integer, ByVal FieldCount As Integer) As Integer
            Dim iRet As Integer
            Dim sMsg As String = ""
            Try
                Me.OutputRecords = ""
                Me.FailedContactName = ""
                Dim sRecordText As String = ""
                Me.mySetDelimiters()

                For loop1 = 1 To BlankRecordCount
                    Dim sRecText = ""
                    If (Me.MergeSettings.IsDataFileFormatWP60) Then
                        ' -----------------------------------------------------------------
                        ' WP format file header = value(nnn5EN field delim character)
                        ' ------------------------------------------------------------------
                        For lField As Integer = 1 To FieldCount
                            sRecText &= Me.msEndField
                        Next lField
                        sRecText &= Me.msEndRecord

                    ElseIf (Me.MergeSettings.IsDataFileFormatRTF) Then
                        ' -----------------------------------------------------------------
                        ' RTF data file
                        ' ------------------------------------------------------------------
                        sRecText = Me.msEndField & ""
                        For lField As Integer = 1 To FieldCount
                            If (lField < FieldCount) Then
                                sRecText &= Me.msEndField
                            Else
                                sRecText &= "" & ""
                            End If
                        Next lField
                        sRecText &= Me.msEndRecord

                    Else
                        ' -----------------------------------------------------------------
                        ' Text data file
                        ' ------------------------------------------------------------------
                        For lField As Integer = 1 To FieldCount
                            If (lField < FieldCount) Then
                                sRecText &= Me.msEndField
                            Else
                                sRecText &= "" & ""
                            End If
                        Next lField
                        sRecText &= Me.msEndRecord

                    End If

                    sRecordText &= sRecText
                Next loop1
                Me.OutputRecords = sRecordText

            Catch ex As Exception
                iRet = -9522
                sMsg = ex.ToString
            Finally
                Me.ErrorDescription = sMsg
            End Try
            Return iRet
        End Function
    End Class
End Namespace
