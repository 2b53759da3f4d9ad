' Wraps five PBSearchSQL search calls, each as a GenericBase subclass binding the request and
' result types of the same name from DorvaZa.PBSearchSQL. Every class returns "PBSearchSQL" as its
' controller and a literal spelled like its class name as its action, and forwards the HttpClient
' given to its constructor. Any search input is carried by the request types; these classes add no
' query text or parameters of their own.
Imports DorvaZa.PBSearchSQL
Namespace OaApiClient.PBSearchSQL
Public Class SearchSortUserTemp
	Inherits GenericBase(Of SearchSortUserTempRequest, SearchSortUserTempResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "PBSearchSQL"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "SearchSortUserTemp"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class SearchByCriteria
	Inherits GenericBase(Of SearchByCriteriaRequest, SearchByCriteriaResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "PBSearchSQL"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "SearchByCriteria"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' SearchEntryIDList differs from the Like searches only in its literal and type pair, and the
''' class does no matching itself.
''' </summary>
Public Class SearchEntryIDList
	Inherits GenericBase(Of SearchEntryIDListRequest, SearchEntryIDListResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "PBSearchSQL"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "SearchEntryIDList"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class SearchCompanyLike
	Inherits GenericBase(Of SearchCompanyLikeRequest, SearchCompanyLikeResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "PBSearchSQL"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "SearchCompanyLike"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' When copying this class for another search, keep the action literal and the type arguments in
''' step, since nothing checks that they agree.
''' </summary>
Public Class SearchLastNameLike
	Inherits GenericBase(Of SearchLastNameLikeRequest, SearchLastNameLikeResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "PBSearchSQL"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "SearchLastNameLike"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
