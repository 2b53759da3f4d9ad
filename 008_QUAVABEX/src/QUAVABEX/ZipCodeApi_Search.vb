' Wraps the zipcode search call behind five methods that differ only in whether they search by zip
' code or by city and state, and in the SearchStatus value they send. Each method builds a
' SearchRequest from the shared credentials, the local time zone id and the four exclusion flags
' set on this object beforehand. It then runs the request synchronously through a Search client on
' the shared HttpClient and stores the result in ZipCodes. Every method returns 0 on success, the
' client's negative code on a reported failure, or -243 when an exception is raised within the
' method itself. On failure the message goes into ErrorDescription.
Imports DorvaZa
Imports OaApiClient

Namespace QUAVABEX
Public Class ZipCodeApi_Search
    ''' <summary>
    ''' Written only when a call fails, so after a later success it still holds the earlier message.
    ''' </summary>
    Public Property ErrorDescription As String = ""

    Public Property ZipCodes As DorvaZa.Zipcode.SearchResult

    ''' <summary>
    ''' These four flags are copied into every request, so set them before calling a search method.
    ''' </summary>
    Public Property ExcludeTypeStandard As Boolean
    Public Property ExcludeTypeMilitary As Boolean
    Public Property ExcludeTypeUnique As Boolean
    Public Property ExcludeTypePOBoxOnly As Boolean

    Public Function SearchByCityState_PreferredOnly(sCity As String, sState As String) As Integer
        Dim iResult As Integer, sError As String
        sError = ""
        Try
            ' Cleared first so a failed call leaves ZipCodes as Nothing rather than the previous
            ' result.
            Me.ZipCodes = Nothing
            Dim oReq As DorvaZa.Zipcode.SearchRequest = New DorvaZa.Zipcode.SearchRequest()
            oReq.aid = ApiCredentials.gApiAid
            oReq.sid = ApiCredentials.gApiSid
            oReq.tzid = TimeZoneInfo.Local.Id  ' Provide the users timezone
            oReq.City = sCity
            oReq.State = sState
            ' All three city and state methods send SearchBy 1. The zip code methods send 0 and
            ' set Zipcode instead of City and State.
            oReq.SearchBy = 1
            ' The city and state methods differ only here: SearchStatus is 0 in this method, 1 in
            ' SearchByCityState_Allowed and 2 in SearchByCityState_Any.
            oReq.SearchStatus = 0
            oReq.ExcludeTypeMilitary = Me.ExcludeTypeMilitary
            oReq.ExcludeTypePOBoxOnly = Me.ExcludeTypePOBoxOnly
            oReq.ExcludeTypeStandard = Me.ExcludeTypeStandard
            oReq.ExcludeTypeUnique = Me.ExcludeTypeUnique

            Dim obj As OaApiClient.Zipcode.Search = New OaApiClient.Zipcode.Search(ApiHttpClient.gApiHttpClient)
            ' When DoAction returns nonzero, only HttpError.Message is carried over, not its
            ' details.
            iResult = obj.DoAction(oReq)
            If iResult <> 0 Then
                sError = obj.HttpError.Message
            Else
                ' With the base DoAction, ResultObject can be Nothing even on a 0 result if the
                ' service returned an empty body.
                ZipCodes = obj.ResultObject
            End If
            Return iResult
        Catch ex As Exception
            iResult = -243
            sError = ex.ToString
            Return iResult
        Finally
            ' The Return above has already set iResult, so this Finally sees the final code. A
            ' code of 0 leaves ErrorDescription untouched.
            If iResult <> 0 Then
                ErrorDescription = sError
            End If
        End Try
    End Function


    Public Function SearchByCityState_Allowed(sCity As String, sState As String) As Integer
        Dim iResult As Integer, sError As String
        sError = ""
        Try
            Me.ZipCodes = Nothing
            Dim oReq As DorvaZa.Zipcode.SearchRequest = New DorvaZa.Zipcode.SearchRequest()
            oReq.aid = ApiCredentials.gApiAid
            oReq.sid = ApiCredentials.gApiSid
            oReq.tzid = TimeZoneInfo.Local.Id  ' Provide the users timezone
            oReq.City = sCity
            oReq.State = sState
            oReq.SearchBy = 1
            oReq.SearchStatus = 1
            oReq.ExcludeTypeMilitary = Me.ExcludeTypeMilitary
            oReq.ExcludeTypePOBoxOnly = Me.ExcludeTypePOBoxOnly
            oReq.ExcludeTypeStandard = Me.ExcludeTypeStandard
            oReq.ExcludeTypeUnique = Me.ExcludeTypeUnique

            Dim obj As OaApiClient.Zipcode.Search = New OaApiClient.Zipcode.Search(ApiHttpClient.gApiHttpClient)
            ' Each call constructs a new Search client, and only the HttpClient is shared between
            ' calls.
            iResult = obj.DoAction(oReq)
            If iResult <> 0 Then
                sError = obj.HttpError.Message
            Else
                ZipCodes = obj.ResultObject
            End If
            Return iResult
        Catch ex As Exception
            iResult = -243
            sError = ex.ToString
            Return iResult
        Finally
            If iResult <> 0 Then
                ErrorDescription = sError
            End If
        End Try
    End Function

    Public Function SearchByCityState_Any(sCity As String, sState As String) As Integer
        Dim iResult As Integer, sError As String
        sError = ""
        Try
            Me.ZipCodes = Nothing
            Dim oReq As DorvaZa.Zipcode.SearchRequest = New DorvaZa.Zipcode.SearchRequest()
            oReq.aid = ApiCredentials.gApiAid
            oReq.sid = ApiCredentials.gApiSid
            oReq.tzid = TimeZoneInfo.Local.Id  ' Provide the users timezone
            oReq.City = sCity
            oReq.State = sState
            oReq.SearchBy = 1
            ' Apart from SearchStatus 2, this is the same request as the other city and state
            ' methods.
            oReq.SearchStatus = 2
            oReq.ExcludeTypeMilitary = Me.ExcludeTypeMilitary
            oReq.ExcludeTypePOBoxOnly = Me.ExcludeTypePOBoxOnly
            oReq.ExcludeTypeStandard = Me.ExcludeTypeStandard
            oReq.ExcludeTypeUnique = Me.ExcludeTypeUnique

            Dim obj As OaApiClient.Zipcode.Search = New OaApiClient.Zipcode.Search(ApiHttpClient.gApiHttpClient)
            iResult = obj.DoAction(oReq)
            If iResult <> 0 Then
                sError = obj.HttpError.Message
            Else
                Me.ZipCodes = obj.ResultObject
            End If
            Return iResult
        Catch ex As Exception
            ' -243 separates an exception raised in this method from the codes DoAction returns.
            ' The full exception text, not just its message, becomes ErrorDescription.
            iResult = -243
            sError = ex.ToString
            Return iResult
        Finally
            If iResult <> 0 Then
                ErrorDescription = sError
            End If
        End Try
    End Function

    Public Function SearchByZipCode_PreferredOnly(sZip As String) As Integer
        Dim iResult As Integer, sError As String
        sError = ""
        Try
            Me.ZipCodes = Nothing
            Dim oReq As DorvaZa.Zipcode.SearchRequest = New DorvaZa.Zipcode.SearchRequest()
            oReq.aid = ApiCredentials.gApiAid
            oReq.sid = ApiCredentials.gApiSid
            oReq.tzid = TimeZoneInfo.Local.Id  ' Provide the users timezone
            ' Only Zipcode is set here, and City and State keep whatever default SearchRequest
            ' gives them.
            oReq.Zipcode = sZip
            oReq.SearchBy = 0
            oReq.SearchStatus = 0
            oReq.ExcludeTypeMilitary = Me.ExcludeTypeMilitary
            oReq.ExcludeTypePOBoxOnly = Me.ExcludeTypePOBoxOnly
            oReq.ExcludeTypeStandard = Me.ExcludeTypeStandard
            oReq.ExcludeTypeUnique = Me.ExcludeTypeUnique

            Dim obj As OaApiClient.Zipcode.Search = New OaApiClient.Zipcode.Search(ApiHttpClient.gApiHttpClient)
            iResult = obj.DoAction(oReq)
            If iResult <> 0 Then
                sError = obj.HttpError.Message
            Else
                Me.ZipCodes = obj.ResultObject
            End If
            Return iResult
        Catch ex As Exception
            iResult = -243
            sError = ex.ToString
            Return iResult
        Finally
            If iResult <> 0 Then
                ErrorDescription = sError
            End If
        End Try
    End Function

    Public Function SearchByZipCode_Any(sZip As String) As Integer
        Dim iResult As Integer, sError As String
        sError = ""
        Try
            Me.ZipCodes = Nothing
            Dim oReq As DorvaZa.Zipcode.SearchRequest = New DorvaZa.Zipcode.SearchRequest()
            oReq.aid = ApiCredentials.gApiAid
            oReq.sid = ApiCredentials.gApiSid
            oReq.tzid = TimeZoneInfo.Local.Id  ' Provide the users timezone
            oReq.Zipcode = sZip
            oReq.SearchBy = 0
            ' Differs from SearchByZipCode_PreferredOnly only in sending SearchStatus 2.
            oReq.SearchStatus = 2
            oReq.ExcludeTypeMilitary = Me.ExcludeTypeMilitary
            oReq.ExcludeTypePOBoxOnly = Me.ExcludeTypePOBoxOnly
            oReq.ExcludeTypeStandard = Me.ExcludeTypeStandard
            oReq.ExcludeTypeUnique = Me.ExcludeTypeUnique

            Dim obj As OaApiClient.Zipcode.Search = New OaApiClient.Zipcode.Search(ApiHttpClient.gApiHttpClient)
            iResult = obj.DoAction(oReq)
            If iResult <> 0 Then
                sError = obj.HttpError.Message
            Else
                Me.ZipCodes = obj.ResultObject
            End If
            Return iResult
        Catch ex As Exception
            iResult = -243
            sError = ex.ToString
            Return iResult
        Finally
            If iResult <> 0 Then
                ErrorDescription = sError
            End If
        End Try
    End Function
End Class

End Namespace
