' Wraps two ContactImport calls. Each class binds a DorvaZa.ContactImport request/result pair to
' GenericBase, returns "ContactImport" and its action literal, and forwards its HttpClient to the
' base.
Imports DorvaZa.ContactImport
Namespace OaApiClient.ContactImport
Public Class CreateImportFolder
	Inherits GenericBase(Of CreateImportFolderRequest, CreateImportFolderResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactImport"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "CreateImportFolder"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' DoImport is independent of CreateImportFolder here. A value from a CreateImportFolderResult
''' reaches a DoImportRequest only through the caller.
''' </summary>
Public Class DoImport
	Inherits GenericBase(Of DoImportRequest, DoImportResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "ContactImport"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "DoImport"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
