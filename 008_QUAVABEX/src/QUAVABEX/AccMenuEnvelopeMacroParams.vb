' Holds the envelope settings for a merge macro on top of the shared base parameters, and writes
' them along with the base values into OFFICEA.INI. Callers set Endorsement and Notation directly
' and call SetReturnAddress to fix the return address text and the skip count together. They then
' call SetSavedParams, which reads those fields back and writes them out. SavedParams is cleared
' because the INI file, not that string, carries the values.
Namespace QUAVABEX
Public Class AccMenuEnvelopeMacroParams
    Inherits AccMenuMacroParamsBase

    Private msEndorsement As String = ""
    Private msNotation As String = ""
    ''' <summary>
    ''' Stays 0 unless SetReturnAddress is told not to use a return address and is given a positive
    ''' count, since the property has no setter.
    ''' </summary>
    Private miSkipLineCount As Integer = 0
    Private msReturnAddressLines As String = ""

    Public Property Endorsement() As String
        Get
            Return msEndorsement
        End Get
        Set(ByVal Value As String)
            msEndorsement = Value
        End Set
    End Property

    Public Property Notation() As String
        Get
            Return msNotation
        End Get
        Set(ByVal Value As String)
            msNotation = Value
        End Set
    End Property

    Public ReadOnly Property SkipLineCount() As Integer
        Get
            Return miSkipLineCount
        End Get
    End Property

    Public ReadOnly Property ReturnAddressLines() As String
        Get
            Return msReturnAddressLines
        End Get
    End Property

    ''' <summary>
    ''' Resets the skip count first so a value from an earlier call never survives. With (text,
    ''' True, 3) the text is kept and the count stays 0. With (text, False, 3) the text becomes ""
    ''' and the count 3. With (text, False, -2) both end up empty and 0.
    ''' </summary>
    Public Sub SetReturnAddress(ByVal sReturnAddress As String, ByVal bUseReturnAddress As Boolean, ByVal lSkipLineCount As Integer)
        'return the appropriate lines of text based on whether or not a return address exists and will be used
        On Error Resume Next
        miSkipLineCount = 0
        If bUseReturnAddress Then
            msReturnAddressLines = sReturnAddress
        Else
            msReturnAddressLines = ""
            If lSkipLineCount > 0 Then
                miSkipLineCount = lSkipLineCount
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
        sSectionPrefix = "OA_ENVELOPE"
        ' The suffix gives each run mode its own section for UsePrinter and DeviceName, while
        ' every other key goes to the plain OA_ENVELOPE section.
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
        myWriteString(sSectionPrefix, "Endorse", Endorsement, sIniFile)
        myWriteString(sSectionPrefix, "Note", Notation, sIniFile)

        myWriteString(sSectionPrefix, "Skip", SkipLineCount.ToString, sIniFile)

        ' Each split line becomes Ret1, Ret2 and so on, and RetNum ends as the position of the
        ' last non-empty line. For example, "A", newline, "B", newline splits into "A", "B" and
        ' "", so Ret1 to Ret3 are written and RetNum is 2. An empty address splits into one empty
        ' element, so Ret1 is blank and RetNum is 0.
        sLines = Split(ReturnAddressLines, Environment.NewLine)
        For iPos = 0 To UBound(sLines)
            myWriteString(sSectionPrefix, "Ret" & (iPos + 1).ToString, sLines(iPos), sIniFile)
            If sLines(iPos).Length > 0 Then
                iNum = iPos + 1
            End If
        Next
        myWriteString(sSectionPrefix, "RetNum", iNum.ToString, sIniFile)

' A run with no error falls through here with lRetVal still 0. The handler below adds a line to
' ErrorDescription, sets -193 and resumes here.
ExitHere:
        On Error Resume Next
        Return lRetVal
ErrHandler:
        ErrorDescription &= Me.ToString() & ": Unable to save the macro envelope parameters: " & Err.Description & Environment.NewLine
        lRetVal = -193
        Resume ExitHere
    End Function
End Class
End Namespace
