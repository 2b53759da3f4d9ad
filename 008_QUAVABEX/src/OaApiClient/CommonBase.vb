' Holds the error record shared by the API client classes and fills it from three kinds of
' failure: a failed method, a failed post, or an error body returned by the service. HttpError is
' created on first read, so callers can always write its fields. ClearError drops the record, and
' the next read starts a fresh one. ParseError turns a body prefixed with ApiError: or
' ApiAbortError: into a deserialized record, and reports the abort case through its ByRef flag.
Imports DorvaZa
Imports Newtonsoft.Json
Imports System.Runtime.CompilerServices

Namespace OaApiClient
Public MustInherit Class CommonBase
    ''' <summary>
    ''' Read once when the type is initialized. The base must end with '/', because callers append
    ''' the controller and action directly after it.
    ''' </summary>
    Protected Shared ReadOnly UrlBase As String = If(Environment.GetEnvironmentVariable("OA_API_URL"), "https://api.vendor.example/")

    Public Property HttpError As ApiError
        Get
            ' Because the record is created here on demand, a Nothing set through the setter or
            ' ClearError, or a JSON null deserialized in ParseError, becomes an empty record on
            ' the next read.
            If mHttpError Is Nothing Then mHttpError = New ApiError()
            Return mHttpError
        End Get
        Set(value As ApiError)
            Me.mHttpError = value
        End Set
    End Property
    Private mHttpError As ApiError

    Protected Sub ClearError()
        Me.mHttpError = Nothing
    End Sub

    Protected Sub SetMethodFailedError(method As String, details As String)
        Me.HttpError.UtcDate = DateTime.UtcNow
        Me.HttpError.Message = method & " Failed"
        Me.HttpError.Details = details
    End Sub

    Protected Sub SetPostFailedError(details As String)
        Me.HttpError.UtcDate = DateTime.UtcNow
        Me.HttpError.Message = "The request could not be completed. Please check your internet connection."
        Me.HttpError.Details = details
    End Sub


    Protected Sub ParseError(oaerror As String, Optional method As String = Nothing, Optional ByRef abort As Boolean = False)
        Me.HttpError.UtcDate = DateTime.UtcNow
        Me.HttpError.Message = ""
        Me.HttpError.Details = ""
        abort = False

        If String.IsNullOrWhiteSpace(oaerror) Then
            Me.HttpError.Message = "Undefined Error"
        Else
            Const prefix1 As String = "ApiError:"
            Const prefix2 As String = "ApiAbortError:"

            If oaerror.StartsWith(prefix1, StringComparison.OrdinalIgnoreCase) = True Then
                oaerror = oaerror.Substring(prefix1.Length).Trim()
                ' Replaces the whole record with the deserialized one, so the time and blank
                ' fields set above do not survive this branch.
                Me.HttpError = JsonConvert.DeserializeObject(Of ApiError)(oaerror)
            ElseIf oaerror.StartsWith(prefix2, StringComparison.OrdinalIgnoreCase) = True Then
                oaerror = oaerror.Substring(prefix2.Length).Trim()
                Me.HttpError = JsonConvert.DeserializeObject(Of ApiError)(oaerror)
                abort = True
            Else
                Me.HttpError.Message = Me.SystemErrorMessage
                Me.HttpError.Details = oaerror
            End If
        End If

        If String.IsNullOrWhiteSpace(method) = False Then
            ' Example: method 'DoAction' with empty details gives 'Method: DoAction', because Trim
            ' removes the trailing line break.
            Me.HttpError.Details = ("Method: " & method & System.Environment.NewLine & Me.HttpError.Details).Trim()
        End If
    End Sub

    Protected Function SystemErrorMessage() As String
        Return "Sorry. There was a problem processing your request." & System.Environment.NewLine & System.Environment.NewLine &
            "The problem may be that you are not connected to the internet or the connection was temporarily lost." & System.Environment.NewLine & System.Environment.NewLine &
            "If that is not the problem, please send an email to our support team and we will investigate the problem." & System.Environment.NewLine & System.Environment.NewLine &
            "   help@vendor.example"
    End Function
End Class
End Namespace
