' Wraps two ContactAccess calls as GenericBase subclasses. Each has its DorvaZa.ContactAccess
' request/result pair, the controller "ContactAccess", an action literal matching the class name,
' and a constructor that passes the HttpClient to the base.
Imports DorvaZa.ContactAccess
Namespace OaApiClient.ContactAccess
Public Class SetAll
	Inherits GenericBase(Of SetAllRequest, SetAllResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactAccess"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "SetAll"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' SetList and SetAll differ only in their action and types, and the class itself carries no
''' arguments for the call.
''' </summary>
Public Class SetList
	Inherits GenericBase(Of SetListRequest, SetListResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactAccess"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "SetList"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
