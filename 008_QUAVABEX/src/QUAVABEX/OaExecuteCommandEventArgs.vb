' Event argument types describing a command: the command string, an entry ID, a data ID and a
' parameter. ExecuteCommand2EventArgs adds the mouse button flag and the mouse coordinates. The
' ProgId attributes give each class a COM ProgID for COM interop. Constructors only copy their
' arguments into public fields; although declared ByRef, the arguments are never assigned back.
Imports System.Runtime.InteropServices

Namespace QUAVABEX
<ProgId("ExecuteCommand2EventArgs_NET.ExecuteCommand2EventArgs")> _
Public NotInheritable Class ExecuteCommand2EventArgs
    Inherits EventArgs
    Public WebCommand As String
    Public WebEntryID As String
    Public WebDataID As String
    Public WebParam As String
    Public IsRightMouse As Boolean
    Public MouseX As Integer
    Public MouseY As Integer
    Public Sub New(ByRef WebCommand As String, ByRef WebEntryID As String, ByRef WebDataID As String, ByRef WebParam As String, ByRef IsRightMouse As Boolean, ByRef MouseX As Integer, ByRef MouseY As Integer)
        Me.WebCommand = WebCommand
        Me.WebEntryID = WebEntryID
        Me.WebDataID = WebDataID
        Me.WebParam = WebParam
        Me.IsRightMouse = IsRightMouse
        Me.MouseX = MouseX
        Me.MouseY = MouseY
    End Sub
End Class

<ProgId("ExecuteCommandEventArgs_NET.ExecuteCommandEventArgs")> _
Public NotInheritable Class ExecuteCommandEventArgs
    Inherits EventArgs
    Public WebCommand As String
    Public WebEntryID As String
    Public WebDataID As String
    Public WebParam As String
    Public Sub New(ByRef WebCommand As String, ByRef WebEntryID As String, ByRef WebDataID As String, ByRef WebParam As String)
        Me.WebCommand = WebCommand
        Me.WebEntryID = WebEntryID
        Me.WebDataID = WebDataID
        Me.WebParam = WebParam
    End Sub
End Class
End Namespace
