' Wraps two ContactExport calls as GenericBase subclasses with DorvaZa.ContactExport type pairs.
' Each uses the controller "ContactExport" and an action literal, and is built from an HttpClient.
Imports DorvaZa.ContactExport
Namespace OaApiClient.ContactExport
Public Class GetHeader
	Inherits GenericBase(Of GetHeaderRequest, GetHeaderResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactExport"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "GetHeader"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' DoExport holds no header data from GetHeader, so any use of one call's result in the other's
''' request is left to the caller.
''' </summary>
Public Class DoExport
	Inherits GenericBase(Of DoExportRequest, DoExportResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactExport"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "DoExport"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
