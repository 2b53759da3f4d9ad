' Deletes one calendar appointment through the web API client, sending the shared credentials, the
' local time-zone id and the appointment id over the shared HttpClient. It returns the result, or
' Nothing with sError set when the call fails, permission is denied, or an exception is thrown.
Imports System.Net.Http

Namespace QUAVABEX
Public NotInheritable Class ApiCalEditApptDelete

	Public Shared Function DeleteAppt(ByVal sApptID As String, Optional ByRef sError As String = Nothing) As DorvaZa.CalEdit.DeleteApptResult

		Try

			Dim oRequest As New DorvaZa.CalEdit.DeleteApptRequest
			oRequest.aid = ApiCredentials.gApiAid
			oRequest.sid = ApiCredentials.gApiSid
			oRequest.tzid = TimeZoneInfo.Local.Id
			oRequest.ApptID = sApptID

			Dim oApiAction As New OaApiClient.CalEdit.DeleteAppt(gApiHttpClient)
			If oApiAction.DoAction(oRequest) <> 0 Then
				sError = "Unable to get the Appt." & Environment.NewLine & Environment.NewLine & oApiAction.HttpError.Message
				Return Nothing
			End If

			Dim oResults As DorvaZa.CalEdit.DeleteApptResult = oApiAction.ResultObject

			If oResults.PermissionDenied Then
				sError = "Permission denied"
				Return Nothing
			End If

			Return oResults

		Catch ex As Exception
			sError = ex.ToString
		End Try

		Return Nothing
	End Function

End Class
End Namespace
