' Fetches and saves per-user envelope, form, label, letter and report settings through the remote
' API, with one Get/Save pair for each kind. Every method fills a request with the shared session
' values from ApiCredentials and the local time zone id, then runs it through a typed client built
' on the shared ApiHttpClient.gApiHttpClient. Get methods wrap the returned Settings in the
' matching SettingsEx type, and Save methods send such an object back, so a caller normally loads,
' edits and then saves the same object. A non-zero DoAction status is reported through the return
' value and the optional sError text.
Imports DorvaZa
Imports DorvaZa.AccMenu

Namespace QUAVABEX
Public NotInheritable Class ApiAccMenu
    ''' <summary>
    ''' On a non-zero DoAction status this returns Nothing, with sError holding a fixed heading, a
    ''' blank line and the HTTP error message. On success sError is left untouched, so callers must
    ''' test the result for Nothing rather than test sError.
    ''' </summary>
    Public Shared Function GetEnvelopeSettings(bIsQuick As Boolean, Optional ByRef sError As String = Nothing) As EnvelopeSettingsEx
        Dim vRequest = New EnvelopeGetSettingsRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        ' The zone id is read from the machine on each call, so a change to the local time zone
        ' reaches the next request.
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.UserID = ApiCredentials.gApiUid
        vRequest.IsQuick = bIsQuick

        ' A new client object is made per call; only the HTTP client instance passed in is shared
        ' across all methods here.
        Dim vClient = New OaApiClient.AccMenu.EnvelopeGetSettings(ApiHttpClient.gApiHttpClient)
        ' Any non-zero return counts as failure, and zero is the only success value.
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to get the settings." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return Nothing
        End If

        ' ResultObject is typed here, and its Settings payload is wrapped in a new
        ' EnvelopeSettingsEx for the caller.
        Dim vResult As EnvelopeGetSettingsResult = vClient.ResultObject
        Return New EnvelopeSettingsEx(vResult.Settings)
    End Function

    ''' <summary>
    ''' Returns 0 on success and -101 when DoAction fails, with sError set as in the Get methods and
    ''' left untouched on success.
    ''' </summary>
    Public Shared Function SaveEnvelopeSettings(uSettings As EnvelopeSettingsEx, Optional ByRef sError As String = Nothing) As Integer
        Dim vRequest = New EnvelopeSaveSettingsRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.UserID = ApiCredentials.gApiUid
        ' The caller's object is assigned directly as the request payload, with no copy or check
        ' made here.
        vRequest.Settings = uSettings

        Dim vClient = New OaApiClient.AccMenu.EnvelopeSaveSettings(ApiHttpClient.gApiHttpClient)
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to save the settings." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return -101
        End If

        ' Zero means only that DoAction succeeded; the save result object is not inspected.
        Return 0
    End Function

    ''' <summary>
    ''' Same flow as GetEnvelopeSettings for form settings: Nothing plus sError on failure,
    ''' otherwise the Settings wrapped in a FormSettingsEx.
    ''' </summary>
    Public Shared Function GetFormSettings(bIsQuick As Boolean, Optional ByRef sError As String = Nothing) As FormSettingsEx
        Dim vRequest = New FormGetSettingsRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.UserID = ApiCredentials.gApiUid
        vRequest.IsQuick = bIsQuick

        Dim vCLient = New OaApiClient.AccMenu.FormGetSettings(ApiHttpClient.gApiHttpClient)
        If vCLient.DoAction(vRequest) <> 0 Then
            sError = "Unable to get the settings." & Environment.NewLine & Environment.NewLine & vCLient.HttpError.Message
            Return Nothing
        End If

        Dim vResult As FormGetSettingsResult = vCLient.ResultObject
        Return New FormSettingsEx(vResult.Settings)
    End Function

    ''' <summary>
    ''' Same flow as SaveEnvelopeSettings for form settings: 0 on success, -101 with sError on
    ''' failure.
    ''' </summary>
    Public Shared Function SaveFormSettings(uSettings As FormSettingsEx, Optional ByRef sError As String = Nothing) As Integer
        Dim vRequest = New FormSaveSettingsRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.UserID = ApiCredentials.gApiUid
        vRequest.Settings = uSettings

        Dim vCLient = New OaApiClient.AccMenu.FormSaveSettings(ApiHttpClient.gApiHttpClient)
        If vCLient.DoAction(vRequest) <> 0 Then
            sError = "Unable to save the settings." & Environment.NewLine & Environment.NewLine & vCLient.HttpError.Message
            Return -101
        End If

        Return 0
    End Function


    ''' <summary>
    ''' Same flow as GetEnvelopeSettings for label settings, wrapping the result in a
    ''' LabelSettingsEx.
    ''' </summary>
    Public Shared Function GetLabelSettings(bIsQuick As Boolean, Optional ByRef sError As String = Nothing) As LabelSettingsEx
        Dim vRequest = New LabelGetSettingsRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.UserID = ApiCredentials.gApiUid
        vRequest.IsQuick = bIsQuick

        Dim vClient = New OaApiClient.AccMenu.LabelGetSettings(ApiHttpClient.gApiHttpClient)
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to get the settings." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return Nothing
        End If

        Dim vResult As LabelGetSettingsResult = vClient.ResultObject
        Return New LabelSettingsEx(vResult.Settings)
    End Function

    ''' <summary>
    ''' Same flow as SaveEnvelopeSettings for label settings, returning 0 or -101.
    ''' </summary>
    Public Shared Function SaveLabelSettings(uSettings As LabelSettingsEx, Optional ByRef sError As String = Nothing) As Integer
        Dim vRequest = New LabelSaveSettingsRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.UserID = ApiCredentials.gApiUid
        vRequest.Settings = uSettings

        Dim vClient = New OaApiClient.AccMenu.LabelSaveSettings(ApiHttpClient.gApiHttpClient)
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to save the settings." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return -101
        End If

        Return 0
    End Function

