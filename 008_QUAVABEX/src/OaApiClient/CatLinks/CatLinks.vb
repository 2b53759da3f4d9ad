' Wraps the three CatLinks calls. Each class pairs DorvaZa.CatLinks request and result types with
' GenericBase, returns "CatLinks" and its action literal, and is built from an HttpClient that
' goes to the base.
Imports DorvaZa.CatLinks
Namespace OaApiClient.CatLinks
Public Class Clear
	Inherits GenericBase(Of ClearRequest, ClearResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CatLinks"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "Clear"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' This class shares the simple name Delete with classes in the Cat, Contact, ContactDocLink and
''' ContactLink namespaces. Code that imports more than one of them must qualify it.
''' </summary>
Public Class Delete
	Inherits GenericBase(Of DeleteRequest, DeleteResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CatLinks"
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
Public Class Add
	Inherits GenericBase(Of AddRequest, AddResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CatLinks"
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
End Namespace
