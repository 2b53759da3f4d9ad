' Completes an address through the zip code service and writes the results back through the ByRef
' arguments. A non-empty zip fills city, state and county. An empty zip searches by city and state
' and fills all four. Only the first match is used.
Namespace QUAVABEX
Module modAutoLookup
    Public Function AutoLookup(ByRef sZip As String, ByRef sCity As String, ByRef sState As String, ByRef sCounty As String) As Integer
        On Error GoTo handler
        Dim nrc As Integer
        Dim oZipApi As New ZipCodeApi_Search
        ' When this feature is disabled, nothing is looked up, the arguments stay as passed, and 0
        ' is returned.
        If Not AccLogin4.gFeatureStatus.IsDisableZipcodeLookup Then
            If sZip.Length > 0 Then
                'lookup by zipcode, give us the city state county
                nrc = oZipApi.SearchByZipCode_PreferredOnly(sZip)
                If nrc = 0 Then
                    ' If ZipCodes or Items is Nothing, the comparison yields Nothing, which If
                    ' treats as false. So an empty result leaves the fields unchanged and still
                    ' returns 0.
                    If oZipApi.ZipCodes?.Items?.Count > 0 Then
                        sCity = oZipApi.ZipCodes.Items(0).City
                        sState = oZipApi.ZipCodes.Items(0).State
                        sCounty = oZipApi.ZipCodes.Items(0).County
                    End If
                End If
            Else
                'lookup by city/state - get the first zipcode and put it back in
                nrc = oZipApi.SearchByCityState_Allowed(sCity, sState)
                If nrc = 0 Then
                    If oZipApi.ZipCodes?.Items?.Count > 0 Then
                        sCity = oZipApi.ZipCodes.Items(0).City
                        sState = oZipApi.ZipCodes.Items(0).State
                        sZip = oZipApi.ZipCodes.Items(0).Zipcode
                        sCounty = oZipApi.ZipCodes.Items(0).County
                    End If
                End If

            End If
        End If


cleanup:
        On Error Resume Next
        AutoLookup = nrc
        Exit Function
handler:
        ' Any runtime error ends here, including reading Length on a Nothing zip.
        nrc = -100       'unable to look up info for this contact
        Resume cleanup
    End Function
End Module
End Namespace
