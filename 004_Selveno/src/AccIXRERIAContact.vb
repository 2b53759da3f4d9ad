''' <summary>
''' Groups plain record classes that hold a contact's details as public string fields: a person's
''' name split into parts with a flag marking whether it has been set, a postal address with company
''' details, a phone number both in parts and as whole strings, and typed email and web entries.
''' Each string field starts as an empty string rather than Nothing, so a new record can be read or
''' concatenated before anything is assigned. The classes have no methods and share no state.
''' </summary>
Public Class AccIXRERIAContact


    Public Class NameType
        Public bUsed As Boolean = False
        Public NTitle As String = ""
        Public NFirst As String = ""
        Public NMid As String = ""
        Public NLast As String = ""
        Public NPost As String = ""
        Public NNick As String = ""
    End Class
    Public Class AddrType
        Public AType As String = ""
        Public Position As String = ""
        Public Company As String = ""
        Public Dept As String = ""
        Public Street1 As String = ""
        Public Street2 As String = ""
        Public City As String = ""
        Public State As String = ""
        Public Zip As String = ""
        Public Country As String = ""
    End Class

    Public Class PhoneType
        Public PType As String = ""
        Public PCCode As String = ""
        Public PACode As String = ""
        Public PNum As String = ""
        Public PExt As String = ""
        Public PFull As String = ""
        Public PNoType As String = ""  'Added for Pickup New Contact
        Public PDial As String = ""
    End Class


    Public Class EmailType
        Public EType As String = ""
        Public EAddr As String = ""
    End Class
    Public Class WebType
        Public WType As String = ""
        Public WAddr As String = ""
    End Class

End Class
