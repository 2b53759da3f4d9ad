' Decides whether a contact's address, phone, email or web entry holds any entered text. Each
' check returns False at the first field that is not null, empty or whitespace, and True
' otherwise, including for a Nothing item. ExcludeType lets callers ignore the Type field, so an
' entry whose only content is its type still counts as empty.
Imports DorvaZa

Namespace QUAVABEX.Api.ModelsEx
Public NotInheritable Class ContactEditGetEmptyEx

    Private Sub New()
    End Sub

    ''' <summary>
    ''' RecordID and Order are not checked, so an entry with an ID but only blank text is empty.
    ''' Example: Type "Work" with all other fields blank gives False by default and True when
    ''' ExcludeType is set.
    ''' </summary>
    Public Shared Function IsEmptyAddress(ByVal item As DorvaZa.Contact.AddressItem, Optional ByVal ExcludeType As Boolean = False) As Boolean
        If item IsNot Nothing Then
            If Not ExcludeType AndAlso Not String.IsNullOrWhiteSpace(item.Type) Then Return False
            If Not String.IsNullOrWhiteSpace(item.Position) Then Return False
            If Not String.IsNullOrWhiteSpace(item.Company) Then Return False
            If Not String.IsNullOrWhiteSpace(item.Dept) Then Return False
            If Not String.IsNullOrWhiteSpace(item.StreetA) Then Return False
            If Not String.IsNullOrWhiteSpace(item.StreetB) Then Return False
            If Not String.IsNullOrWhiteSpace(item.City) Then Return False
            If Not String.IsNullOrWhiteSpace(item.State) Then Return False
            If Not String.IsNullOrWhiteSpace(item.Zip) Then Return False
            If Not String.IsNullOrWhiteSpace(item.Country) Then Return False
            If Not String.IsNullOrWhiteSpace(item.County) Then Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' A phone is empty when Country, AreaCode, Number and Extension are all blank, and Type is too
    ''' unless excluded.
    ''' </summary>
    Public Shared Function IsEmptyPhone(ByVal item As DorvaZa.Contact.PhoneItem, Optional ByVal ExcludeType As Boolean = False) As Boolean
        If item IsNot Nothing Then
            If Not ExcludeType AndAlso Not String.IsNullOrWhiteSpace(item.Type) Then Return False
            If Not String.IsNullOrWhiteSpace(item.Country) Then Return False
            If Not String.IsNullOrWhiteSpace(item.AreaCode) Then Return False
            If Not String.IsNullOrWhiteSpace(item.Number) Then Return False
            If Not String.IsNullOrWhiteSpace(item.Extension) Then Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Email and web checks look only at Type and Address.
    ''' </summary>
    Public Shared Function IsEmptyEmail(ByVal item As DorvaZa.Contact.EmailItem, Optional ByVal ExcludeType As Boolean = False) As Boolean
        If item IsNot Nothing Then
            If Not ExcludeType AndAlso Not String.IsNullOrWhiteSpace(item.Type) Then Return False
            If Not String.IsNullOrWhiteSpace(item.Address) Then Return False
        End If
        Return True
    End Function

    Public Shared Function IsEmptyWeb(ByVal item As DorvaZa.Contact.WebItem, Optional ByVal ExcludeType As Boolean = False) As Boolean
        If item IsNot Nothing Then
            If Not ExcludeType AndAlso Not String.IsNullOrWhiteSpace(item.Type) Then Return False
            If Not String.IsNullOrWhiteSpace(item.Address) Then Return False
        End If
        Return True
    End Function

End Class
End Namespace
