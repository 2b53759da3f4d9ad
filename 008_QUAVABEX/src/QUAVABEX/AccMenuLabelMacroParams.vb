' Holds the label settings for a merge macro (return address, skip count and the two Econ flag
' strings) on top of the shared base parameters. It writes them together with the base values into
' OFFICEA.INI under OA_LABEL. Callers set the Econ flags directly, call SetReturnAddress to fix
' the address and skip count together, and then call SetSavedParams.
Namespace QUAVABEX
Public Class AccMenuLabelMacroParams
    Inherits AccMenuMacroParamsBase

    Private msReturnAddressLines As String = ""
    ''' <summary>
    ''' Changed only by SetReturnAddress, and nonzero only when the return address is not used.
    ''' </summary>
    Private mlSkipLineCount As Integer = 0
    Private msEconFlagsFirst As String = ""
    Private msEconFlagsLast As String = ""

    Public ReadOnly Property ReturnAddressLines() As String
        Get
            Return msReturnAddressLines
        End Get
    End Property

    Public ReadOnly Property SkipLineCount() As Integer
        Get
            Return mlSkipLineCount
        End Get
    End Property

    Public Property EconFlagsFirst() As String
        Get
            Return msEconFlagsFirst
        End Get
        Set(ByVal Value As String)
            msEconFlagsFirst = Value
        End Set
    End Property

    Public Property EconFlagsLast() As String
        Get
            Return msEconFlagsLast
        End Get
        Set(ByVal Value As String)
            msEconFlagsLast = Value
        End Set
    End Property

    ''' <summary>
    ''' Resets the count to 0 on each call. The count is kept only when the address is not used and
    ''' the count is positive: (addr, True, 5) keeps addr with a count of 0, while (addr, False, 5)
    ''' gives "" and 5.
    ''' </summary>
    Public Sub SetReturnAddress(ByVal sReturnAddress As String, ByVal bUseReturnAddress As Boolean, ByVal lSkipLineCount As Integer)
        'return the appropriate lines of text based on whether or not a return address exists and will be used
        On Error Resume Next
        mlSkipLineCount = 0
        If bUseReturnAddress Then
            msReturnAddressLines = sReturnAddress
        Else
            msReturnAddressLines = ""
            If lSkipLineCount > 0 Then
                mlSkipLineCount = lSkipLineCount
            End If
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
        sSectionPrefix = "OA_LABEL"
        ' Picks the section for the current run mode, which is used only for the printer keys.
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

        ' Written as decimal text, so the default 0 is stored as "0" rather than left out.
        myWriteString(sSectionPrefix, "Skip", SkipLineCount.ToString, sIniFile)

        ' Writes one RetN key for each split line, blank lines included. RetNum tracks the last
        ' non-empty line, so a lone blank line gives a blank Ret1 and RetNum 0.
        sLines = Split(ReturnAddressLines, Environment.NewLine)
        For iPos = 0 To UBound(sLines)
            myWriteString(sSectionPrefix, "Ret" & (iPos + 1).ToString, sLines(iPos), sIniFile)
            If sLines(iPos).Length > 0 Then
                iNum = iPos + 1
            End If
        Next
        myWriteString(sSectionPrefix, "RetNum", iNum.ToString, sIniFile)

        ' The Econ flags are written exactly as the caller set them, with no trimming or checks.
        myWriteString(sSectionPrefix, "Econ1", msEconFlagsFirst, sIniFile)
        myWriteString(sSectionPrefix, "EconL", msEconFlagsLast, sIniFile)

ExitHere:
        On Error Resume Next
        Return lRetVal
' Adds a line to the shared ErrorDescription and makes the function return -193 instead of 0.
ErrHandler:
        ErrorDescription &= Me.ToString() & ": Unable to save the macro label parameters: " & Err.Description & Environment.NewLine
        lRetVal = -193
        Resume ExitHere
    End Function
End Class
End Namespace
