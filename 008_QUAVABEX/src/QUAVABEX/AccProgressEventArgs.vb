Option Explicit On
Imports System.Runtime.InteropServices

Namespace QUAVABEX
''' <summary>
''' Event data holding one progress count, which the constructor stores in the public Count field.
''' </summary>
<ProgId("AccProgressEventArgs_NET.AccProgressEventArgs")> _
Public NotInheritable Class AccProgressEventArgs
    Inherits EventArgs

    Public Count As Integer

    Public Sub New(ByVal iCount As Integer)
        Count = iCount
    End Sub
End Class
End Namespace
