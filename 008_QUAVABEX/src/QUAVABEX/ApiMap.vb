' Calls the map API to pin one address or to get directions between two, using the shared
' credentials and HTTP client. Both methods reject missing addresses before building any request.
' Both return Nothing with sError set on failure, and otherwise the client's result object.
Namespace QUAVABEX
Public NotInheritable Class ApiMap

  Public Shared Function Pin(ByVal Address As DorvaZa.Map.MapAddress, Optional ByRef sError As String = Nothing) As DorvaZa.Map.PinResult

    If Address Is Nothing Then
      sError = "Address missing"
      Return Nothing
    End If

    Dim oReq As New DorvaZa.Map.PinRequest
    oReq.aid = ApiCredentials.gApiAid
    oReq.sid = ApiCredentials.gApiSid
    oReq.tzid = System.TimeZoneInfo.Local.Id
    oReq.Address = Address

    Dim oApi As OaApiClient.Map.Pin = New OaApiClient.Map.Pin(ApiHttpClient.gApiHttpClient)

    If oApi.DoAction(oReq) <> 0 Then
      sError = "Unable to Pin the Map item." & System.Environment.NewLine & System.Environment.NewLine & oApi.HttpError.Message
      Return Nothing
    End If

    Return oApi.ResultObject

  End Function

  Public Shared Function Directions(ByVal AddressA As DorvaZa.Map.MapAddress,
                               ByVal AddressB As DorvaZa.Map.MapAddress,
                               Optional ByRef sError As String = Nothing) As DorvaZa.Map.DirectionsResult

    ' A missing address on either side stops the call, so no request is made with only one
    ' endpoint.
    If AddressA Is Nothing OrElse AddressB Is Nothing Then
      sError = "Address missing"
      Return Nothing
    End If

    Dim oReq As New DorvaZa.Map.DirectionsRequest
    oReq.aid = ApiCredentials.gApiAid
    oReq.sid = ApiCredentials.gApiSid
    oReq.tzid = System.TimeZoneInfo.Local.Id

    oReq.AddressA = AddressA
    oReq.AddressB = AddressB

    Dim oApi As OaApiClient.Map.Directions = New OaApiClient.Map.Directions(ApiHttpClient.gApiHttpClient)

    ' Only a non-zero DoAction return counts as failure here, and the result object is passed back
    ' for the caller to examine.
    If oApi.DoAction(oReq) <> 0 Then
      sError = "Unable to Pin the Map item." & System.Environment.NewLine & System.Environment.NewLine & oApi.HttpError.Message
      Return Nothing
    End If

    Return oApi.ResultObject

  End Function

End Class
End Namespace
