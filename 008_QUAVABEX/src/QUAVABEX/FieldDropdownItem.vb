Option Explicit On
Imports Microsoft.VisualBasic

Namespace QUAVABEX
''' <summary>
''' Holds two plain string properties, ListValue and Description, with no behaviour.
''' </summary>
Public Class FieldDropdownItem
    Property ListValue As String
    Property Description As String
End Class
End Namespace
