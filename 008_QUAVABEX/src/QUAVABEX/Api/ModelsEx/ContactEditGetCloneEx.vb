' Builds detached copies of a contact edit result by creating a new object for the contact and for
' each nested item, then copying field values into it one by one. CopyContact is the entry point.
' It assigns the flat lock, ownership and note fields directly and hands each nested object or
' list to its matching Copy helper. Each list helper walks its source in order and calls the
' single-item helper, so the copy keeps the same count and order. Every helper returns Nothing for
' a Nothing input instead of throwing, so partly filled results can still be copied.
Imports DorvaZa

Namespace QUAVABEX.Api.ModelsEx
Public NotInheritable Class ContactEditGetCloneEx

    ''' <summary>
    ''' Private so the class cannot be instantiated; every member is Shared and called on the type.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Returns a new EditGetResult whose nested objects and lists are fresh instances, so editing
    ''' the copy's Name, Addresses or other nested parts leaves the source untouched. A Nothing
    ''' contact yields Nothing.
    ''' </summary>
    Public Shared Function CopyContact(ByVal contact As DorvaZa.Contact.EditGetResult) As DorvaZa.Contact.EditGetResult
        If contact IsNot Nothing Then
            Dim result As New DorvaZa.Contact.EditGetResult()
            Dim c = contact
            With result
                .CreateUTCDate = c.CreateUTCDate

                ' Lock fields are copied verbatim and not rechecked, so the copy reports the lock
                ' holder and unlock time exactly as the source had them.
                .LockRequest = c.LockRequest
                .IsLocked = c.IsLocked
                .LockID = c.LockID
                .LockDenied = c.LockDenied
                .LockedByLockID = c.LockedByLockID
                .LockedByUserName = c.LockedByUserName
                .LockedByUTCDate = c.LockedByUTCDate
                .CanForceUnlockNow = c.CanForceUnlockNow
                .CanUnlockUTCDate = c.CanUnlockUTCDate

                .EntryID = c.EntryID
                .OwnerUid = c.OwnerUid
                .IsOwnerMe = c.IsOwnerMe

                ' Nested objects go through helpers rather than direct assignment so the copy does
                ' not share these instances with the source; each helper passes Nothing through
                ' unchanged.
                .Name = CopyName(c.Name)
                .Created = CopyCreated(c.Created)
                .Rights = CopyRights(c.Rights)
                .Access = CopyAccess(c.Access)
                .Details = CopyDetails(c.Details)

                ' Each list helper returns Nothing for a Nothing list but a new empty list for an
                ' empty one, so that difference survives the copy.
                .Addresses = CopyAddresses(c.Addresses)
                .Phones = CopyPhones(c.Phones)
                .Emails = CopyEmails(c.Emails)
                .Webs = CopyWebs(c.Webs)

                ' Notes and MyNotes have no helper and are assigned as they are.
                .Notes = c.Notes
                .MyNotes = c.MyNotes

                ' Custom fields and category links use the same list pattern as the contact
                ' methods above.
                .Customs = CopyCustoms(c.Customs)
                .CatLinks = CopyCatLinks(c.CatLinks)
            End With
            Return result
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies every name part field by field; a property added to NameItem but not listed here
    ''' keeps its default value in copies.
    ''' </summary>
    Public Shared Function CopyName(ByVal item As DorvaZa.Contact.NameItem) As DorvaZa.Contact.NameItem
        If item IsNot Nothing Then
            Dim ni As New DorvaZa.Contact.NameItem()
            Dim c = item
            With ni
                .Title = c.Title
                .First = c.First
                .Middle = c.Middle
                .Last = c.Last
                .Post = c.Post
                .Nickname = c.Nickname
                .Company = c.Company
                .IsCompanyLink = c.IsCompanyLink
                .ReferBy = c.ReferBy
            End With
            Return ni
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies creator and editor IDs with their UTC timestamps unchanged; no time conversion
    ''' happens.
    ''' </summary>
    Public Shared Function CopyCreated(ByVal item As DorvaZa.Contact.CreatedItem) As DorvaZa.Contact.CreatedItem
        If item IsNot Nothing Then
            Dim n As New DorvaZa.Contact.CreatedItem()
            Dim c = item
            With n
                .CreateUid = c.CreateUid
                .CreateUTCDate = c.CreateUTCDate
                .EditUid = c.EditUid
                .EditUTCDate = c.EditUTCDate
            End With
            Return n
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the three edit-permission flags as they are, without re-evaluating them.
    ''' </summary>
    Public Shared Function CopyRights(ByVal item As DorvaZa.Contact.RightsItem) As DorvaZa.Contact.RightsItem
        If item IsNot Nothing Then
            Dim n As New DorvaZa.Contact.RightsItem()
            Dim c = item
            With n
                .CanEditAccess = c.CanEditAccess
                .CanEditInfo = c.CanEditInfo
                .CanEditNonInfo = c.CanEditNonInfo
            End With
            Return n
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies all five access flags as they are; nothing checks that only one access mode is set.
    ''' </summary>
    Public Shared Function CopyAccess(ByVal item As DorvaZa.Contact.AccessItem) As DorvaZa.Contact.AccessItem
        If item IsNot Nothing Then
            Dim n As New DorvaZa.Contact.AccessItem()
            Dim c = item
            With n
                .IsOwnerOnly = c.IsOwnerOnly
                .IsOwnerAndProxies = c.IsOwnerAndProxies
                .IsPublic = c.IsPublic
                .IsPublicInfoReadOnly = c.IsPublicInfoReadOnly
                .IsPublicReadOnly = c.IsPublicReadOnly
            End With
            Return n
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the creator, editor and owner display names alongside the IDs held in CreatedItem.
    ''' </summary>
    Public Shared Function CopyDetails(ByVal item As DorvaZa.Contact.DetailsItem) As DorvaZa.Contact.DetailsItem
        If item IsNot Nothing Then
            Dim n As New DorvaZa.Contact.DetailsItem()
            Dim c = item
            With n
                .CreateName = c.CreateName
                .EditName = c.EditName
                .OwnerName = c.OwnerName
            End With
            Return n
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the list element by element in source order. A Nothing element becomes a Nothing
    ''' entry rather than being skipped, so indexes line up: a source of [a, Nothing, b] yields
    ''' [copy of a, Nothing, copy of b].
    ''' </summary>
    Public Shared Function CopyAddresses(ByVal items As List(Of DorvaZa.Contact.AddressItem)) As List(Of DorvaZa.Contact.AddressItem)
        If items IsNot Nothing Then
            Dim result = New List(Of DorvaZa.Contact.AddressItem)()
            For Each s In items
                result.Add(CopyAddress(s))
            Next
            Return result
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the record identity (RecordID, Order), Type and every postal field, so a copy carries
    ''' the same RecordID as its source record.
    ''' </summary>
    Public Shared Function CopyAddress(ByVal item As DorvaZa.Contact.AddressItem) As DorvaZa.Contact.AddressItem
        If item IsNot Nothing Then
            Dim n As New DorvaZa.Contact.AddressItem()
            Dim c = item
            With n
                .RecordID = c.RecordID
                .Order = c.Order

                .Type = c.Type

                .Position = c.Position
                .Company = c.Company
                .Dept = c.Dept

                .StreetA = c.StreetA
                .StreetB = c.StreetB
                .City = c.City
                .State = c.State
                .Zip = c.Zip

                .Country = c.Country
                .County = c.County
            End With
            Return n
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Same list pattern as CopyAddresses: order and count are kept, and Nothing entries stay
    ''' Nothing.
    ''' </summary>
    Public Shared Function CopyPhones(ByVal items As List(Of DorvaZa.Contact.PhoneItem)) As List(Of DorvaZa.Contact.PhoneItem)
        If items IsNot Nothing Then
            Dim result = New List(Of DorvaZa.Contact.PhoneItem)()
            For Each s In items
                result.Add(CopyPhone(s))
            Next
            Return result
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Phone numbers are copied as their four separate parts plus identity and Type, not as one
    ''' combined string.
    ''' </summary>
    Public Shared Function CopyPhone(ByVal item As DorvaZa.Contact.PhoneItem) As DorvaZa.Contact.PhoneItem
        If item IsNot Nothing Then
            Dim n As New DorvaZa.Contact.PhoneItem()
            Dim c = item
            With n
                .RecordID = c.RecordID
                .Order = c.Order

                .Type = c.Type

                .Country = c.Country
                .AreaCode = c.AreaCode
                .Number = c.Number
                .Extension = c.Extension
            End With
            Return n
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Same list pattern as CopyAddresses, applied to email entries.
    ''' </summary>
    Public Shared Function CopyEmails(ByVal items As List(Of DorvaZa.Contact.EmailItem)) As List(Of DorvaZa.Contact.EmailItem)
        If items IsNot Nothing Then
            Dim result = New List(Of DorvaZa.Contact.EmailItem)()
            For Each s In items
                result.Add(CopyEmail(s))
            Next
            Return result
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies identity, Type and the single Address field of an email entry.
    ''' </summary>
    Public Shared Function CopyEmail(ByVal item As DorvaZa.Contact.EmailItem) As DorvaZa.Contact.EmailItem
        If item IsNot Nothing Then
            Dim n As New DorvaZa.Contact.EmailItem()
            Dim c = item
            With n
                .RecordID = c.RecordID
                .Order = c.Order

                .Type = c.Type

                .Address = c.Address
            End With
            Return n
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Same list pattern as CopyAddresses, applied to web entries.
    ''' </summary>
    Public Shared Function CopyWebs(ByVal items As List(Of DorvaZa.Contact.WebItem)) As List(Of DorvaZa.Contact.WebItem)
        If items IsNot Nothing Then
            Dim result = New List(Of DorvaZa.Contact.WebItem)()
            For Each s In items
                result.Add(CopyWeb(s))
            Next
            Return result
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Web entries have the same shape as email entries, so this copies the same four fields.
    ''' </summary>
    Public Shared Function CopyWeb(item As DorvaZa.Contact.WebItem) As DorvaZa.Contact.WebItem
        If item IsNot Nothing Then
            Dim n As New DorvaZa.Contact.WebItem()
            Dim c = item
            With n
                .RecordID = c.RecordID
                .Order = c.Order

                .Type = c.Type

                .Address = c.Address
            End With
            Return n
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Same list pattern as CopyAddresses, applied to custom field values.
    ''' </summary>
    Public Shared Function CopyCustoms(ByVal items As List(Of DorvaZa.Contact.CustomItem)) As List(Of DorvaZa.Contact.CustomItem)
        If items IsNot Nothing Then
            Dim result = New List(Of DorvaZa.Contact.CustomItem)()
            For Each s In items
                result.Add(CopyCustom(s))
            Next
            Return result
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the field ID and TypedValue. If TypedValue is a reference type, the copy and the
    ''' source share that one object.
    ''' </summary>
    Public Shared Function CopyCustom(item As DorvaZa.Contact.CustomItem) As DorvaZa.Contact.CustomItem
        If item IsNot Nothing Then
            Dim n As New DorvaZa.Contact.CustomItem()
            Dim c = item
            With n
                .FieldID = c.FieldID
                .TypedValue = c.TypedValue
            End With
            Return n
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Same list pattern as CopyAddresses, applied to category links.
    ''' </summary>
    Public Shared Function CopyCatLinks(ByVal items As List(Of DorvaZa.Contact.CatLinkItem)) As List(Of DorvaZa.Contact.CatLinkItem)
        If items IsNot Nothing Then
            Dim result = New List(Of DorvaZa.Contact.CatLinkItem)()
            For Each s In items
                result.Add(CopyCatLink(s))
            Next
            Return result
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the category and parent IDs as plain values; the category hierarchy is not rebuilt or
    ''' checked.
    ''' </summary>
    Public Shared Function CopyCatLink(item As DorvaZa.Contact.CatLinkItem) As DorvaZa.Contact.CatLinkItem
        If item IsNot Nothing Then
            Dim n As New DorvaZa.Contact.CatLinkItem()
            Dim c = item
            With n
                .CatID = c.CatID
                .ParentCatID = c.ParentCatID
                .Name = c.Name
                .CanEditLink = c.CanEditLink
            End With
            Return n
        End If
        Return Nothing
    End Function

End Class
End Namespace
