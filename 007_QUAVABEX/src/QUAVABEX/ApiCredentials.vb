' Holds three public, process-wide strings, each Nothing until some code assigns it.
Imports System.Net.Http

Namespace QUAVABEX
Public Module ApiCredentials
    Public gApiAid As String
    Public gApiSid As String
    Public gApiUid As String
End Module
End Namespace
