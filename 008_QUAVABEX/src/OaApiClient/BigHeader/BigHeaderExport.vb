' Gives four BigHeader calls their own GenericBase subclasses, two for saving logs and two for
' fetching lists. Each binds a request/result pair from DorvaZa.BigHeader, returns "BigHeader" as
' its controller and a literal matching its class name as its action, and hands the HttpClient
' from its constructor to the base. The log classes and the list classes are independent of one
' another.
Imports DorvaZa.BigHeader
Namespace OaApiClient.BigHeader
Public Class SaveImportLog
	Inherits GenericBase(Of SaveImportLogRequest, SaveImportLogResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "BigHeader"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "SaveImportLog"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class SaveExportLog
	Inherits GenericBase(Of SaveExportLogRequest, SaveExportLogResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "BigHeader"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "SaveExportLog"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' Nothing in this class shapes the call beyond the action string and the
''' GetExportListRequest/GetExportListResult pair.
''' </summary>
Public Class GetExportList
	Inherits GenericBase(Of GetExportListRequest, GetExportListResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "BigHeader"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "GetExportList"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class GetImportList
	Inherits GenericBase(Of GetImportListRequest, GetImportListResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "BigHeader"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "GetImportList"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
