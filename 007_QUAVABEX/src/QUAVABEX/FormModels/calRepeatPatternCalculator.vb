' Sends a repeat pattern to a remote calculation API and keeps the outcome in its properties for
' the form to read. CalculateDates resets the state, then posts the pattern with the stored
' credentials and the local time zone. It then copies the returned dates, overflow flag and count
' limit, and RepeatCount is derived from RepeatDates.
Imports System.Collections.Generic
Imports DorvaZa

Namespace QUAVABEX.FormModels
Public Class CalRepeatPatternCalculator
    Public Property ErrorDescription As String
    Public Property RepeatCountMax As Integer

    Public Property RepeatOverflow As  Boolean

    ''' <summary>
    ''' Counts RepeatDates, giving 0 before any calculation and after a reset or a failed call.
    ''' </summary>
    Public ReadOnly Property RepeatCount() As Integer
        Get
            If (Me.RepeatDates IsNot Nothing) Then
                Return Me.RepeatDates.Count
            Else
                Return 0
            End If
        End Get
    End Property

    Public Property RepeatDates As List(Of Date)

    ''' <summary>
    ''' Returns -101 when the HTTP call reports an error and 0 otherwise, because hr is never
    ''' assigned; after an exception, only a non-empty ErrorDescription tells the result apart from
    ''' success.
    ''' </summary>
    Public Function CalculateDates(pattern As CalRepeatPattern) As Integer
        Dim hr As Integer

        Try
            ErrorDescription = ""
            RepeatOverflow = False
            ' Cleared first so that a failed call leaves no dates from an earlier run.
            RepeatDates = Nothing

            'Call Api
            Dim patternModel As DorvaZa.CalRepeat.RepeatPattern = CType(pattern, DorvaZa.CalRepeat.RepeatPattern)

            Dim request As New DorvaZa.CalRepeat.CalculateRequest
            With request
                'use clients time zone
                .aid = ApiCredentials.gApiAid
                .sid = ApiCredentials.gApiSid
                .tzid = TimeZoneInfo.Local.Id
                .Pattern = patternModel
            End With
            Dim apiClient As New OaApiClient.CalRepeat.Calculate(ApiHttpClient.gApiHttpClient)
            If (apiClient.DoAction(request) <> ApiHttpHelper.ApiHttpError.None) Then
                ErrorDescription = "Unable to calulate." + Environment.NewLine + Environment.NewLine + apiClient.HttpError.Message
                Return -101
            End If

            Dim result As DorvaZa.CalRepeat.CalculateResult
            result = apiClient.ResultObject

            RepeatOverflow = result.RepeatOverflow
            RepeatDates = result.RepeatDates
            RepeatCountMax = result.RepeatCountMax

        Catch ex As Exception
            ErrorDescription = "Unable to Calculate Repeating Appointment Dates: " + ex.ToString
        End Try

        Return hr
    End Function

End Class

End Namespace
