' Reloads the day-color key list for one owner from the web API and, on request, reports whether
' it differs from the list the caller already held. The caller passes its current list ByRef; it
' is snapshotted, replaced by the API result, and compared afterwards. Returns 0 on success, -102
' when permission is denied, -101 when the call fails and -345 on a runtime error.
Option Compare Binary
Option Explicit On
Imports OaApiClient.CalDayColor
Imports DorvaZa.CalDayColor
Imports DorvaZa
Imports OaApiClient

Namespace QUAVABEX
Module AccCalDayColorKeys
    Public Function LoadDayColorKeysApi(ByRef uDayColorKeys As DayColorListResult, sUid As String,
            Optional bCheckModified As Boolean = False, Optional ByRef bIsModified As Boolean = False) As Integer
        On Error GoTo L1
        Dim sOld As List(Of Tuple(Of String, Date)) = Nothing
        Dim i As Integer
        Dim lRet As Integer

        ' A missing previous list, or one for a different owner, counts as modified outright,
        ' which also skips the snapshot and the comparison.
        If uDayColorKeys Is Nothing Then
            bIsModified = True
        ElseIf uDayColorKeys.OwnerUid <> sUid Then
            bIsModified = True
        End If

        If bCheckModified Then
            If Not bIsModified Then
                sOld = New List(Of Tuple(Of String, Date))
                If uDayColorKeys IsNot Nothing AndAlso uDayColorKeys.DayColors?.Count > 0 Then
                    For Each d In uDayColorKeys.DayColors
                        sOld.Add(Tuple.Create(d.ColorID, d.EditUtcDate))
                    Next
                End If
            End If
        End If

        uDayColorKeys = Nothing

        Dim req As New DayColorListRequest()
        req.aid = ApiCredentials.gApiAid
        req.sid = ApiCredentials.gApiSid
        req.tzid = TimeZoneInfo.Local.Id
        req.OwnerUid = sUid

        Dim oaClient = New DayColorList(ApiHttpClient.gApiHttpClient)
        If oaClient.DoAction(req) = 0 Then
            If oaClient.ResultObject.PermissionDenied Then
                lRet = -102
            Else
                uDayColorKeys = oaClient.ResultObject
            End If
        Else
            lRet = -101
        End If

        ' On -101 or -102 the caller still gets an empty result carrying the requested owner, and
        ' bIsModified keeps its incoming value.
        If uDayColorKeys Is Nothing Then
            uDayColorKeys = New DayColorListResult()
            uDayColorKeys.OwnerUid = sUid
        Else
            If uDayColorKeys.DayColors Is Nothing Then
                uDayColorKeys.DayColors = New List(Of DayColorItem)
            End If

            If bCheckModified AndAlso Not bIsModified Then
                If sOld.Count <> uDayColorKeys.DayColors.Count Then
                    bIsModified = True
                Else
                    For Each d In uDayColorKeys.DayColors
                        If d.ColorID <> sOld.Item(i).Item1 Then
                            bIsModified = True
                            Exit For
                        End If
                        ' Items are compared by position. Edit times within 2 seconds count as
                        ' equal, so 10:00:00 against 10:00:02 matches, but 10:00:03 sets
                        ' bIsModified.
                        If Math.Abs(DateDiff(DateInterval.Second, d.EditUtcDate, sOld.Item(i).Item2)) > 2 Then
                            bIsModified = True
                            Exit For
                        End If
                        i += 1
                    Next
                End If
            End If
        End If

ExitHere:
        On Error Resume Next
        LoadDayColorKeysApi = lRet
        Exit Function
L1:
        lRet = -345
        Resume ExitHere
    End Function
End Module
End Namespace
