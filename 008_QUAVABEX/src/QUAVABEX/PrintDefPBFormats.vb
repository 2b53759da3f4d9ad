Namespace QUAVABEX
''' <summary>
''' Adds no members of its own; every behaviour comes from PrintDefFormats, with PrintDefPBFormat as
''' its item type.
''' </summary>
Public Class PrintDefPBFormats
    Inherits PrintDefFormats(Of QUAVABEX.PrintDefPBFormat)
End Class
End Namespace
