Namespace QUAVABEX
''' <summary>
''' One saved label format (print type 2): the sheet layout of its base; deleting and saving the
''' record are PrintDefFormatBase's.
''' </summary>
Public Class PrintDefLabelFormat
    Inherits PrintDefLabelFormatBase

    Public Overrides ReadOnly Property PrintType() As Integer
        Get
            Return 2
        End Get
    End Property

    Protected Overrides Function GetSettings() As String
        Return ConvertToSettings()
    End Function

    Public Overrides Function SetSettings(ByVal sSettings As String) As Integer
        Return ConvertFromSettings(sSettings)
    End Function

End Class
End Namespace
