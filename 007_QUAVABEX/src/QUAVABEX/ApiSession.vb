' Wraps four session calls to the server. Each request is built from the stored application and
' session IDs plus the local time zone and sent through the shared HTTP client. Logout and
' Validate report Integer codes: 0 on success, -101 on a transport failure and, for Validate, 1
' when permission is denied or the session is rejected. RecoveryStatus and AccountStatus return
' the server's result object, or Nothing on failure or denied permission. Every failure writes a
' message into sError, and on success sError is left as the caller passed it.
Namespace QUAVABEX
    Public NotInheritable Class ApiSession
        Public Shared Function Logout(Optional ByRef sError As String = Nothing) As Integer
            Dim req As New DorvaZa.Session.LogoutRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id
            }

            Dim m As New OaApiClient.Session.Logout(ApiHttpClient.gApiHttpClient)
            Dim iErr As OaApiClient.HttpClientBase.HttpError = m.DoAction(req)

            If iErr <> OaApiClient.HttpClientBase.HttpError.Success Then
                Logout = -101
                sError = m.HttpError.Message
            End If

        End Function

        Public Shared Function Validate(Optional ByRef sError As String = Nothing) As Integer
            Dim req As New DorvaZa.Session.ValidateRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id
            }

            Dim rslt As DorvaZa.Session.ValidateResult
            Dim m As New OaApiClient.Session.Validate(ApiHttpClient.gApiHttpClient)
            Dim iErr As OaApiClient.HttpClientBase.HttpError = m.DoAction(req)

            If iErr <> OaApiClient.HttpClientBase.HttpError.Success Then
                sError = m.HttpError.Message
                Return -101
            End If

            rslt = m.ResultObject

            ' Permission is checked before validity, so a denied user gets the permission message
            ' even when the session is also invalid.
            If rslt.PermissionDenied Then
                sError = "You do not have permission to this application."
                Return 1
            End If

            If Not rslt.IsValid Then
                sError = "Your login session is no longer valid. Exit the application and login again."
                Return 1
            End If

        End Function

        Public Shared Function RecoveryStatus(Optional ByRef sError As String = Nothing) As DorvaZa.Session.RecoveryStatusResult
            Dim req As New DorvaZa.Session.RecoveryStatusRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id
            }

            Dim rslt As DorvaZa.Session.RecoveryStatusResult
            Dim m As New OaApiClient.Session.RecoveryStatus(ApiHttpClient.gApiHttpClient)
            Dim iErr As OaApiClient.HttpClientBase.HttpError = m.DoAction(req)

            If iErr <> OaApiClient.HttpClientBase.HttpError.Success Then
                sError = m.HttpError.Message
                Return Nothing
            Else
                rslt = m.ResultObject

                ' Unlike Validate, a denied permission here yields Nothing rather than a code, so
                ' callers must check for Nothing before reading the result.
                If rslt.PermissionDenied Then
                    sError = "You do not have permission for this operation."
                    Return Nothing
                End If

                RecoveryStatus = rslt
            End If

        End Function

        Public Shared Function AccountStatus(Optional ByRef sError As String = Nothing) As DorvaZa.Session.AccountStatusResult
            Dim req As New DorvaZa.Session.AccountStatusRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id
            }

            Dim rslt As DorvaZa.Session.AccountStatusResult
            Dim m As New OaApiClient.Session.AccountStatus(ApiHttpClient.gApiHttpClient)
            Dim iErr As OaApiClient.HttpClientBase.HttpError = m.DoAction(req)

            If iErr <> OaApiClient.HttpClientBase.HttpError.Success Then
                sError = m.HttpError.Message
                Return Nothing
            Else
                rslt = m.ResultObject

                ' A denied permission returns Nothing just as a transport failure does, so sError
                ' is what tells the two apart.
                If rslt.PermissionDenied Then
                    sError = "You do not have permission for this operation."
                    Return Nothing
                End If

                AccountStatus = rslt
            End If

        End Function
    End Class

End Namespace
