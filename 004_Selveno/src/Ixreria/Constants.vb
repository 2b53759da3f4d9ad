Option Strict On
Option Explicit On

Namespace Ixreria
    Module Constants
        ''' <summary>
        ''' The value includes the leading dot, so it is appended directly: "script" gives
        ''' "script.ixreria".
        ''' </summary>
        Public Const FileExtension As String = ".ixreria"
    End Module
End Namespace
