' Builds an EditUpdateRequest that carries only what changed between an edited contact and the
' copy originally loaded. CreateRequest copies the name and access settings with their change
' flags, then runs one helper per section. Each helper fills Deleted, Edited and New lists on the
' shared request, creating a list only when it first needs an entry, and then sets that section's
' Update flag. Multi-valued sections are matched by RecordID, and customs by FieldID. Every item
' placed in the request is a copy from the clone helpers rather than the caller's object, and
' notes are compared after trimming.
Imports DorvaZa.Contact

Namespace QUAVABEX.Api.ModelsEx
    Public NotInheritable Class ContactEditUpdateCreateEx
        Private Sub New()
        End Sub
        ''' <summary>
        ''' contact is the edited state and contactOld is the state as loaded. Both must be
        ''' non-Nothing with Name, Access, every list and both notes filled, since their members are
        ''' read without checks.
        ''' </summary>
        Public Shared Function CreateRequest(contact As EditGetResult, contactOld As EditGetResult) As EditUpdateRequest
            Dim item = New EditUpdateRequest With {
                .EntryID = contact.EntryID,
                .UpdateEditDate = False,
                .Unlock = contact.IsLocked,
                .LockID = contact.LockID,
                .Name = ContactEditGetCloneEx.CopyName(contact.Name),
                .UpdateName = Not ContactEditGetCompareEx.SameName(contact.Name, contactOld.Name),
                .UpdateReferBy = contact.Name.ReferBy <> contactOld.Name.ReferBy,
                .Access = ContactEditGetCloneEx.CopyAccess(contact.Access),
                .UpdateAccess = Not ContactEditGetCompareEx.SameAccess(contact.Access, contactOld.Access)
            }
            ' The section helpers do not depend on one another, and each writes only its own lists
            ' and flag on item.
            CreateUpdateRequestAddresses(item, contact, contactOld)
            CreateUpdateRequestPhones(item, contact, contactOld)
            CreateUpdateRequestEmails(item, contact, contactOld)
            CreateUpdateRequestWebs(item, contact, contactOld)
            CreateUpdateRequestCustoms(item, contact, contactOld)
            CreateUpdateRequestNotes(item, contact, contactOld)
            CreateUpdateRequestMyNotes(item, contact, contactOld)

            Return item
        End Function
        Private Shared Sub CreateUpdateRequestAddresses(req As EditUpdateRequest,
                                                        contact As EditGetResult, contactOld As EditGetResult)
            Dim items = ContactEditGetCloneEx.CopyAddresses(contact.Addresses)
            ' Walks backwards, removing empty addresses until it reaches the first non-empty one,
            ' so only trailing blank rows are dropped. An empty address between filled ones stays
            ' and is compared like any other. Example: [filled, empty, filled, empty] becomes
            ' [filled, empty, filled].
            For i = items.Count - 1 To 0 Step -1
                If Not ContactEditGetEmptyEx.IsEmptyAddress(items(i), True) Then
                    Exit For
                End If
                items.RemoveAt(i)
            Next

            ' Each original address is looked up by RecordID in the trimmed edited list. If it is
            ' not found, it is deleted and the old copy is sent. If it is found but differs, it is
            ' edited and the new copy is sent. An identical match adds nothing.
            For Each item In contactOld.Addresses
                Dim newItem = items.Find(Function(p) p.RecordID = item.RecordID)
                If newItem Is Nothing Then
                    If req.AddressesDeleted Is Nothing Then req.AddressesDeleted = New List(Of AddressItem)
                    req.AddressesDeleted.Add(ContactEditGetCloneEx.CopyAddress(item))
                ElseIf Not ContactEditGetCompareEx.SameAddress(item, newItem) Then
                    If req.AddressesEdited Is Nothing Then req.AddressesEdited = New List(Of AddressItem)
                    req.AddressesEdited.Add(ContactEditGetCloneEx.CopyAddress(newItem))
                End If
            Next
            For Each item In items
                ' Edited entries whose RecordID is not a valid, non-null GUID are sent as new;
                ' entries with a valid id are handled only by the matching loop above.
                If Not AccGuidHelper.IsValidGuidAndNotNullGuid(item.RecordID, "B") Then
                    If req.AddressesNew Is Nothing Then req.AddressesNew = New List(Of AddressItem)
                    req.AddressesNew.Add(ContactEditGetCloneEx.CopyAddress(item))
                End If
            Next

            req.UpdateAddress = False
            ' The null-conditional Count yields Nothing for a list that was never created, and the
            ' If treats that as False. The flag is therefore True only when at least one list
            ' received an entry.
            If req.AddressesDeleted?.Count > 0 OrElse req.AddressesEdited?.Count > 0 OrElse req.AddressesNew?.Count > 0 Then req.UpdateAddress = True
        End Sub
        Private Shared Sub CreateUpdateRequestPhones(req As EditUpdateRequest,
                                                     contact As EditGetResult, contactOld As EditGetResult)
            Dim items = ContactEditGetCloneEx.CopyPhones(contact.Phones)
            ' Phones follow the same three steps as addresses: drop trailing empty rows, match old
            ' entries by RecordID, then add entries without a valid id as new.
            For i = items.Count - 1 To 0 Step -1
                If Not ContactEditGetEmptyEx.IsEmptyPhone(items(i), True) Then
                    Exit For
                End If
                items.RemoveAt(i)
            Next

            For Each item In contactOld.Phones
                Dim newItem = items.Find(Function(p) p.RecordID = item.RecordID)
                If newItem Is Nothing Then
                    If req.PhonesDeleted Is Nothing Then req.PhonesDeleted = New List(Of PhoneItem)
                    req.PhonesDeleted.Add(ContactEditGetCloneEx.CopyPhone(item))
                ElseIf Not ContactEditGetCompareEx.SamePhone(item, newItem) Then
                    If req.PhonesEdited Is Nothing Then req.PhonesEdited = New List(Of PhoneItem)
                    req.PhonesEdited.Add(ContactEditGetCloneEx.CopyPhone(newItem))
                End If
            Next
            For Each item In items
                If Not AccGuidHelper.IsValidGuidAndNotNullGuid(item.RecordID, "B") Then
                    If req.PhonesNew Is Nothing Then req.PhonesNew = New List(Of PhoneItem)
                    req.PhonesNew.Add(ContactEditGetCloneEx.CopyPhone(item))
                End If
            Next

            req.UpdatePhone = False
            If req.PhonesDeleted?.Count > 0 OrElse req.PhonesEdited?.Count > 0 OrElse req.PhonesNew?.Count > 0 Then req.UpdatePhone = True
        End Sub
        Private Shared Sub CreateUpdateRequestEmails(req As EditUpdateRequest,
                                                     contact As EditGetResult, contactOld As EditGetResult)
            ' Emails use the same scheme, with the email empty check and SameEmail.
            Dim items = ContactEditGetCloneEx.CopyEmails(contact.Emails)
            For i = items.Count - 1 To 0 Step -1
                If Not ContactEditGetEmptyEx.IsEmptyEmail(items(i), True) Then
                    Exit For
                End If
                items.RemoveAt(i)
            Next

            For Each item In contactOld.Emails
                Dim newItem = items.Find(Function(p) p.RecordID = item.RecordID)
                If newItem Is Nothing Then
                    If req.EmailsDeleted Is Nothing Then req.EmailsDeleted = New List(Of EmailItem)
                    req.EmailsDeleted.Add(ContactEditGetCloneEx.CopyEmail(item))
                ElseIf Not ContactEditGetCompareEx.SameEmail(item, newItem) Then
                    If req.EmailsEdited Is Nothing Then req.EmailsEdited = New List(Of EmailItem)
                    req.EmailsEdited.Add(ContactEditGetCloneEx.CopyEmail(newItem))
                End If
            Next
            For Each item In items
                If Not AccGuidHelper.IsValidGuidAndNotNullGuid(item.RecordID, "B") Then
                    If req.EmailsNew Is Nothing Then req.EmailsNew = New List(Of EmailItem)
                    req.EmailsNew.Add(ContactEditGetCloneEx.CopyEmail(item))
                End If
            Next

            req.UpdateEmail = False
            If req.EmailsDeleted?.Count > 0 OrElse req.EmailsEdited?.Count > 0 OrElse req.EmailsNew?.Count > 0 Then req.UpdateEmail = True
        End Sub
        Private Shared Sub CreateUpdateRequestWebs(req As EditUpdateRequest,
                                                   contact As EditGetResult, contactOld As EditGetResult)
            Dim items = ContactEditGetCloneEx.CopyWebs(contact.Webs)
            For i = items.Count - 1 To 0 Step -1
                If Not ContactEditGetEmptyEx.IsEmptyWeb(items(i), True) Then
                    Exit For
                End If
                items.RemoveAt(i)
            Next

            For Each item In contactOld.Webs
                Dim newItem = items.Find(Function(p) p.RecordID = item.RecordID)
                If newItem Is Nothing Then
                    If req.WebsDeleted Is Nothing Then req.WebsDeleted = New List(Of WebItem)
                    req.WebsDeleted.Add(ContactEditGetCloneEx.CopyWeb(item))
                ElseIf Not ContactEditGetCompareEx.SameWeb(item, newItem) Then
                    If req.WebsEdited Is Nothing Then req.WebsEdited = New List(Of WebItem)
                    req.WebsEdited.Add(ContactEditGetCloneEx.CopyWeb(newItem))
                End If
            Next
            For Each item In items
                If Not AccGuidHelper.IsValidGuidAndNotNullGuid(item.RecordID, "B") Then
                    If req.WebsNew Is Nothing Then req.WebsNew = New List(Of WebItem)
                    req.WebsNew.Add(ContactEditGetCloneEx.CopyWeb(item))
                End If
            Next

            req.UpdateWeb = False
            If req.WebsDeleted?.Count > 0 OrElse req.WebsEdited?.Count > 0 OrElse req.WebsNew?.Count > 0 Then req.UpdateWeb = True
        End Sub
        Private Shared Sub CreateUpdateRequestCustoms(req As EditUpdateRequest,
                                                      contact As EditGetResult, contactOld As EditGetResult)
            Dim items = ContactEditGetCloneEx.CopyCustoms(contact.Customs)
            ' Unlike the other sections, every blank or whitespace custom value is removed, not
            ' just trailing ones, so clearing a field's value makes it count as deleted below.
            For i = items.Count - 1 To 0 Step -1
                If String.IsNullOrWhiteSpace(items(i).TypedValue) Then
                    items.RemoveAt(i)
                End If
            Next

            For Each item In contactOld.Customs
                ' Customs are matched by FieldID and only TypedValue is compared, so other
                ' properties of a custom item do not affect the edited check.
                Dim newItem = items.Find(Function(p) p.FieldID = item.FieldID)
                If newItem Is Nothing Then
                    If req.CustomsDeleted Is Nothing Then req.CustomsDeleted = New List(Of CustomItem)
                    req.CustomsDeleted.Add(ContactEditGetCloneEx.CopyCustom(item))
                ElseIf item.TypedValue <> newItem.TypedValue Then
                    If req.CustomsEdited Is Nothing Then req.CustomsEdited = New List(Of CustomItem)
                    req.CustomsEdited.Add(ContactEditGetCloneEx.CopyCustom(newItem))
                End If
            Next
            For Each item In items
                ' A custom is new when its FieldID is absent from the original list, regardless of
                ' any record id. Example: old fields {1, 2} and edited fields {2 with a changed
                ' value, 3} give deleted 1, edited 2 and new 3.
                Dim existsOld = contactOld.Customs.Find(Function(p) p.FieldID = item.FieldID)
                If existsOld Is Nothing Then
                    If req.CustomsNew Is Nothing Then req.CustomsNew = New List(Of CustomItem)
                    req.CustomsNew.Add(ContactEditGetCloneEx.CopyCustom(item))
                End If
            Next

            req.UpdateCustom = False
            If req.CustomsDeleted?.Count > 0 OrElse req.CustomsEdited?.Count > 0 OrElse req.CustomsNew?.Count > 0 Then req.UpdateCustom = True
        End Sub
        Private Shared Sub CreateUpdateRequestNotes(req As EditUpdateRequest,
                                                    contact As EditGetResult, contactOld As EditGetResult)
            req.UpdateNotes = False
            ' Both sides are trimmed before comparing, so edits that only add or remove
            ' surrounding whitespace, such as "abc " versus "abc", leave UpdateNotes False and
            ' Notes unset.
            If contact.Notes.Trim <> contactOld.Notes.Trim Then
                req.Notes = contact.Notes.Trim
                req.UpdateNotes = True
            End If
        End Sub
        Private Shared Sub CreateUpdateRequestMyNotes(req As EditUpdateRequest,
                                                      contact As EditGetResult, contactOld As EditGetResult)
            req.UpdateMyNotes = False
            ' Personal notes use the same trimmed comparison, and the trimmed text is what gets
            ' sent.
            If contact.MyNotes.Trim <> contactOld.MyNotes.Trim Then
                req.MyNotes = contact.MyNotes.Trim
                req.UpdateMyNotes = True
            End If
        End Sub

    End Class
End Namespace
