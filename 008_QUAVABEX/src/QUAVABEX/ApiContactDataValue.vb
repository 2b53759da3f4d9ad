' Turns a field ID string into one text value read from the contact held in the Contact property.
' GetValueByDataID asks AccContactSelect which group the ID belongs to and passes it to the
' matching Get...Value method. The phone, address, email and web getters also take a 1-based
' position into that collection. Each Get...Value getter starts from an empty string and swallows
' exceptions, so a missing contact, an out-of-range position or an unknown ID gives "" instead of
' an error. Category fields recurse through Contact.CatLinks via myCatSubs to build
' comma-separated category names.
Option Compare Binary
Option Explicit On
Option Infer On
Option Strict On

Imports DorvaZa.Contact

Namespace QUAVABEX

Public Class ApiContactDataValue

    ''' <summary>
    ''' Contact must be set before any getter is called, otherwise every result is empty.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The contact every getter reads; it can be replaced between calls to read a different
    ''' contact.
    ''' </summary>
    Public Property Contact As EditGetResult

    ''' <summary>
    ''' The flags are tested in a fixed order, so if SetSelect sets more than one, the earlier group
    ''' wins. iOrderIndex reaches only the address, phone, email and web getters. An ID that matches
    ''' no group returns an empty string.
    ''' </summary>
    Public Function GetValueByDataID(sFieldID As String, Optional iOrderIndex As Integer = 1) As String
        Dim DataID As AccContactSelect = New AccContactSelect
        DataID.SetSelect(sFieldID)

        If DataID.SelectName Then
            Return GetNameValue(sFieldID)
        ElseIf DataID.SelectAddress Then
            Return GetAddressValue(sFieldID, iOrderIndex)
        ElseIf DataID.SelectPhone Then
            Return GetPhoneValue(sFieldID, iOrderIndex)
        ElseIf DataID.SelectEmail Then
            Return GetEmailValue(sFieldID, iOrderIndex)
        ElseIf DataID.SelectWeb Then
            Return GetWebValue(sFieldID, iOrderIndex)
        ElseIf DataID.SelectPublicNotes Then
            Return GetNotesValue(sFieldID)
        ElseIf DataID.SelectPrivateNotes Then
            Return GetMyNotesValue(sFieldID)
        ElseIf DataID.SelectCustom Then
            Return GetCustomValue(sFieldID)
        ElseIf DataID.SelectCats Then
            Return GetCatValue(sFieldID)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' IDs with no Case leave the result empty. A missing Name or Details object throws inside the
    ''' Try, and the swallowed exception leaves whatever result held, normally "".
    ''' </summary>
    Public Function GetNameValue(sFieldID As String) As String
        Dim result As String = ""
        Try
            If Contact IsNot Nothing Then
                Select Case sFieldID
                    Case "PEX_NameLF"
                        result = ApiContactNameItem.FormatLastFirst(Contact.Name)
                    Case "PEX_NameFL"
                        result = ApiContactNameItem.FormatFirstLast(Contact.Name)
                    Case "PNA_Company"
                        result = Contact.Name.Company
                    Case "PNA_Eid"
                        result = Contact.EntryID
                    Case "PNA_OwnerUid"
                        result = Contact.OwnerUid
                    Case "PNA_OwnerName"
                        result = Contact.Details.OwnerName
                    Case "PNA_CreateName"
                        result = Contact.Details.CreateName
                    Case "PNA_LastEditName"
                        result = Contact.Details.EditName
                    Case "PNA_Title"
                        result = Contact.Name.Title
                    Case "PNA_First"
                        result = Contact.Name.First
                    Case "PNA_Middle"
                        result = Contact.Name.Middle
                    Case "PNA_Last"
                        result = Contact.Name.Last
                    Case "PNA_Post"
                        result = Contact.Name.Post
                    Case "PNA_Nickname"
                        result = Contact.Name.Nickname
                    Case "PNA_ReferBy"
                        result = Contact.Name.ReferBy
                    Case "PNA_CreateDate"
                        ' Stored UTC values are converted to local time and formatted with the "g"
                        ' pattern, which is the current culture's short date plus short time.
                        result = Contact.Details.CreateUTCDate.ToLocalTime.ToString("g")
                    Case "PNA_LastEditDate"
                        result = Contact.Details.EditUTCDate.ToLocalTime.ToString("g")
                    Case "PEX_NameFull"
                        result = ApiContactNameItem.FormatFull(Contact.Name, True)
                    Case "PEX_NameTFL"
                        result = ApiContactNameItem.FormatTitleFirstLast(Contact.Name)
                    Case "PEX_NameTFML"
                        result = ApiContactNameItem.FormatTitleFirstMiddleLast(Contact.Name)
                End Select
            End If
        Catch ex As Exception

        End Try
        Return result
    End Function

    Public Function GetPhoneValue(sFieldID As String, Optional iOrderIndex As Integer = 1) As String
        Dim result As String = ""
        Try
            ' iOrderIndex is 1-based, so 1 reads Phones(0). Zero, negative values or values past
            ' Count skip the lookup and return "".
            If Contact IsNot Nothing AndAlso (iOrderIndex > 0 AndAlso iOrderIndex <= Contact.Phones.Count) Then

                Dim item As PhoneItem = Contact.Phones(iOrderIndex - 1)
                Select Case sFieldID
                    Case "PEX_PhoneRev"
                        ' Gives the formatted number followed by the type, for example "<number>
                        ' Work". When Type is empty, TrimEnd removes the trailing space.
                        result = (ApiContactPhoneItem.FormatPhone(item, -1, False) & " " & item.Type).TrimEnd()
                    Case "PPH_Type"
                        result = item.Type
                    Case "PPH_AreaCode"
                        result = item.AreaCode
                    Case "PPH_Country"
                        result = item.Country
                    Case "PPH_Number"
                        result = item.Number
                    Case "PPH_Extension"
                        result = item.Extension
                    Case "PEX_PhoneFull"
                        result = ApiContactPhoneItem.FormatPhone(item, -1, False)
                    Case "PEX_PhoneShort"
                        result = ApiContactPhoneItem.FormatShort(item)
                    Case "PEX_PhoneAreaNumber"
                        result = ApiContactPhoneItem.FormatAreaNumber(item)
                End Select
            End If
        Catch ex As Exception

        End Try
        Return result
    End Function

    Public Function GetAddressValue(sFieldID As String, Optional iOrderIndex As Integer = 1) As String
        Dim result As String = ""
        Try
            ' Uses the same 1-based position rule as phones; address fields are returned as
            ' stored, with no formatting.
            If Contact IsNot Nothing AndAlso (iOrderIndex > 0 AndAlso iOrderIndex <= Contact.Addresses.Count) Then

                Dim item As AddressItem = Contact.Addresses(iOrderIndex - 1)
                Select Case sFieldID
                    Case "PAD_City"
                        result = item.City
                    Case "PAD_State"
                        result = item.State
                    Case "PAD_Zip"
                        result = item.Zip
                    Case "PAD_Type"
                        result = item.Type
                    Case "PAD_Position"
                        result = item.Position
                    Case "PAD_Dept"
                        result = item.Dept
                    Case "PAD_Company"
                        result = item.Company
                    Case "PAD_StreetA"
                        result = item.StreetA
                    Case "PAD_StreetB"
                        result = item.StreetB
                    Case "PAD_Country"
                        result = item.Country
                    Case "PAD_County"
                        result = item.County
                End Select
            End If
        Catch ex As Exception

        End Try
        Return result
    End Function

    Public Function GetEmailValue(sFieldID As String, Optional iOrderIndex As Integer = 1) As String
        Dim result As String = ""
        Try
            ' Only PEM_Type and PEM_Address are recognised; any other ID returns "".
            If Contact IsNot Nothing AndAlso (iOrderIndex > 0 AndAlso iOrderIndex <= Contact.Emails.Count) Then
                Dim item As EmailItem = Contact.Emails(iOrderIndex - 1)

                Select Case sFieldID
                    Case "PEM_Type"
                        If iOrderIndex > 0 AndAlso Contact.Emails.Count >= iOrderIndex Then
                            result = item.Type
                        End If
                    Case "PEM_Address"
                        If iOrderIndex > 0 AndAlso Contact.Emails.Count >= iOrderIndex Then
                            result = item.Address
                        End If
                End Select
            End If
        Catch ex As Exception

        End Try
        Return result
    End Function

    Public Function GetWebValue(sFieldID As String, Optional iOrderIndex As Integer = 1) As String
        Dim result As String = ""
        Try
            ' Uses the same 1-based position rule as emails, with only PWB_Type and PWB_Address
            ' recognised.
            If Contact IsNot Nothing AndAlso (iOrderIndex > 0 AndAlso iOrderIndex <= Contact.Webs.Count) Then
                Dim item As WebItem = Contact.Webs(iOrderIndex - 1)

                Select Case sFieldID
                    Case "PWB_Type"
                        If iOrderIndex > 0 AndAlso Contact.Webs.Count >= iOrderIndex Then
                            result = item.Type
                        End If
                    Case "PWB_Address"
                        If iOrderIndex > 0 AndAlso Contact.Webs.Count >= iOrderIndex Then
                            result = item.Address
                        End If
                End Select
            End If
        Catch ex As Exception

        End Try
        Return result
    End Function

    Public Function GetNotesValue(sFieldID As String) As String
        Dim result As String = ""
        Try
            ' Notes that are empty or Nothing return "" before the ID is even checked.
            If Contact IsNot Nothing AndAlso Not String.IsNullOrEmpty(Contact.Notes) Then
                Select Case sFieldID
                    Case "PNT_Notes"
                        result = Contact.Notes
                    Case "PEX_FirstListNotes"
                        ' Returns the text before the first Environment.NewLine. For example,
                        ' "Call Monday" & NewLine & "Re: order" gives "Call Monday". Notes with no
                        ' line break are returned whole.
                        Dim iPos As Integer = Contact.Notes.IndexOf(Environment.NewLine)
                        If iPos >= 0 Then
                            result = Contact.Notes.Substring(0, iPos)
                        Else
                            result = Contact.Notes
                        End If
                End Select
            End If
        Catch ex As Exception

        End Try
        Return result
    End Function

    Public Function GetMyNotesValue(sFieldID As String) As String
        Dim result As String = ""
        Try
            If Contact IsNot Nothing AndAlso Not String.IsNullOrEmpty(Contact.MyNotes) Then
                Select Case sFieldID
                    Case "PPN_Notes" 'My Notes
                        result = Contact.MyNotes
                    Case "PEX_FirstListPriNotes"
                        ' Applies the same first-line rule as GetNotesValue, but to MyNotes.
                        Dim iPos As Integer = Contact.MyNotes.IndexOf(Environment.NewLine)
                        If iPos >= 0 Then
                            result = Contact.MyNotes.Substring(0, iPos)
                        Else
                            result = Contact.MyNotes
                        End If
                End Select
            End If
        Catch ex As Exception

        End Try
        Return result
    End Function

    Public Function GetCustomValue(sFieldID As String) As String
        Dim result As String = ""
        Try
            ' This value has three states: Nothing when Customs is Nothing, False when it is
            ' empty, and True when it has entries. A Nothing Contact throws here, and the catch
            ' returns "".
            Dim bHaveCustoms As Boolean? = Contact.Customs?.Count > 0
            ' An empty Customs list stops here. A Nothing Customs falls into the Else branch but
            ' is stopped by the IsNot Nothing test below, so both cases give "".
            If bHaveCustoms IsNot Nothing AndAlso Not bHaveCustoms Then
            Else

                If sFieldID.StartsWith("PCS_") AndAlso bHaveCustoms IsNot Nothing Then
                    ' The text after "PCS_" is the custom field ID, so "PCS_abc" looks up "abc";
                    ' the result is the found item's TypedValue.
                    Dim sCustomFieldID As String = sFieldID.Substring("PCS_".Length)

                    Dim item As CustomItem = ApiContactCustomItem.ItemByFieldID(Contact.Customs, sCustomFieldID)

                    If item IsNot Nothing Then
                        result = item.TypedValue
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

        Return result
    End Function

    Public Function GetCatValue(sFieldID As String) As String
        Dim result As String = ""
        Try
            ' No category links, or a Nothing CatLinks, gives "". A Nothing Contact throws here
            ' and is caught.
            If Contact.CatLinks?.Count > 0 Then
                ' The text after the prefix is the parent category ID. PCA_One lists only that
                ' category's direct children, while PCA_All also lists every descendant with its
                ' path.
                If sFieldID.StartsWith("PCA_One") Then

                    ' 'Example - PCA_One
                    Dim sCatID As String = sFieldID.Substring("PCA_One".Length)
                    result = myCatSubs(sCatID, False, "", 1)
                ElseIf sFieldID.StartsWith("PCA_All") Then

                    ' 'Example - PCA_All
                    Dim sCatID As String = sFieldID.Substring("PCA_All".Length)
                    result = myCatSubs(sCatID, True, "", 1)
                End If
            End If
        Catch ex As Exception

        End Try

        Return result
    End Function

    ''' <summary>
    ''' Builds a comma-separated list of the names of categories whose ParentCatID equals cid, each
    ''' with prefix in front. With bGetAllChildren, each child is followed by its own descendants,
    ''' whose prefix grows by the child's name plus a backslash. Recursion stops when cid fails
    ''' AccGuidHelper.IsValidGuid with format "B" or when level reaches 8. That limits the walk to
    ''' seven levels, which also ends any cycle in the links.
    ''' </summary>
    Private Function myCatSubs(cid As String, bGetAllChildren As Boolean, Optional prefix As String = "", Optional level As Integer = 1) As String
        Dim result As String = ""
        If AccGuidHelper.IsValidGuid(cid, "B") AndAlso level < 8 Then
            Dim lstlinks As List(Of CatLinkItem) = ApiContactCatLinkItem.ItemsByParentCatID(Contact.CatLinks, cid)
            If lstlinks IsNot Nothing Then
                ' Example: cid has children A and B, and C sits under A. A gives "A", its
                ' recursion returns "A\C" to make "A, A\C", then B gives "A, A\C, B". Without
                ' bGetAllChildren the result is "A, B".
                For Each catlink As CatLinkItem In lstlinks
                    If result.Length = 0 Then
                        result = prefix & catlink.Name
                    Else
                        result &= ", " & prefix & catlink.Name
                    End If

                    If bGetAllChildren Then
                        Dim sSubs As String = Me.myCatSubs(catlink.CatID, True, prefix & catlink.Name & "\", level + 1)
                        ' Empty subtree results are skipped so that no stray ", " is added.
                        If sSubs.Length > 0 Then
                            result &= ", " & sSubs
                        End If
                    End If
                Next
            End If
        End If
        Return result
    End Function

End Class

End Namespace
