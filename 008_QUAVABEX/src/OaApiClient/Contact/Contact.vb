' Holds the Contact controller's calls, one small GenericBase subclass per call. By action name
' they cover whole-contact actions plus add, change and delete actions for a contact's addresses,
' phones, emails and web entries. Each class binds the request and result types of the same name
' from DorvaZa.Contact, returns "Contact" as its controller and a literal matching its class name
' as its action, and forwards the HttpClient from its constructor to the base. The classes share
' no state, so no change or delete call here depends on an earlier get, and any sequencing belongs
' to the caller.
Imports DorvaZa.Contact
Namespace OaApiClient.Contact
''' <summary>
''' ParseContact sends nothing different from the other classes here; only its action literal and
''' its type pair distinguish it.
''' </summary>
Public Class ParseContact
	Inherits GenericBase(Of ParseContactRequest, ParseContactResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "ParseContact"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' NewContact and CopyContact are separate actions with separate type pairs, and CopyContact does
''' not go through NewContact in this code.
''' </summary>
Public Class NewContact
	Inherits GenericBase(Of NewContactRequest, NewContactResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "NewContact"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' AddZipcode and AddCounty use the Contact controller as well. The controller comes from this
''' literal, not from the namespace, so moving the class elsewhere would not change it.
''' </summary>
Public Class AddZipcode
	Inherits GenericBase(Of AddZipcodeRequest, AddZipcodeResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "AddZipcode"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class AddCounty
	Inherits GenericBase(Of AddCountyRequest, AddCountyResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "AddCounty"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' CustomSet and CustomCopy are unrelated types despite the shared prefix, and each has its own
''' request and result pair.
''' </summary>
Public Class CustomSet
	Inherits GenericBase(Of CustomSetRequest, CustomSetResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "CustomSet"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class CopyContact
	Inherits GenericBase(Of CopyContactRequest, CopyContactResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "CopyContact"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' The owner value travels inside SetOwnerRequest, and this class adds no check on it.
''' </summary>
Public Class SetOwner
	Inherits GenericBase(Of SetOwnerRequest, SetOwnerResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "SetOwner"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class QuickAddress
	Inherits GenericBase(Of QuickAddressRequest, QuickAddressResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "QuickAddress"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class CustomCopy
	Inherits GenericBase(Of CustomCopyRequest, CustomCopyResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "CustomCopy"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' The class declares no fields, so it holds no per-call data of its own.
''' </summary>
Public Class Unlock
	Inherits GenericBase(Of UnlockRequest, UnlockResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "Unlock"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' UndeleteList and [Delete] sit under the same controller, but their type pairs differ, so neither
''' can be given the other's request.
''' </summary>
Public Class UndeleteList
	Inherits GenericBase(Of UndeleteListRequest, UndeleteListResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "UndeleteList"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' The brackets escape the identifier, and the type's name is still Delete. A file that imports
''' this namespace along with another that has a Delete class must qualify it.
''' </summary>
Public Class [Delete]
	Inherits GenericBase(Of DeleteRequest, DeleteResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "Delete"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' DeleteEmail, DeleteAddress, DeletePhone and DeleteWeb follow one pattern. To add a similar call,
''' copy a class and change the action literal and both type arguments together, or the request type
''' and the action will disagree.
''' </summary>
Public Class DeleteEmail
	Inherits GenericBase(Of DeleteEmailRequest, DeleteEmailResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "DeleteEmail"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class DeleteAddress
	Inherits GenericBase(Of DeleteAddressRequest, DeleteAddressResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "DeleteAddress"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class DeletePhone
	Inherits GenericBase(Of DeletePhoneRequest, DeletePhoneResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "DeletePhone"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class DeleteWeb
	Inherits GenericBase(Of DeleteWebRequest, DeleteWebResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "DeleteWeb"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' ChangeWeb and DeleteWeb share nothing beyond the controller string. The entry to change or
''' delete is identified only by what each request type carries.
''' </summary>
Public Class ChangeWeb
	Inherits GenericBase(Of ChangeWebRequest, ChangeWebResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "ChangeWeb"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class ChangePhone
	Inherits GenericBase(Of ChangePhoneRequest, ChangePhoneResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "ChangePhone"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class ChangeEmail
	Inherits GenericBase(Of ChangeEmailRequest, ChangeEmailResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "ChangeEmail"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class ChangeAddress
	Inherits GenericBase(Of ChangeAddressRequest, ChangeAddressResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "ChangeAddress"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' EditUpdate and EditGet are separate classes, and nothing here turns an EditGetResult into an
''' EditUpdateRequest, so that mapping happens in calling code.
''' </summary>
Public Class EditUpdate
	Inherits GenericBase(Of EditUpdateRequest, EditUpdateResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "EditUpdate"
		End Get
	End Property

	''' <summary>
	''' As every constructor in this file does, this one forwards the client unchanged to
	''' GenericBase without checking the argument first.
	''' </summary>
	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class EditGet
	Inherits GenericBase(Of EditGetRequest, EditGetResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Contact"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "EditGet"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
