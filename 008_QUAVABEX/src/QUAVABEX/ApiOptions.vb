' Loads the option settings for email marketing, single emails and contact export from the
' service. Each Get...Options function builds its request with the ApiCredentials session ids and
' the local time zone, then sends it through a new client on the shared ApiHttpClient. It returns
' the raw result when DoAction returns zero, or Nothing with a message in the ByRef sError
' otherwise. Each Get...Settings function calls its Options function and wraps one settings part
' of the result in the matching ...Ex class, passing a Nothing result straight through.
Imports OaApiClient
Imports DorvaZa
Imports DorvaZa.Options

Namespace QUAVABEX
Public NotInheritable Class ApiOptions

    '*****************************************************
    Public Shared Function GetEmailMarketingOptions(Optional ByRef sError As String = Nothing,
                                                    Optional ByVal GetDefaultOnly As Boolean = False) As EmailMarketingGetResult

        Dim req As New EmailMarketingGetRequest
        req.aid = ApiCredentials.gApiAid
        req.sid = ApiCredentials.gApiSid
        req.tzid = TimeZoneInfo.Local.Id
        ' The flag is passed through so that GetEmailMarketingSettingsDefaults can reuse this
        ' function to ask for defaults only.
        req.GetDefaultOnly = GetDefaultOnly

        Dim api As OaApiClient.Options.EmailMarketingGet = New OaApiClient.Options.EmailMarketingGet(ApiHttpClient.gApiHttpClient)
        If api.DoAction(req) = 0 Then
            Return api.ResultObject
        Else
            sError = "Unable to Load the Email Marketing Settings." & Environment.NewLine & Environment.NewLine &
                         api.HttpError.Message
            Return Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetEmailMarketingSettings(Optional ByRef sError As String = Nothing) As EmailMarketingSettingsEx

        Dim apiRes As EmailMarketingGetResult = GetEmailMarketingOptions(sError)

        ' A failed load returns Nothing before Settings is read; by then sError already holds the
        ' message set by GetEmailMarketingOptions.
        If apiRes Is Nothing Then Return Nothing

        Return New EmailMarketingSettingsEx(apiRes.Settings)

    End Function

    '*****************************************************
    Public Shared Function GetEmailMarketingSettingsDefaults(Optional ByRef sError As String = Nothing) As EmailMarketingSettingsEx

        ' Passes True for GetDefaultOnly and then wraps DefaultSettings instead of Settings.
        Dim apiRes As EmailMarketingGetResult = GetEmailMarketingOptions(sError, True)

        If apiRes Is Nothing Then Return Nothing

        Return New EmailMarketingSettingsEx(apiRes.DefaultSettings)

    End Function

    '*****************************************************
    Public Shared Function GetSingleEmailOptions(Optional ByRef sError As String = Nothing) As SingleEmailGetResult

        Dim req As New SingleEmailGetRequest
        req.aid = ApiCredentials.gApiAid
        req.sid = ApiCredentials.gApiSid
        req.tzid = TimeZoneInfo.Local.Id
        ' Single-email options are always requested with GetDefaultOnly set to False; this file
        ' offers no defaults-only variant for them.
        req.GetDefaultOnly = False

        Dim api As OaApiClient.Options.SingleEmailGet = New OaApiClient.Options.SingleEmailGet(ApiHttpClient.gApiHttpClient)
        If api.DoAction(req) = 0 Then
            Return api.ResultObject
        Else
            sError = "Unable to Load the Contact Export Settings." & Environment.NewLine & Environment.NewLine &
                         api.HttpError.Message
            Return Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetSingleEmailSettings(Optional ByRef sError As String = Nothing) As SingleEmailSettingsEx

        Dim apiRes As SingleEmailGetResult = GetSingleEmailOptions(sError)

        If apiRes Is Nothing Then Return Nothing

        ' Only the Settings part of the result is kept, wrapped in SingleEmailSettingsEx.
        Return New SingleEmailSettingsEx(apiRes.Settings)

    End Function

    '*****************************************************
    Public Shared Function GetContactExportOptions(Optional ByRef sError As String = Nothing) As ContactExportGetResult

        Dim req As New ContactExportGetRequest
        req.aid = ApiCredentials.gApiAid
        req.sid = ApiCredentials.gApiSid
        req.tzid = TimeZoneInfo.Local.Id
        ' As with single-email options, contact export options are always requested with
        ' GetDefaultOnly set to False.
        req.GetDefaultOnly = False

        Dim api As OaApiClient.Options.ContactExportGet = New OaApiClient.Options.ContactExportGet(ApiHttpClient.gApiHttpClient)
        If api.DoAction(req) = 0 Then
            Return api.ResultObject
        Else
            sError = "Unable to Load the Contact Export Settings." & Environment.NewLine & Environment.NewLine &
                         api.HttpError.Message
            Return Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetContactExportSettings(Optional ByRef sError As String = Nothing) As ContactExportSettingsEx

        Dim apiRes As ContactExportGetResult = GetContactExportOptions(sError)

        ' Passes the failure through as Nothing, with sError already filled in by
        ' GetContactExportOptions.
        If apiRes Is Nothing Then Return Nothing

        Return New ContactExportSettingsEx(apiRes.Settings)

    End Function

End Class

End Namespace
