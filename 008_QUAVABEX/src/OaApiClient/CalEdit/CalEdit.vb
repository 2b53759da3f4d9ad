' Client types for ten CalEdit calls on appointments and tasks, one GenericBase subclass per call.
' Each binds the request and result types of the same name from DorvaZa.CalEdit, returns "CalEdit"
' as its controller and a literal equal to its class name as its action, and forwards its
' HttpClient to the base constructor. The New…Get, New…Save, Edit…Get and Edit…Save classes are
' separate types with no shared state. Any order between fetching and saving is therefore left to
' the caller and is not enforced here.
Imports DorvaZa.CalEdit
Namespace OaApiClient.CalEdit
''' <summary>
''' The delete classes here take DeleteApptRequest and DeleteTaskRequest rather than a plain
''' DeleteRequest. Because of that, their type names cannot clash with the DeleteRequest of other
''' DorvaZa namespaces.
''' </summary>
Public Class DeleteAppt
	Inherits GenericBase(Of DeleteApptRequest, DeleteApptResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CalEdit"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "DeleteAppt"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class DeleteTask
	Inherits GenericBase(Of DeleteTaskRequest, DeleteTaskResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CalEdit"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "DeleteTask"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' EditApptGet and EditApptSave use separate result types. Nothing in this file copies data from
''' one to the other, so any round trip between them happens in calling code.
''' </summary>
Public Class EditApptGet
	Inherits GenericBase(Of EditApptGetRequest, EditApptGetResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CalEdit"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "EditApptGet"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class EditTaskGet
	Inherits GenericBase(Of EditTaskGetRequest, EditTaskGetResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CalEdit"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "EditTaskGet"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class EditApptSave
	Inherits GenericBase(Of EditApptSaveRequest, EditApptSaveResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CalEdit"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "EditApptSave"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class NewApptGet
	Inherits GenericBase(Of NewApptGetRequest, NewApptGetResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CalEdit"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "NewApptGet"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class NewTaskGet
	Inherits GenericBase(Of NewTaskGetRequest, NewTaskGetResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CalEdit"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "NewTaskGet"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class EditTaskSave
	Inherits GenericBase(Of EditTaskSaveRequest, EditTaskSaveResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CalEdit"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "EditTaskSave"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' The class bodies in this file differ only in their literals and generic arguments. When copying
''' a class to add a call, change the controller literal, the action literal and both type arguments
''' together, because nothing checks that they agree.
''' </summary>
Public Class NewApptSave
	Inherits GenericBase(Of NewApptSaveRequest, NewApptSaveResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CalEdit"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "NewApptSave"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class NewTaskSave
	Inherits GenericBase(Of NewTaskSaveRequest, NewTaskSaveResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "CalEdit"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "NewTaskSave"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
