Namespace OaApiClient.ContactNotation
''' <summary>
''' Clients for the ContactNotation controller: each posts its request to ContactNotation/<action>.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of DorvaZa.ContactNotation.GetListRequest, DorvaZa.ContactNotation.GetListResult)

    ''' <summary>
    ''' Only forwards the HttpClient to the base; no state is added here.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    ''' <summary>
    ''' Every class in this namespace returns the same controller name, so renaming the controller
    ''' means editing all three.
    ''' </summary>
    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactNotation"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetList"
        End Get
    End Property
End Class
''' <summary>
''' Add pairs AddRequest with AddResult; ContactReferralLink.Add has the same class name but its own
''' types.
''' </summary>
Public Class Add
    Inherits GenericBase(Of DorvaZa.ContactNotation.AddRequest, DorvaZa.ContactNotation.AddResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactNotation"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Add"
        End Get
    End Property
End Class
''' <summary>
''' The request and result types come from DorvaZa.ContactNotation, matching the controller string
''' below.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DorvaZa.ContactNotation.DeleteRequest, DorvaZa.ContactNotation.DeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactNotation"
        End Get
    End Property

    ''' <summary>
    ''' The returned string is constant, so each action needs its own subclass rather than a
    ''' parameter.
    ''' </summary>
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property
End Class
End Namespace
