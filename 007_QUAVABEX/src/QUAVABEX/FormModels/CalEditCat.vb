' Holds an existing category's fields for editing, with Result_Save telling whether the user chose
' to save.
Namespace QUAVABEX.FormModels
Public Class CalEditCat

#Region "Properties"

    Public Property CatID As String
    Public Property IsInactive As Boolean
    Public Property Name As String
    Public Property IsColored As Boolean
    Public Property ColorBack As Integer
    Public Property ColorFore As Integer

    Public Property Result_Save As Boolean

#End Region

End Class
End Namespace
