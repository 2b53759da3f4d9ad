' Exposes the ContactFolderLinks Update call as a GenericBase subclass that binds the
' DorvaZa.ContactFolderLinks types and needs an HttpClient to be built.
Imports DorvaZa.ContactFolderLinks
Namespace OaApiClient.ContactFolderLinks
Public Class Update
	Inherits GenericBase(Of UpdateRequest, UpdateResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactFolderLinks"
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
End Namespace
