Imports DorvaZa.CatCache
Namespace OaApiClient.CatCache
Public Class GetChildren
	Inherits GenericBase(Of GetChildrenRequest, GetChildrenResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CatCache"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "GetChildren"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class DeletedList
	Inherits GenericBase(Of DeletedListRequest, DeletedListResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CatCache"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "DeletedList"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' CacheList and DeletedList share the controller string but are unrelated types, and neither uses
''' the other's result in this code.
''' </summary>
Public Class CacheList
	Inherits GenericBase(Of CacheListRequest, CacheListResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CatCache"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "CacheList"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
