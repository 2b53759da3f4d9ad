' Holds one parsed import field: its constant, repeat index and custom suffix.
Namespace QUAVABEX.Import
    Public Class ImportField
        Public Property FieldConstant As String = ""
        Public Property Index As Integer
        Public Property CustomGuid As String = ""
    End Class
End Namespace
