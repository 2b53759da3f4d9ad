' Holds one process-wide HttpClient, created once on initialization with a two-minute timeout and
' shared by the email request classes.
Namespace QUAVABEX
Public Module ApiHttpClient
      Public gApiHttpClient As Net.Http.HttpClient

      Public Sub InitializeHttpClient()
            If (gApiHttpClient Is Nothing) Then
                  gApiHttpClient = New Net.Http.HttpClient
                  gApiHttpClient.Timeout = TimeSpan.FromSeconds(120)  ' allow up to 2 minutes
            End If
      End Sub
End Module
End Namespace
