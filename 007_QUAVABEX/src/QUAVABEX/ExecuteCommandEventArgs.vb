' Event data that holds a web command and its entry, data and parameter strings. The constructor
' copies each ByRef argument into the matching public field, so later changes to the caller's
' variables do not affect it.
Option Strict On
Option Explicit On

Namespace QUAVABEX
<Runtime.InteropServices.ProgId("ExecuteCommandEventArgs_NET.ExecuteCommandEventArgs")> Public NotInheritable Class ExecuteCommandEventArgs
    Inherits System.EventArgs

    Public WebCommand, WebEntryID, WebDataID, WebParam As String
    Public Sub New(ByRef WebCommand As String, ByRef WebEntryID As String, ByRef WebDataID As String, ByRef WebParam As String)
        Me.WebCommand = WebCommand
        Me.WebEntryID = WebEntryID
        Me.WebDataID = WebDataID
        Me.WebParam = WebParam
    End Sub
End Class

End Namespace
