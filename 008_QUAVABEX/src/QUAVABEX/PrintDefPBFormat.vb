' Defines print type 0 with two fonts by default and stores its settings through the inherited
' ConvertToSettings and ConvertFromSettings.
Namespace QUAVABEX
Public Class PrintDefPBFormat
    Inherits PrintDefFormatBaseEx

    Private _FontCount As Integer
    Public Overrides Property FontCount() As Integer
        Get
            Return _FontCount
        End Get
        Set(ByVal value As Integer)
            _FontCount = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        _FontCount = 2
    End Sub

    Public Overrides ReadOnly Property PrintType() As Integer
        Get
            Return 0
        End Get
    End Property

    Protected Overrides Function GetSettings() As String
        Return ConvertToSettings()
    End Function

    ''' <summary>
    ''' Passes on the result code of ConvertFromSettings.
    ''' </summary>
    Public Overrides Function SetSettings(ByVal sSettings As String) As Integer
        Return ConvertFromSettings(sSettings)
    End Function

End Class
End Namespace
