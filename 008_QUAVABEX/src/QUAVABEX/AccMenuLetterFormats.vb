Namespace QUAVABEX
Public Class AccMenuLetterFormats
    Inherits AccMenuDocFormatsBase

    Public Sub New()
        ' Each new instance starts with the Letter document format type.
        DocFormatType = AccMenuConstants.DocFormatType_Enum.Letter
    End Sub
End Class
End Namespace
