' Holds one process-wide HttpClient, created with a 120-second timeout on the first
' InitializeHttpClient call and reused by later calls.
Option Strict On
Option Explicit On

Imports System.Net.Http

Namespace QUAVABEX
Public Module ApiHttpClient

	Public gApiHttpClient As HttpClient

	Public Sub InitializeHttpClient()

		If gApiHttpClient Is Nothing Then
			gApiHttpClient = New HttpClient
			gApiHttpClient.Timeout = TimeSpan.FromSeconds(120)
		End If

	End Sub

End Module
End Namespace
