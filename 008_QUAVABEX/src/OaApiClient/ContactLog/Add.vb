' Exposes the ContactLog Add call as a GenericBase subclass over the DorvaZa.ContactLog Add types,
' built from an HttpClient.
Imports DorvaZa.ContactLog
Namespace OaApiClient.ContactLog
Public Class Add
	Inherits GenericBase(Of AddRequest, AddResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactLog"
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
