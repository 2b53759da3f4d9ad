' Wraps ten AccMenu settings calls as small classes. Each class ties a request type and a result
' type from the imported DorvaZa.AccMenu namespace to GenericBase, adds two fixed strings and a
' constructor, and inherits everything else. UrlController returns "AccMenu" in every class here,
' and UrlAction returns a literal spelled like the class name. Get and Save classes for the same
' kind of settings share nothing but the controller string, so each can be created and used on its
' own once given an HttpClient.
Imports DorvaZa.AccMenu
Namespace OaApiClient.AccMenu
''' <summary>
''' Both generic arguments resolve to DorvaZa.AccMenu through the Imports above. If another imported
''' namespace also declared FormGetSettingsRequest, the name would become ambiguous and would have
''' to be qualified.
''' </summary>
Public Class FormGetSettings
	Inherits GenericBase(Of FormGetSettingsRequest, FormGetSettingsResult)
	''' <summary>
	''' This overrides the base member, so GenericBase gets this literal rather than anything
	''' derived from the type. The getter returns the same value on every read.
	''' </summary>
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "AccMenu"
		End Get
	End Property
	''' <summary>
	''' The literal only looks like the class name. Renaming the class leaves "FormGetSettings"
	''' unchanged, and editing the literal changes the name GenericBase receives without any
	''' compiler error.
	''' </summary>
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "FormGetSettings"
		End Get
	End Property

	''' <summary>
	''' This is the only constructor, so VB adds no parameterless one and every instance needs an
	''' HttpClient. The client goes straight to the base constructor, and this class declares no
	''' field of its own.
	''' </summary>
	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' This class uses the same controller as FormGetSettings but its own action and type pair. The two
''' classes hold no shared state, so nothing in this code makes a save wait for a prior get.
''' </summary>
Public Class FormSaveSettings
	Inherits GenericBase(Of FormSaveSettingsRequest, FormSaveSettingsResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "AccMenu"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "FormSaveSettings"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class EnvelopeGetSettings
	Inherits GenericBase(Of EnvelopeGetSettingsRequest, EnvelopeGetSettingsResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "AccMenu"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "EnvelopeGetSettings"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class LabelGetSettings
	Inherits GenericBase(Of LabelGetSettingsRequest, LabelGetSettingsResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "AccMenu"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "LabelGetSettings"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class ReportGetSettings
	Inherits GenericBase(Of ReportGetSettingsRequest, ReportGetSettingsResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "AccMenu"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "ReportGetSettings"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class EnvelopeSaveSettings
	Inherits GenericBase(Of EnvelopeSaveSettingsRequest, EnvelopeSaveSettingsResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "AccMenu"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "EnvelopeSaveSettings"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class LabelSaveSettings
	Inherits GenericBase(Of LabelSaveSettingsRequest, LabelSaveSettingsResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "AccMenu"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "LabelSaveSettings"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class ReportSaveSettings
	Inherits GenericBase(Of ReportSaveSettingsRequest, ReportSaveSettingsResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "AccMenu"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "ReportSaveSettings"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
''' <summary>
''' This class is declared before LetterGetSettings, but order within the file has no effect, since
''' each class is found by its own name.
''' </summary>
Public Class LetterSaveSettings
	Inherits GenericBase(Of LetterSaveSettingsRequest, LetterSaveSettingsResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "AccMenu"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "LetterSaveSettings"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
Public Class LetterGetSettings
	Inherits GenericBase(Of LetterGetSettingsRequest, LetterGetSettingsResult)
	Public Overrides ReadOnly Property UrlController() As String
		Get
			Return "AccMenu"
		End Get
	End Property
	Public Overrides ReadOnly Property UrlAction() As String
		Get
			Return "LetterGetSettings"
		End Get
	End Property

	Public Sub New(client As Net.Http.HttpClient)
		MyBase.New(client)
	End Sub

End Class
End Namespace
