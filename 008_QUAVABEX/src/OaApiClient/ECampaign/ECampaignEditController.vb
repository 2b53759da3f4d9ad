Namespace OaApiClient.ECampaign
''' <summary>
''' Edit and property clients for the ECampaign controller, used by the campaign editor and properties forms.
''' </summary>
Public Class EditGet
    Inherits GenericBase(Of DorvaZa.ECampaign.EditGetRequest, DorvaZa.ECampaign.EditGetResult)

    ''' <summary>
    ''' The constructor does nothing but forward the client, so EditGet adds no setup over
    ''' GenericBase.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ECampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' EditGet and EditSave form a read action and a write action on the same controller.
            ' Each class's first type argument fixes which payload its call accepts.
            Return "EditGet"
        End Get
    End Property
End Class
''' <summary>
''' EditSave binds EditSaveRequest to EditSaveResult. Swapping these type arguments would change
''' what the base class accepts and returns for this action.
''' </summary>
Public Class EditSave
    Inherits GenericBase(Of DorvaZa.ECampaign.EditSaveRequest, DorvaZa.ECampaign.EditSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ECampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "EditSave"
        End Get
    End Property
End Class
''' <summary>
''' PropEditGet and PropEditSave mirror EditGet and EditSave but return separate Prop action names.
''' Property edits and main edits therefore use different actions while sharing the "ECampaign"
''' controller value.
''' </summary>
Public Class PropEditGet
    Inherits GenericBase(Of DorvaZa.ECampaign.PropEditGetRequest, DorvaZa.ECampaign.PropEditGetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ECampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "PropEditGet"
        End Get
    End Property
End Class
Public Class PropEditSave
    Inherits GenericBase(Of DorvaZa.ECampaign.PropEditSaveRequest, DorvaZa.ECampaign.PropEditSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ECampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' The literal is returned as written, with no prefix or normalisation applied in this
            ' class.
            Return "PropEditSave"
        End Get
    End Property
End Class
End Namespace
