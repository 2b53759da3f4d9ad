' Fetches the signed-in user's rights from the Rights API, using the shared HTTP client and the
' session values in ApiCredentials, and stores them in the module-wide gPBUserRights for other
' code to read.
Namespace QUAVABEX
Module mAccPBUserRights
    Public gPBUserRights As DorvaZa.Rights.UserRights
    Public Function LoadPBUserRights(ByRef sError As String) As Integer
        Try

            Dim req As New DorvaZa.Rights.GetUserRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .UserID = ApiCredentials.gApiUid
            }
            Dim client As New OaApiClient.Rights.GetUser(ApiHttpClient.gApiHttpClient)
            Dim rc As Integer = client.DoAction(req)
            If rc <> 0 Then
                sError = "Unable to load user rights: " & client.HttpError.Message
                Return -102
            End If
            Dim res As DorvaZa.Rights.GetUserResult = client.ResultObject
            If res.PermissionDenied Then
                sError = "User rights: Permission denied"
                Return -103
            End If
            ' Reached only after a successful, permitted call. On any failure the previous rights
            ' are kept. On success the function returns 0, the Integer default, since no Return is
            ' reached.
            gPBUserRights = res.Rights
        Catch ex As Exception
            sError = ex.ToString
            Return -1001
        End Try

    End Function
End Module
End Namespace
