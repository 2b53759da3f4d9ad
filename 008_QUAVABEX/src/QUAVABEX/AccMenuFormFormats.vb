' Marks the shared document-format logic as working on form formats.
Namespace QUAVABEX
Public Class AccMenuFormFormats
    Inherits AccMenuDocFormatsBase

    Public Sub New()
        DocFormatType = AccMenuConstants.DocFormatType_Enum.Form
    End Sub
End Class
End Namespace
