' Groups plain data-holder classes, one per form, that carry input values and outcome flags
' between calling code and a form. Apart from the address-type helpers on NewContactEdit, none of
' them contains logic; each member is an auto-implemented property that is set and read elsewhere.
' Properties prefixed Result_ are Booleans, except one Date and one String, and they keep their
' defaults until assigned. NewContactSearchResult holds a list of NewContactSearchResultItem
' entries, which ties those two classes together.
Namespace QUAVABEX.FormModels
    ''' <summary>
    ''' All three flags start False, and nothing here stops more than one of them from being True at
    ''' once.
    ''' </summary>
    Public Class CalNewAction
        Public Property Result_NewAllDay As Boolean
        Public Property Result_NewAppt As Boolean
        Public Property Result_NewTask As Boolean

    End Class

    Public Class DupMergeContacts
        Public Sub New()
        End Sub
        ''' <summary>
        ''' These four strings have no initializer, so they are Nothing until assigned, unlike the
        ''' empty-string defaults in NewCopyContact.
        ''' </summary>
        Public Property ContactID1 As String
        Public Property ContactText1 As String
        Public Property ContactID2 As String
        Public Property ContactText2 As String

        ''' <summary>
        ''' The two keep flags are independent Booleans; both may be False or both True, and no code
        ''' here reconciles them.
        ''' </summary>
        Public Property Result_KeepContact1 As Boolean
        Public Property Result_KeepContact2 As Boolean
    End Class

    Public Class DupAutoMerge
        Public Sub New()
        End Sub

        Public Property Result_SameEmail As Boolean
        Public Property Result_SamePhone As Boolean
        Public Property Result_SameAddress As Boolean
        Public Property Result_UseNameOnly As Boolean
        Public Property Result_UseCreateDate As Boolean
        ''' <summary>
        ''' An unassigned Result_SinceCreateDate is Date.MinValue, midnight on 1 January of year 1;
        ''' nothing here links it to Result_UseCreateDate.
        ''' </summary>
        Public Property Result_SinceCreateDate As Date
    End Class

    Public Class CatEditProps
        Public Property Result_DoSave As Boolean
        Public Property CanEditCatName As Boolean
        Public Property CanEditAccess As Boolean
        ''' <summary>
        ''' OwnerUid starts as an empty string while OwnerUserName and CatName start as Nothing, so
        ''' a check for an unset value must handle both cases.
        ''' </summary>
        Public Property OwnerUid As String = ""
        Public Property OwnerUserName As String
        Public Property CatName As String
        ''' <summary>
        ''' The four access flags are separate Booleans, and no code enforces that only one of them
        ''' is set.
        ''' </summary>
        Public Property IsAccessOwner As Boolean
        Public Property IsAccessOwnerAndProxy As Boolean
        Public Property IsAccessEveryone As Boolean
        Public Property IsAccessReadOnly As Boolean

        ''' <summary>
        ''' CreateDate and EditDate are Date.MinValue if never assigned.
        ''' </summary>
        Public Property CreateDate As Date
        Public Property CreateUserName As String
        Public Property EditDate As Date
        Public Property EditUserName As String
        Public Sub New()
        End Sub
    End Class

    Public Class NewCopyContact
        Public Property Result_DoSave As Boolean
        Public Property Result_DoEdit As Boolean
        Public Property Result_DoFind As Boolean

        ''' <summary>
        ''' CopyEntryID defaults to an empty string rather than Nothing.
        ''' </summary>
        Public Property CopyEntryID As String = ""
        Public Property AddToMyPB As Boolean

        Public Property Title As String = ""
        Public Property FirstName As String = ""
        Public Property MiddleName As String = ""
        Public Property LastName As String = ""
        Public Property PostName As String = ""
        Public Property Company As String = ""
        Public Property Notes As String = ""

        Public Property CopyAddress As Boolean
        Public Property CopyPhone As Boolean
        Public Property CopyEmail As Boolean
        Public Property CopyWeb As Boolean
        Public Property CopyCustom As Boolean
        Public Property CopyFolders As Boolean
        Public Property CopyCats As Boolean
    End Class

    Public Class NewContactSearchResult
        ''' <summary>
        ''' Contacts has no initializer, so it is Nothing on a new instance, and iterating it before
        ''' a list is assigned throws a NullReferenceException.
        ''' </summary>
        Public Property Contacts As List(Of NewContactSearchResultItem)

        Public Property Result_DoNewContact As Boolean
        Public Property Result_DoNewCopyContact As Boolean
        Public Property Result_DoFindSelected As Boolean
        Public Property Result_DoEditSelected As Boolean
        Public Property Result_SelectedEntryID As String
    End Class

    Public Class NewContactEdit
        ''' <summary>
        ''' Business is the first member, with underlying value 0, so it is also what an
        ''' uninitialized field of this enum holds.
        ''' </summary>
        Public Enum AddressType_Enum
            Business
            Home
        End Enum

        Public Property Result_DoSave As Boolean
        Public Property Result_DoEdit As Boolean
        Public Property Result_DoFind As Boolean

        Public Property UseDefaultValues As Boolean
        Public Property AddToMyPB As Boolean

        Public Property Title As String = ""
        Public Property FirstName As String = ""
        Public Property MiddleName As String = ""
        Public Property LastName As String = ""
        Public Property PostName As String = ""
        Public Property Company As String = ""
        Public Property PhoneMobile As String = ""
        Public Property PhoneBusiness As String = ""
        Public Property PhoneHome As String = ""
        Public Property PhoneOther As String = ""
        Public Property Email As String = ""
        Public Property Website As String = ""
        Public Property AddressType As AddressType_Enum = AddressType_Enum.Business
        ''' <summary>
        ''' These four helpers only compare or assign AddressType; for example, after
        ''' SetAddressType_Home, IsAddressType_Home returns True and IsAddressType_Business returns
        ''' False.
        ''' </summary>
        Public Function IsAddressType_Business() As Boolean
            Return (AddressType = AddressType_Enum.Business)
        End Function
        Public Function IsAddressType_Home() As Boolean
            Return (AddressType = AddressType_Enum.Home)
        End Function
        Public Sub SetAddressType_Business()
            AddressType = AddressType_Enum.Business
        End Sub
        Public Sub SetAddressType_Home()
            AddressType = AddressType_Enum.Home
        End Sub
        Public Property Position As String = ""
        Public Property Dept As String = ""
        Public Property StreetA As String = ""
        Public Property StreetB As String = ""
        Public Property City As String = ""
        Public Property State As String = ""
        Public Property Zip As String = ""
        Public Property County As String = ""
        Public Property Country As String = ""
        Public Property Notes As String = ""
    End Class

    ''' <summary>
    ''' What the new-contact search form asks for, and the button the user chose.
    ''' </summary>
    Public Class NewContactSearch
        Public Property FirstName As String = ""
        Public Property LastName As String = ""
        Public Property Company As String = ""
        Public Property Result_DoSearch As Boolean
        Public Property Result_DoNewContact As Boolean
    End Class

    ''' <summary>
    ''' None of these fields has an initializer, so each is Nothing until assigned.
    ''' </summary>
    Public Class NewContactSearchResultItem
        Public Property EntryID As String
        Public Property FirstName As String
        Public Property LastName As String
        Public Property Company As String
    End Class
End Namespace
