Namespace OaApiClient.EmailMarketing
''' <summary>
''' The setup wizard's save client for the EmailMarketing controller.
''' </summary>
Public Class SetupWizardSave
    Inherits GenericBase(Of DorvaZa.EmailMarketing.SetupWizardSaveRequest, DorvaZa.EmailMarketing.SetupWizardSaveResult)

    ''' <summary>
    ''' The client is forwarded unchanged, and SetupWizardSave adds no setup of its own.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EmailMarketing"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' The action name is returned verbatim. Together with the "EmailMarketing" controller
            ' value, it is all this class contributes beyond its types.
            Return "SetupWizardSave"
        End Get
    End Property
End Class
End Namespace
