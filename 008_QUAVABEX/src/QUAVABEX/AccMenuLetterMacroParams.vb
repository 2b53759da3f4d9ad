' Collects the letter parts a merge macro needs: date format, closing with name and position, cc,
' attachment and enclosure lines, initials, return address and skip count. These sit on top of the
' shared base parameters and are written with the base values into OFFICEA.INI under OA_LETTER.
' The cc, attachment and enclosure setters pass raw text through myFormatCR, which splits it at a
' separator into marker-delimited segments behind a prefix. Callers run the Set methods first and
' then SetSavedParams, which only reads the stored values.
Namespace QUAVABEX
Public Class AccMenuLetterMacroParams
    Inherits AccMenuMacroParamsBase

    Private msDateValue As String = ""
    Private msClosingValue As String = ""
    Private msClosingName As String = ""
    Private msClosingPosition As String = ""
    Private msCCString As String = ""
    Private msAttString As String = ""
    Private msEncString As String = ""
    Private msInitials As String = ""
    Private msReturnAddressLines As String = ""
    ''' <summary>
    ''' Set only through SetSkipLineCount. Unlike the envelope and label classes, the skip count
    ''' here does not depend on whether a return address is used.
    ''' </summary>
    Private miSkipLineCount As Integer = 0

    Public Property DateFormatValue() As String
        Get
            Return msDateValue
        End Get
        Set(ByVal Value As String)
            msDateValue = Value
        End Set
    End Property

    Public ReadOnly Property ClosingValue() As String
        Get
            Return msClosingValue
        End Get
    End Property

    Public ReadOnly Property ClosingName() As String
        Get
            Return msClosingName
        End Get
    End Property

    Public ReadOnly Property ClosingPosition() As String
        Get
            Return msClosingPosition
        End Get
    End Property

    Public ReadOnly Property CCString() As String
        Get
            Return msCCString
        End Get
    End Property

    Public ReadOnly Property AttString() As String
        Get
            Return msAttString
        End Get
    End Property

    Public ReadOnly Property EncString() As String
        Get
            Return msEncString
        End Get
    End Property

    Public ReadOnly Property Initials() As String
        Get
            Return msInitials
        End Get
    End Property

    Public ReadOnly Property ReturnAddressLines() As String
        Get
            Return msReturnAddressLines
        End Get
    End Property

    Public ReadOnly Property SkipLineCount() As Integer
        Get
            Return miSkipLineCount
        End Get
    End Property

    ''' <summary>
    ''' Stores all three closing parts at once with no trimming or checks, so empty values are
    ''' written out as empty keys.
    ''' </summary>
    Public Sub SetClosing(ByVal sClosing As String, ByVal sName As String, ByVal sPosition As String)
        On Error Resume Next
        msClosingValue = sClosing
        msClosingName = sName
        msClosingPosition = sPosition
    End Sub

    ''' <summary>
    ''' The cc text is formatted once here, and SetSavedParams writes the result unchanged.
    ''' myFormatCR shows how the separator and prefix shape it.
    ''' </summary>
    Public Sub SetCCString(ByVal sCCValue As String, ByVal sCCSeparator As String, ByVal sCCPrefix As String)
        On Error Resume Next
        msCCString = myFormatCR(sCCValue, sCCSeparator, sCCPrefix)
    End Sub

    ''' <summary>
    ''' Same treatment as the cc line. An empty sAttValue leaves AttString empty even when a prefix
    ''' is given.
    ''' </summary>
    Public Sub SetAttString(ByVal sAttValue As String, ByVal sAttSeparator As String, ByVal sAttPrefix As String)
        On Error Resume Next
        msAttString = myFormatCR(sAttValue, sAttSeparator, sAttPrefix)
    End Sub

    Public Sub SetEncString(ByVal sEncValue As String, ByVal sEncSeparator As String, ByVal sEncPrefix As String)
        On Error Resume Next
        msEncString = myFormatCR(sEncValue, sEncSeparator, sEncPrefix)
    End Sub

    ''' <summary>
    ''' When bUseInitials is false the initials are cleared, so the Init key is written blank.
    ''' </summary>
    Public Sub SetInitials(ByVal sInitials As String, ByVal bUseInitials As Boolean)
        On Error Resume Next

        If bUseInitials Then
            msInitials = sInitials
        Else
            msInitials = ""
        End If
    End Sub

    Public Sub SetReturnAddress(ByVal sReturnAddress As String, ByVal bUseReturnAddress As Boolean)
        'return the appropriate lines of text based on whether or not a return address exists and will be used
        On Error Resume Next

        If bUseReturnAddress Then
            msReturnAddressLines = sReturnAddress
        Else
            msReturnAddressLines = ""
        End If
    End Sub

    ''' <summary>
    ''' Resets the count to 0 first. The count is kept only when bUseCount is true and the count is
    ''' positive, so (3, True) gives 3 while (3, False) and (-1, True) both give 0.
    ''' </summary>
    Public Sub SetSkipLineCount(ByVal lSkipLineCount As Integer, ByVal bUseCount As Boolean)
        On Error Resume Next
        miSkipLineCount = 0

        If bUseCount Then
            If lSkipLineCount > 0 Then
                miSkipLineCount = lSkipLineCount
            End If
        End If
    End Sub  'SetSkipLineCount(ByVal lSkipLineCount As Integer, ByVal bUseCount As Boolean)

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
        sSectionPrefix = "OA_LETTER"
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
        myWriteString(sSectionPrefix, "Date", DateFormatValue, sIniFile)
        myWriteString(sSectionPrefix, "Closing", ClosingValue, sIniFile)
        myWriteString(sSectionPrefix, "CName", ClosingName, sIniFile)
        myWriteString(sSectionPrefix, "CPos", ClosingPosition, sIniFile)
        myWriteString(sSectionPrefix, "CC", CCString, sIniFile)
        myWriteString(sSectionPrefix, "Att", AttString, sIniFile)
        myWriteString(sSectionPrefix, "Enc", EncString, sIniFile)
        myWriteString(sSectionPrefix, "Init", Initials, sIniFile)

        myWriteString(sSectionPrefix, "Skip", SkipLineCount.ToString, sIniFile)

        ' RetNum is the position of the last non-empty line, so a trailing newline adds a blank
        ' RetN key without raising RetNum.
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
ErrHandler:
        ' Adds a line to the shared ErrorDescription and makes the function return -193 instead of
        ' 0.
        ErrorDescription &= Me.ToString() & ": Unable to save the macro letter parameters: " & Err.Description & Environment.NewLine
        lRetVal = -193
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Builds the prefix followed by one segment for each separator-split part, with each segment
    ''' preceded by the sCR marker and whitespace trimmed around each separator.
    ''' </summary>
    Private Function myFormatCR(ByVal sInputText As String, ByVal sSepChar As String, ByVal sPrefix As String) As String
        'remove extraneous carriage returns from text
        On Error Resume Next
        Dim sCR As String = "\\\\"
        Dim sRetVal As String = ""
        Dim lPos As Integer
        Dim lLen As Integer
        Dim lCRLen As Integer

        ' Trimming turns a separator made only of spaces into an empty string, which then takes
        ' the branch that does no splitting.
        sSepChar = sSepChar.Trim        'the only way sSepChar could be null now is if the user blanked it out for specific method
        ' Empty input gives an empty result even when a prefix is given, so an unused line writes
        ' nothing at all.
        If sInputText = "" Then
            sRetVal = ""
        ElseIf sSepChar.Length > Nothing Then
            'keep only those carriage returns which immediately follow a separator character
            sInputText = sInputText.Trim
            ' Each pass replaces the first remaining separator with sCR, trims the spaces on both
            ' sides of it and searches again from the start. For example, "Bob , Ann" with
            ' separator "," and prefix "cc:" becomes "Bob" & sCR & "Ann" and then "cc:" & sCR &
            ' "Bob" & sCR & "Ann".
            lPos = sInputText.IndexOf(sSepChar)
            lCRLen = sSepChar.Length
            While lPos >= 0
                sInputText = sInputText.Substring(0, lPos).TrimEnd & sCR & _
                             sInputText.Substring(lPos + lCRLen).TrimStart
                lPos = sInputText.IndexOf(sSepChar)
            End While
            sRetVal = sPrefix & sCR & sInputText
        Else
            ' Without a separator, the whole text becomes a single segment after the prefix, and
            ' it is not trimmed.
            sRetVal = sPrefix & sCR & sInputText
        End If

        'remove any trailing carriage returns from the string
        lLen = sCR.Length
        ' Nothing compared with an Integer means 0, so this holds whenever the marker is
        ' non-empty.
        If lLen > Nothing Then
            ' Removes every trailing marker, so a separator at the end leaves no empty last
            ' segment. For example, "Bob," with prefix p gives p & sCR & "Bob".
            Do While sRetVal.EndsWith(sCR)
                sRetVal = sRetVal.Substring(0, sRetVal.Length - lLen)
            Loop
        End If

        Return sRetVal
    End Function
End Class
End Namespace
