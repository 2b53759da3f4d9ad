' Holds the form settings for a merge macro (date format, salesman name and return address) on top
' of the shared base parameters. It writes them together with the base values into the OA_FORM
' sections of OFFICEA.INI. Callers set the properties and call SetReturnAddress before
' SetSavedParams, which only reads the stored values.
Namespace QUAVABEX
Public Class AccMenuFormMacroParams
    Inherits AccMenuMacroParamsBase

    Private msDateValue As String = ""
    Private msSalesmanName As String = ""
    Private msReturnAddressLines As String = ""

    Public Property DateFormatValue() As String
        Get
            Return msDateValue
        End Get
        Set(ByVal Value As String)
            msDateValue = Value
        End Set
    End Property

    Public Property SalesmanName() As String
        Get
            Return msSalesmanName
        End Get
        Set(ByVal Value As String)
            msSalesmanName = Value
        End Set
    End Property

    Public ReadOnly Property ReturnAddressLines() As String
        Get
            Return msReturnAddressLines
        End Get
    End Property

    ''' <summary>
    ''' Keeps the address text only when bUseReturnAddress is true and otherwise clears it, so
    ''' SetSavedParams then writes a blank Ret1 and RetNum 0. Unlike the envelope and label classes,
    ''' this one keeps no skip count.
    ''' </summary>
    Public Sub SetReturnAddress(ByVal sReturnAddress As String, ByVal bUseReturnAddress As Boolean)
        'return the appropriate lines of text based on whether or not a return address exists and will be used
        On Error Resume Next

        If bUseReturnAddress Then
            msReturnAddressLines = sReturnAddress
        Else
            msReturnAddressLines = ""
        End If
    End Sub

    Public Function SetSavedParams() As Integer
        Dim lRetVal As Integer
        Dim sIniFile As String
        Dim sSectionPrefix As String
        Dim sSectionSuffix As String
        Dim iPos As Integer
        Dim iNum As Integer
        Dim sLines() As String
        On Error GoTo ErrHandler

        SavedParams = ""        'the output parameters are contained in the INI file, this string is only used to transfer them to the object

        sIniFile = "OFFICEA.INI"
        sSectionPrefix = "OA_FORM"
        ' Only UsePrinter and DeviceName go to the xQUICK or xMULTIPLE section, which keeps a
        ' separate printer choice for each run mode.
        Select Case IsQuick
            Case True
                sSectionSuffix = "xQUICK"
            Case False
                sSectionSuffix = "xMULTIPLE"
        End Select

        myWriteString(sSectionPrefix, "RetCmd", ReturnCommand, sIniFile)
        myWriteString(sSectionPrefix, "UForm", MergeDocPathAndFile, sIniFile)
        myWriteString(sSectionPrefix, "Data", MergeDataPathAndFile, sIniFile)
        myWriteBoolean(sSectionPrefix & sSectionSuffix, "UsePrinter", UsePrinter, sIniFile)
        myWriteString(sSectionPrefix & sSectionSuffix, "DeviceName", PrinterDeviceName, sIniFile)
        myWriteString(sSectionPrefix, "EmailSubject", EmailSubject, sIniFile)
        myWriteBoolean(sSectionPrefix, "EmailAtt", EmailAsAttachment, sIniFile)
        myWriteString(sSectionPrefix, "Date", DateFormatValue, sIniFile)
        myWriteString(sSectionPrefix, "Name", SalesmanName, sIniFile)

        ' RetNum records the position of the last non-empty line, not the number of lines. A
        ' three-line address whose last line is blank writes Ret1 to Ret3 with RetNum 2.
        sLines = Split(ReturnAddressLines, Environment.NewLine)
        For iPos = 0 To UBound(sLines)
            myWriteString(sSectionPrefix, "Ret" & (iPos + 1).ToString, sLines(iPos), sIniFile)
            If sLines(iPos).Length > 0 Then
                iNum = iPos + 1
            End If
        Next
        myWriteString(sSectionPrefix, "RetNum", iNum.ToString, sIniFile)

ExitHere:
        On Error Resume Next
        Return lRetVal
' Any error above lands here, adds a line to the shared ErrorDescription and makes the function
' return -193 instead of 0.
ErrHandler:
        ErrorDescription &= Me.ToString() & ": Unable to save the macro form parameters: " & Err.Description & Environment.NewLine
        lRetVal = -193
        Resume ExitHere
    End Function
End Class
End Namespace
