' Exposes the CalView CatList call as a GenericBase subclass that supplies the controller
' "CalView", the action "CatList" and the DorvaZa.CalView type pair, and it requires an HttpClient
' at construction.
Imports DorvaZa.CalView
Namespace OaApiClient.CalView
Public Class CatList
	Inherits GenericBase(Of CatListRequest, CatListResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CalView"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "CatList"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
