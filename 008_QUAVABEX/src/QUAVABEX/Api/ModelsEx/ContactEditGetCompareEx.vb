' Field-by-field equality checks for contact edit data, used to decide whether a name, access
' setting or multi-valued entry changed between an original and an edited copy. Each single-item
' function compares its listed properties with = and stops at the first mismatch. It returns False
' when either argument is Nothing, so two Nothing values also count as different. The list
' functions first require equal counts, then compare items at the same index through the matching
' single-item function. The same entries in a different order are therefore reported as not the
' same.
Imports DorvaZa.Contact

Namespace QUAVABEX.Api.ModelsEx
    Public NotInheritable Class ContactEditGetCompareEx
        ''' <summary>
        ''' The private constructor keeps the class from being instantiated; every member is Shared.
        ''' </summary>
        Private Sub New()
        End Sub
        ''' <summary>
        ''' ReferBy is part of this comparison, so a change to it alone makes two names differ, even
        ''' though the update builder also tracks that field on its own.
        ''' </summary>
        Public Shared Function SameName(item1 As NameItem, item2 As NameItem) As Boolean
            If item1 Is Nothing OrElse item2 Is Nothing Then Return False
            Return item2.Title = item1.Title AndAlso
                   item2.First = item1.First AndAlso
                   item2.Middle = item1.Middle AndAlso
                   item2.Last = item1.Last AndAlso
                   item2.Post = item1.Post AndAlso
                   item2.Nickname = item1.Nickname AndAlso
                   item2.Company = item1.Company AndAlso
                   item2.IsCompanyLink = item1.IsCompanyLink AndAlso
                   item2.ReferBy = item1.ReferBy
        End Function
        ''' <summary>
        ''' Compares the five access flags; a difference in any single flag makes the access
        ''' settings differ.
        ''' </summary>
        Public Shared Function SameAccess(item1 As AccessItem, item2 As AccessItem) As Boolean
            If item1 Is Nothing OrElse item2 Is Nothing Then Return False
            Return item2.IsOwnerOnly = item1.IsOwnerOnly AndAlso
                   item2.IsOwnerAndProxies = item1.IsOwnerAndProxies AndAlso
                   item2.IsPublic = item1.IsPublic AndAlso
                   item2.IsPublicInfoReadOnly = item1.IsPublicInfoReadOnly AndAlso
                   item2.IsPublicReadOnly = item1.IsPublicReadOnly
        End Function
        ''' <summary>
        ''' Example: lists [A, B] and [A, B'], where B' differs only in Zip, pass the count check,
        ''' match at index 0 and fail at index 1, returning False. Two empty lists return True
        ''' because the loop never runs.
        ''' </summary>
        Public Shared Function SameAddresses(items1 As List(Of AddressItem), items2 As List(Of AddressItem)) As Boolean
            If items1 Is Nothing OrElse items2 Is Nothing Then Return False
            If items1.Count <> items2.Count Then Return False
            For inx = 0 To items1.Count - 1
                If Not SameAddress(items1(inx), items2(inx)) Then Return False
            Next
            Return True
        End Function
        Public Shared Function SameAddress(item1 As AddressItem, item2 As AddressItem) As Boolean
            If item1 Is Nothing OrElse item2 Is Nothing Then Return False
            ' RecordID and Order are compared along with the visible fields, so reordering or
            ' re-identifying an otherwise identical address counts as a change.
            Return item2.RecordID = item1.RecordID AndAlso
                   item2.Order = item1.Order AndAlso
                   item2.Type = item1.Type AndAlso
                   item2.Position = item1.Position AndAlso
                   item2.Company = item1.Company AndAlso
                   item2.Dept = item1.Dept AndAlso
                   item2.StreetA = item1.StreetA AndAlso
                   item2.StreetB = item1.StreetB AndAlso
                   item2.City = item1.City AndAlso
                   item2.State = item1.State AndAlso
                   item2.Zip = item1.Zip AndAlso
                   item2.Country = item1.Country AndAlso
                   item2.County = item1.County
        End Function
        ''' <summary>
        ''' Uses the same index-wise scheme as SameAddresses, so the order of phones matters.
        ''' </summary>
        Public Shared Function SamePhones(items1 As List(Of PhoneItem), items2 As List(Of PhoneItem)) As Boolean
            If items1 Is Nothing OrElse items2 Is Nothing Then Return False
            If items1.Count <> items2.Count Then Return False
            For inx = 0 To items1.Count - 1
                If Not SamePhone(items1(inx), items2(inx)) Then Return False
            Next
            Return True
        End Function
        Public Shared Function SamePhone(item1 As PhoneItem, item2 As PhoneItem) As Boolean
            If item1 Is Nothing OrElse item2 Is Nothing Then Return False
            Return item2.RecordID = item1.RecordID AndAlso
                   item2.Order = item1.Order AndAlso
                   item2.Type = item1.Type AndAlso
                   item2.Country = item1.Country AndAlso
                   item2.AreaCode = item1.AreaCode AndAlso
                   item2.Number = item1.Number AndAlso
                   item2.Extension = item1.Extension
        End Function
        Public Shared Function SameEmails(items1 As List(Of EmailItem), items2 As List(Of EmailItem)) As Boolean
            If items1 Is Nothing OrElse items2 Is Nothing Then Return False
            If items1.Count <> items2.Count Then Return False
            For inx = 0 To items1.Count - 1
                If Not SameEmail(items1(inx), items2(inx)) Then Return False
            Next
            Return True
        End Function
        ''' <summary>
        ''' Email and web items are compared on the same four fields: RecordID, Order, Type and
        ''' Address.
        ''' </summary>
        Public Shared Function SameEmail(item1 As EmailItem, item2 As EmailItem) As Boolean
            If item1 Is Nothing OrElse item2 Is Nothing Then Return False
            Return item2.RecordID = item1.RecordID AndAlso
                   item2.Order = item1.Order AndAlso
                   item2.Type = item1.Type AndAlso
                   item2.Address = item1.Address
        End Function
        Public Shared Function SameWebs(items1 As List(Of WebItem), items2 As List(Of WebItem)) As Boolean
            If items1 Is Nothing OrElse items2 Is Nothing Then Return False
            If items1.Count <> items2.Count Then Return False
            For inx = 0 To items1.Count - 1
                If Not SameWeb(items1(inx), items2(inx)) Then Return False
            Next
            Return True
        End Function
        Public Shared Function SameWeb(item1 As WebItem, item2 As WebItem) As Boolean
            If item1 Is Nothing OrElse item2 Is Nothing Then Return False
            Return item2.RecordID = item1.RecordID AndAlso
                   item2.Order = item1.Order AndAlso
                   item2.Type = item1.Type AndAlso
                   item2.Address = item1.Address
        End Function

    End Class
End Namespace