#Region "Letter"
    ''' <summary>
    ''' Same flow as GetEnvelopeSettings for letter settings, wrapping the result in a
    ''' LetterSettingsEx.
    ''' </summary>
    Public Shared Function GetLetterSettings(bIsQuick As Boolean, Optional ByRef sError As String = Nothing) As LetterSettingsEx
        Dim vRequest = New LetterGetSettingsRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.UserID = ApiCredentials.gApiUid
        vRequest.IsQuick = bIsQuick

        Dim vClient = New OaApiClient.AccMenu.LetterGetSettings(ApiHttpClient.gApiHttpClient)
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to get the settings." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return Nothing
        End If

        Dim vResult As LetterGetSettingsResult = vClient.ResultObject
        Return New LetterSettingsEx(vResult.Settings)
    End Function

    ''' <summary>
    ''' Same flow as SaveEnvelopeSettings for letter settings, returning 0 or -101.
    ''' </summary>
    Public Shared Function SaveLetterSettings(uSettings As LetterSettingsEx, Optional ByRef sError As String = Nothing) As Integer
        Dim vRequest = New LetterSaveSettingsRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.UserID = ApiCredentials.gApiUid
        vRequest.Settings = uSettings

        Dim vClient = New OaApiClient.AccMenu.LetterSaveSettings(ApiHttpClient.gApiHttpClient)
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to save the settings." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return -101
        End If

        Return 0
    End Function
#End Region

#Region "Report"
    ''' <summary>
    ''' Same flow as GetEnvelopeSettings for report settings, wrapping the result in a
    ''' ReportSettingsEx.
    ''' </summary>
    Public Shared Function GetReportSettings(bIsQuick As Boolean, Optional ByRef sError As String = Nothing) As ReportSettingsEx
        Dim vRequest = New ReportGetSettingsRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.UserID = ApiCredentials.gApiUid
        vRequest.IsQuick = bIsQuick

        Dim vClient = New OaApiClient.AccMenu.ReportGetSettings(ApiHttpClient.gApiHttpClient)
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to get the settings." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return Nothing
        End If

        Dim vResult As ReportGetSettingsResult = vClient.ResultObject
        Return New ReportSettingsEx(vResult.Settings)
    End Function

    ''' <summary>
    ''' Same flow as SaveEnvelopeSettings for report settings, returning 0 or -101.
    ''' </summary>
    Public Shared Function SaveReportSettings(uSettings As ReportSettingsEx, Optional ByRef sError As String = Nothing) As Integer
        Dim vRequest = New ReportSaveSettingsRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.UserID = ApiCredentials.gApiUid
        vRequest.Settings = uSettings

        Dim vClient = New OaApiClient.AccMenu.ReportSaveSettings(ApiHttpClient.gApiHttpClient)
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to save the settings." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return -101
        End If

        Return 0
    End Function
#End Region

End Class
End Namespace
