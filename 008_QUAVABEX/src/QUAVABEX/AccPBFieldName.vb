' Turns a data ID into a readable field label whose wording depends on where the label will be
' shown. GetFieldName has ParseDataID split the ID into a field code and a numeric index, then
' picks the label. Most codes have a fixed label, adjusted by the requested use type. Codes
' starting with "PCS_" are looked up among the contact's custom fields. Codes starting with
' "PCA_One" or "PCA_All" are resolved against a category cache. When no label results, the raw ID
' is returned, except in Merge mode, which returns an empty string.
Imports QUAVABEX.AccPBFieldID
Imports DorvaZa.CatCache
Imports DorvaZa.FieldList

Namespace QUAVABEX
Public NotInheritable Class AccPBFieldName
    ''' <summary>
    ''' The private constructor together with NotInheritable stops any instance from being created
    ''' or derived, so the shared GetFieldName is always reached through the class name.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Selects how verbose a label is. Import, Search and SR lengthen the person-name parts.
    ''' Import, Merge, SR and MailMerge add a group prefix and an index suffix to address, phone,
    ''' email and web parts. Search has its own short forms, and Edit mostly keeps the bare word.
    ''' Merge is also the only type that turns an unresolved field into an empty string.
    ''' </summary>
    Public Enum FieldNameType_Enum
        Edit = 1
        Import = 2
        Search = 3
        Merge = 4
        SR = 5
        MailMerge = 6
    End Enum

    ''' <summary>
    ''' Returns the label for one data ID. uFields is read only for "PCS_" codes, and
    ''' uCategoryCacheNet only for "PCA_One"/"PCA_All" codes, so both may be Nothing for every other
    ''' code. For example, "PAD_City" with index 2 gives "Address City #2" for Import but just
    ''' "City" for the default Edit.
    ''' </summary>
    Public Shared Function GetFieldName(sDataID As String, uFields As ContactEditListResult, Optional uCategoryCacheNet As CacheListResult = Nothing, Optional lUseType As FieldNameType_Enum = FieldNameType_Enum.Edit) As String
        ' Every suffix check below requires lIndex > 0, so an index of 0 means the label never
        ' gets a " #n" ending.
        Dim lIndex As Integer
        ' Starts empty so that any path that assigns nothing reaches the fallback at the end: an
        ' unknown code, a failed lookup or an exception.
        Dim sName As String = ""

        ' The empty Catch swallows any exception from parsing or lookup and keeps whatever sName
        ' held at that moment, which normally sends the call to the fallback instead of failing.
        Try
            Dim sField As String = ""
            Dim sFindID As String = ""
            ' Supplies the field code tested by the Select Case and the index used for the " #n"
            ' suffixes.
            ParseDataID(sDataID, sField, lIndex)
            ' Exact string matches come first, so codes such as "PCA_Name", "PCA_Cat" and
            ' "PCA_Full" are settled here and never reach the prefix tests in Case Else.
            Select Case sField
                Case "PNA_Title"
                    sName = "Title"
                    ' Person-name parts read in full only for Import, Search and SR. Edit, Merge
                    ' and MailMerge keep the short word, so "PNA_First" gives "First Name" for
                    ' Search but "First" for Merge.
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Search Or lUseType = FieldNameType_Enum.SR Then
                        sName &= " (Mr.)"
                    End If
                Case "PNA_First"
                    sName = "First"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Search Or lUseType = FieldNameType_Enum.SR Then
                        sName &= " Name"
                    End If
                Case "PNA_Middle"
                    sName = "Middle"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Search Or lUseType = FieldNameType_Enum.SR Then
                        sName &= " Name"
                    End If
                Case "PNA_Last"
                    sName = "Last"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Search Or lUseType = FieldNameType_Enum.SR Then
                        sName &= " Name"
                    End If
                Case "PNA_Post"
                    sName = "Post"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Search Or lUseType = FieldNameType_Enum.SR Then
                        sName &= " (Ph.D.)"
                    End If
                Case "PNA_Nickname"
                    sName = "Nick"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Search Or lUseType = FieldNameType_Enum.SR Then
                        ' Replaces the short word instead of appending to it, giving "Nickname"
                        ' rather than "Nick Name".
                        sName = "Nickname"
                    End If
                Case "PNA_Company"
                    ' These name-record fields have one label for every use type, and their index
                    ' is ignored.
                    sName = "Company Listing"
                Case "PNA_ReferBy"
                    sName = "Referred By"
                Case "PNA_CreateDate"
                    sName = "Create Date"
                Case "PNA_LastEditDate"
                    sName = "Edit Date"
                Case "PNA_OwnerUid"
                    sName = "Owner"
                Case "PAD_Type"
                    sName = "Type"
                    ' Address parts follow a shared pattern. The four listed use types prefix
                    ' "Address " and add the index when it is above 0. For this field only, Search
                    ' shortens the prefix to "Addr ". For example, index 1 in MailMerge gives
                    ' "Address Type #1", index 0 gives "Address Type", and Edit leaves "Type".
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType =  FieldNameType_Enum.MailMerge Then
                        sName = "Address " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    ElseIf lUseType = FieldNameType_Enum.Search Then
                        sName = "Addr " & sName
                    End If
                ' Unlike the address type, this part has no Search variant, so Search and Edit
                ' both show the bare "Position".
                Case "PAD_Position"
                    sName = "Position"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType =  FieldNameType_Enum.MailMerge Then
                        sName = "Address " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    End If
                Case "PAD_Dept"
                    sName = "Dept"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType =  FieldNameType_Enum.MailMerge Then
                        sName = "Address " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    End If
                Case "PAD_Company"
                    sName = "Company"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType =  FieldNameType_Enum.MailMerge Then
                        sName = "Address " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    End If
                Case "PAD_StreetA"
                    sName = "Street 1"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Address " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    End If
                Case "PAD_StreetB"
                    sName = "Street 2"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Address " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    End If
                Case "PAD_City"
                    sName = "City"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Address " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    End If
                Case "PAD_State"
                    sName = "State"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Address " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    End If
                Case "PAD_Zip"
                    sName = "Zip"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Address " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    ElseIf lUseType = FieldNameType_Enum.Search Then
                        ' Search gets its own wording without any index, while Edit keeps the bare
                        ' "Zip".
                        sName = "Zip code"
                    End If
                Case "PAD_Country"
                    sName = "Country"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Address " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    End If
                Case "PAD_County"
                    sName = "County"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Address " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    End If
                ' Phone parts follow the address pattern. Search also prefixes "Phone " but never
                ' appends an index, so several phone rows share one Search label.
                Case "PPH_Type"
                    sName = "Type"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Phone " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    ElseIf lUseType = FieldNameType_Enum.Search Then
                        sName = "Phone " & sName
                    End If
                Case "PPH_AreaCode"
                    sName = "Area"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        ' The whole label is replaced rather than prefixed, so Import shows "Phone
                        ' Area Code", not "Phone Area". Search gets "Area Code" and Edit the
                        ' abbreviated "Area".
                        sName = "Phone Area Code"
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    ElseIf lUseType = FieldNameType_Enum.Search Then
                        sName = "Area Code"
                    End If
                Case "PPH_Country"
                    sName = "Cntry"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        ' Replaced in full for the four listed types. Search only prefixes the
                        ' abbreviation, giving "Phone Cntry".
                        sName = "Phone Country Code"
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    ElseIf lUseType = FieldNameType_Enum.Search Then
                        sName = "Phone " & sName
                    End If
                Case "PPH_Number"
                    sName = "Num"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        ' Worked case: "PPH_Number" with index 3 gives "Phone Number (7 digits)
                        ' #3" for Merge, "Phone #" for Search, and "Num" for Edit.
                        sName = "Phone Number (7 digits)"
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    ElseIf lUseType = FieldNameType_Enum.Search Then
                        sName = "Phone #"
                    End If
                Case "PPH_Extension"
                    sName = "Ext"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Phone " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    ElseIf lUseType = FieldNameType_Enum.Search Then
                        sName = "Phone " & sName
                    End If
                ' Email parts use the phone pattern with an "Email " prefix. Search repeats the
                ' prefix without an index.
                Case "PEM_Type"
                    sName = "Type"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Email " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    ElseIf lUseType = FieldNameType_Enum.Search Then
                        sName = "Email " & sName
                    End If
                Case "PEM_Address"
                    sName = "Address"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Email " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    ElseIf lUseType = FieldNameType_Enum.Search Then
                        ' Search collapses the email address to the single word "Email", while the
                        ' four listed types give "Email Address" plus any index.
                        sName = "Email"
                    End If
                ' Web parts use the same pattern with a "Web " prefix. The address part's Search
                ' label is "Website".
                Case "PWB_Type"
                    sName = "Type"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Web " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    ElseIf lUseType = FieldNameType_Enum.Search Then
                        sName = "Web " & sName
                    End If
                Case "PWB_Address"
                    sName = "Address"
                    If lUseType = FieldNameType_Enum.Import Or lUseType = FieldNameType_Enum.Merge Or lUseType = FieldNameType_Enum.SR Or lUseType = FieldNameType_Enum.MailMerge Then
                        sName = "Web " & sName
                        If lIndex > 0 Then
                            sName &= " #" & lIndex.ToString
                        End If
                    ElseIf lUseType = FieldNameType_Enum.Search Then
                        sName = "Website"
                    End If
                ' Notes, category, log, document and link fields have one fixed label each,
                ' whatever the use type or index.
                Case "PNT_Notes"
                    sName = "Notes"
                Case "PPN_Notes"
                    sName = "Personal Notes"
                Case "PCA_Name"
                    sName = "Category"
                Case "PKI_Desc"
                    sName = "Notations"
                Case "PLG_Desc"
                    sName = "Log"
                Case "PDL_Desc"
                    sName = "Doc Desc"
                Case "PDL_File"
                    sName = "Doc Filename"
                Case "PIR_Desc"
                    sName = "Contact Link"
                ' Produces the same "Owner" label as "PNA_OwnerUid", so the label alone does not
                ' tell the two codes apart.
                Case "PNA_OwnerName"
                    sName = "Owner"
                Case "PNA_CreateName"
                    sName = "Created by"
                Case "PNA_LastEditName"
                    sName = "Edited by"
                ' Composite fields built from several stored values. They have fixed labels
                ' unaffected by use type.
                Case "PEX_AnyNotes"
                    sName = "Any Notes"
                Case "PEX_AnyCompany"
                    sName = "Any Company"
                Case "PEX_NameFull"
                    sName = "Full Name"
                Case "PEX_NameTFL"
                    sName = "Title First Last"
                Case "PEX_NameFL"
                    sName = "First Last"
                Case "PEX_NameLF"
                    sName = "Last, First"
                Case "PEX_NameTFML"
                    sName = "Title First Middle Last"
                Case "PEX_FirstListNotes"
                    sName = "Notes, First Line"
                Case "PEX_FirstListPriNotes"
                    sName = "Personal Notes, First Line"
                ' Unlike the address parts, these composites add the index for every use type,
                ' Edit included. For example, index 2 gives "City, State #2".
                Case "PEX_CityAndState"
                    sName = "City, State"
                    If lIndex > 0 Then
                        sName &= " #" & lIndex.ToString
                    End If
                Case "PEX_CityStateAndZip"
                    sName = "City, State Zip"
                    If lIndex > 0 Then
                        sName &= " #" & lIndex.ToString
                    End If
                Case "PEX_AddressDefault"
                    sName = "Mailing Address"
                ' Phone composites also add the index for every use type when it is above 0, for
                ' example "10 Digit Phone #1".
                Case "PEX_PhoneFull"
                    sName = "Full Phone"
                    If lIndex > 0 Then
                        sName &= " #" & lIndex.ToString
                    End If
                Case "PEX_PhoneRev"
                    sName = "Full Phone"
                    If lIndex > 0 Then
                        sName &= " #" & lIndex.ToString
                    End If
                Case "PEX_PhoneShort"
                    sName = "Short Phone (no type)"
                    If lIndex > 0 Then
                        sName &= " #" & lIndex.ToString
                    End If
                Case "PEX_PhoneAreaNumber"
                    sName = "Phone Area-Number"
                    If lIndex > 0 Then
                        sName &= " #" & lIndex.ToString
                    End If
                Case "PEX_PhoneAreaParenNumber"
                    sName = "Phone (Area)Number"
                    If lIndex > 0 Then
                        sName &= " #" & lIndex.ToString
                    End If
                Case "PEX_Phone10Digits"
                    sName = "10 Digit Phone"
                    If lIndex > 0 Then
                        sName &= " #" & lIndex.ToString
                    End If
                ' Category columns carry an index suffix in all use types, so a second category
                ' column reads "Category #2".
                Case "PCA_Cat"
                    sName = "Category"
                    If lIndex > 0 Then
                        sName &= " #" & lIndex.ToString
                    End If
                Case "PCA_Full"
                    sName = "Category (full)"
                    If lIndex > 0 Then
                        sName &= " #" & lIndex.ToString
                    End If
                Case "PEX_AnyCustomText"
                    sName = "Any Custom Text Field"
                ' Handles codes whose trailing text varies and so cannot be matched exactly:
                ' custom-field IDs and category IDs.
                Case Else
                    ' The text after the four-character "PCS_" prefix is the custom field's ID.
                    ' For example, "PCS_abc" is matched against FieldID "abc".
                    If sField.StartsWith("PCS_") Then
                        ' With null-conditional access, a missing uFields or CustomFields gives
                        ' Nothing, which the If treats as False. An empty list also fails the
                        ' test, so sName stays empty and the fallback applies.
                        If uFields?.CustomFields?.Count > 0 Then
                            sFindID = sField.Substring(4)
                            ' Takes the first custom field whose FieldID equals the suffix. Its
                            ' FieldName becomes the label as stored, without any prefix or index.
                            Dim uFIndRet As ContactEditCustomItem = uFields.CustomFields.Find(Function(p) p.FieldID = sFindID)
                            If uFIndRet IsNot Nothing Then
                                sName = uFIndRet.FieldName
                            Else
                                If (lUseType = FieldNameType_Enum.Merge) Then
                                    sName = ""
                                End If
                            End If
                        End If
                    Else
                        Dim sCatID As String = ""
                        ' "PCA_One" is followed by a category ID. An empty suffix gives a
                        ' placeholder label, and the single literal ID tested next gets a fixed
                        ' label without consulting the cache.
                        If sField.StartsWith("PCA_One") Then
                            sCatID = sField.Substring("PCA_One".Length)
                            If sCatID.Length = 0 Then
                                sName = "Category: subs of ..."
                            ElseIf sCatID = "{00000000-0000-0000-0000-000000000000}" Then
                                sName = "Category: root level"
                            Else
                                ' Other IDs need the cache. When the cache or its list is missing
                                ' or empty, or no entry has that CatID, sName stays empty and the
                                ' call ends in the fallback. A found category named X yields
                                ' "Category: subs of X".
                                If uCategoryCacheNet?.CatList?.Count > 0 Then
                                    Dim uCatFind As CacheItem = uCategoryCacheNet.CatList.Find(Function(p) p.CatID = sCatID)
                                    If uCatFind IsNot Nothing Then
                                        sName = "Category: subs of " & uCatFind.Name
                                    End If
                                End If
                            End If
                        ElseIf sField.StartsWith("PCA_All") Then
                            sCatID = sField.Substring("PCA_All".Length)
                            If sCatID.Length = 0 Then
                                sName = "Category: all subs of ..."
                            ElseIf sCatID = "{00000000-0000-0000-0000-000000000000}" Then
                                sName = "Category: all"
                            Else
                                If uCategoryCacheNet?.CatList?.Count > 0 Then
                                    Dim uCatFind As CacheItem = uCategoryCacheNet.CatList.Find(Function(p) p.CatID = sCatID)
                                    If uCatFind IsNot Nothing Then
                                        sName = "Category: all subs of " & uCatFind.Name
                                    End If
                                End If
                            End If
                        End If
                    End If
            End Select
        Catch
        End Try

        ' IsNullOrWhiteSpace also catches a custom field whose stored name is blank. Merge gets an
        ' empty string so an unresolved field contributes nothing. Every other use type gets the
        ' raw data ID so something is still shown.
        If String.IsNullOrWhiteSpace(sName) Then
            If lUseType = FieldNameType_Enum.Merge Then
                Return ""
            Else
                Return sDataID
            End If
        End If

        ' Reached only with a non-blank label from one of the branches above.
        Return sName
    End Function
End Class
End Namespace
