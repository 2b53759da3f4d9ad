' Wraps three ContactLink calls for adding, deleting and listing. Each class binds the request and
' result types of the same name from DorvaZa.ContactLink, returns "ContactLink" as its controller
' and a matching action literal, and passes its HttpClient to the base constructor.
Imports DorvaZa.ContactLink
Namespace OaApiClient.ContactLink
Public Class Add
	Inherits GenericBase(Of AddRequest, AddResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactLink"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "Add"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' This is another Delete under its own namespace. It takes DorvaZa.ContactLink's DeleteRequest and
''' must be qualified where other Delete classes are imported.
''' </summary>
Public Class [Delete]
	Inherits GenericBase(Of DeleteRequest, DeleteResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactLink"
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
Public Class GetList
	Inherits GenericBase(Of GetListRequest, GetListResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactLink"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "GetList"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
