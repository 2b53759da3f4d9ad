' Groups nine Boolean flags, one per kind of contact data (address, phone, email, web, notes, my
' notes, custom fields, category links and details). Each flag is False until set. Callers can set
' single properties to pick a subset, or call SelectAll to switch all nine on.
Namespace QUAVABEX
    Public Class ApiContactItemSelect
        Public Property GetAddress As Boolean
        Public Property GetPhone As Boolean
        Public Property GetEmail As Boolean
        Public Property GetWeb As Boolean
        Public Property GetNotes As Boolean
        Public Property GetMyNotes As Boolean
        Public Property GetCustom As Boolean
        Public Property GetCatLinks As Boolean
        Public Property GetDetails As Boolean

        Public Sub SelectAll()
            GetAddress = True
            GetPhone = True
            GetEmail = True
            GetWeb = True
            GetNotes = True
            GetMyNotes = True
            GetCustom = True
            GetCatLinks = True
            GetDetails = True
        End Sub

    End Class
End Namespace
