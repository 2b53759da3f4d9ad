' Report-type document format list whose default indexed property gives each format's
' phones-per-record count, taken from its first document parameter.
Namespace QUAVABEX
Public Class AccMenuReportFormats
    Inherits QUAVABEX.AccMenuDocFormatsBase

    Private Const mcDocParamIndex_PhonesPerRecord As Integer = 0

    Public Sub New()
        MyBase.New()

        DocFormatType = AccMenuConstants.DocFormatType_Enum.Report

    End Sub


    Default Public ReadOnly Property PhonesPerRecord(ByVal lIndex As Integer) As Integer
        Get
            On Error Resume Next
            PhonesPerRecord = DocParamAsPositiveInt(lIndex, mcDocParamIndex_PhonesPerRecord)
            ' A zero, negative or failed read (Resume Next leaves 0) becomes 1.
            If PhonesPerRecord <= 0 Then
                PhonesPerRecord = 1
            End If
        End Get
    End Property

End Class
End Namespace
