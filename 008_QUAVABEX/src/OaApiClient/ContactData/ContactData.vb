' Wraps three ContactData read calls. Each class binds its request and result types from
' DorvaZa.ContactData, returns "ContactData" as its controller and its action literal, and passes
' the HttpClient it is built with to the base.
Imports DorvaZa.ContactData
Namespace OaApiClient.ContactData
Public Class GetColorList
	Inherits GenericBase(Of GetColorListRequest, GetColorListResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactData"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "GetColorList"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' This GetList is a different type from the GetList classes in ContactDocLink and ContactLink.
''' Each binds the GetListRequest of its own namespace through its file's Imports.
''' </summary>
Public Class GetList
	Inherits GenericBase(Of GetListRequest, GetListResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactData"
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
Public Class GetContact
	Inherits GenericBase(Of GetContactRequest, GetContactResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactData"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "GetContact"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
