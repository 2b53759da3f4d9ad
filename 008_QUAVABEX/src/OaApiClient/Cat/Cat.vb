Imports DorvaZa.Cat
Namespace OaApiClient.Cat
''' <summary>
''' Delete is unbracketed here, while other namespaces write [Delete], but both forms declare the
''' same simple name. This class must be qualified with its namespace wherever another namespace
''' with a Delete class is also imported.
''' </summary>
Public Class Delete
	Inherits GenericBase(Of DeleteRequest, DeleteResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Cat"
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
Public Class Properties
	Inherits GenericBase(Of PropertiesRequest, PropertiesResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Cat"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "Properties"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' UpdateRequest and the other short type names resolve to DorvaZa.Cat only because that is the one
''' namespace this file imports.
''' </summary>
Public Class Update
	Inherits GenericBase(Of UpdateRequest, UpdateResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Cat"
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
Public Class Undelete
	Inherits GenericBase(Of UndeleteRequest, UndeleteResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Cat"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "Undelete"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class Create
	Inherits GenericBase(Of CreateRequest, CreateResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "Cat"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "Create"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
