' Saves the current report macro settings to the OA_REPORT section of OFFICEA.INI. Shared keys go
' to the base section, while the printer choice goes to a section with an xQUICK or xMULTIPLE
' suffix, so quick and multiple runs keep separate printers. SetSavedParams returns 0 on success,
' or -193 with the reason appended to ErrorDescription.
Namespace QUAVABEX
Public Class AccMenuReportMacroParams
    Inherits QUAVABEX.AccMenuMacroParamsBase


    Public Function SetSavedParams() As Integer

        '---------------------------------------------------------------------------------------
        ' Procedure : SetSavedParams
        '---------------------------------------------------------------------------------------


        On Error GoTo SetSavedParams_Error

        SavedParams = ""

        Dim sSuffix As String
        Dim sOfficeAIni As String
        Dim sSection As String


        sOfficeAIni = "OFFICEA.INI"
        sSection = "OA_REPORT"

        ' IsQuick starts False in the constructor, so printer keys land in OA_REPORTxMULTIPLE
        ' unless a caller changes it.
        If IsQuick Then
            sSuffix = "xQUICK"
        Else
            sSuffix = "xMULTIPLE"
        End If

        myWriteString(sSection, "RetCmd", ReturnCommand, sOfficeAIni)

        myWriteString(sSection, "UForm", MergeDocPathAndFile, sOfficeAIni)
        myWriteString(sSection, "Data", MergeDataPathAndFile, sOfficeAIni)

        myWriteBoolean(sSection & sSuffix, "UsePrinter", UsePrinter, sOfficeAIni)
        myWriteString(sSection & sSuffix, "DeviceName", PrinterDeviceName, sOfficeAIni)
        myWriteString(sSection, "EmailSubject", EmailSubject, sOfficeAIni)
        myWriteBoolean(sSection, "EmailAtt", EmailAsAttachment, sOfficeAIni)

SetSavedParams_CleanExit:

        On Error Resume Next
        Exit Function

SetSavedParams_Error:

        ErrorDescription = ErrorDescription & Me.ToString & ": Unable to save the macro report parameters: " & Err.Description & System.Environment.NewLine
        ' Keys written before the failure stay in the file.
        SetSavedParams = -193

        Resume SetSavedParams_CleanExit

    End Function


    Public Sub New()
        MyBase.New()
        IsQuick = False
    End Sub
End Class
End Namespace
