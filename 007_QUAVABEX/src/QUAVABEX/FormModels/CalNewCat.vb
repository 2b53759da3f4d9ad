' Holds the name and colors for a new category, plus whether the user chose to save.
Namespace QUAVABEX.FormModels
Public Class CalNewCat

#Region "Properties"

    Public Property Name As String
    Public Property IsColored As Boolean
    Public Property ColorBack As Integer
    Public Property ColorFore As Integer

    Public Property Result_Save As Boolean

#End Region

End Class
End Namespace
