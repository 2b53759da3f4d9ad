' Event data for a web command: four identifier strings plus mouse button and pointer position,
' each copied into a public field by the constructor.
Option Strict On
Option Explicit On

Namespace QUAVABEX
<Runtime.InteropServices.ProgId("ExecuteCommand2EventArgs_NET.ExecuteCommand2EventArgs")> Public NotInheritable Class ExecuteCommand2EventArgs
    Inherits System.EventArgs

    Public WebCommand, WebEntryID, WebDataID, WebParam As String
    Public IsRightMouse As Boolean
    Public MouseX, MouseY As Integer
    ''' <summary>
    ''' Arguments are ByRef but only read, so later changes to the caller's variables do not reach
    ''' these fields.
    ''' </summary>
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
End Namespace
