' Wraps four ContactDocLink calls for adding, updating, deleting and listing links. Each class
' ties a DorvaZa.ContactDocLink request/result pair to GenericBase, returns "ContactDocLink" as
' its controller and a literal spelled like its class name as its action, and forwards its
' HttpClient to the base constructor. The classes keep no shared state.
Imports DorvaZa.ContactDocLink
Namespace OaApiClient.ContactDocLink
Public Class Update
	Inherits GenericBase(Of UpdateRequest, UpdateResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactDocLink"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "Update"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class Add
	Inherits GenericBase(Of AddRequest, AddResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactDocLink"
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
''' This [Delete] is bracketed like the Contact version but lives in the ContactDocLink namespace.
''' It takes the DeleteRequest imported from DorvaZa.ContactDocLink.
''' </summary>
Public Class [Delete]
	Inherits GenericBase(Of DeleteRequest, DeleteResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactDocLink"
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
			Return "ContactDocLink"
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
