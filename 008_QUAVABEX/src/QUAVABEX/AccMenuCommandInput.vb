' Parses an accelerator menu command string into a document kind, a run type, a word processor, a
' data file format and two captions, and exposes them through read-only properties. SetMenuCommand
' stores the command with three pass-through settings and runs myParseCommand. myParseCommand
' splits the command at its first lowercase "x" into an ini section name and an options string,
' then derives every other field from those two. The Is... properties only compare stored fields
' or search the options string, so they reflect the last SetMenuCommand call; before the first
' call they report the constructor's defaults. Results come back as an integer code, 0 on success
' and negative on failure, with the text in ErrorDescription.
Option Strict Off
Option Explicit On
Namespace QUAVABEX
Public Class AccMenuCommandInput

    ''' <summary>
    ''' Cleared at the start of each parse and set when the parse or SetMenuCommand fails; callers
    ''' can also overwrite it through the property.
    ''' </summary>
    Private msErrorDescription As String
    Private msMenuCommand As String
    Private mlDataFileFormat As AccMenuConstants.DataFileFormat_Enum
    Private mlDocFormatType As AccMenuConstants.DocFormatType_Enum
    Private mlWordProcessor As AccMenuConstants.WordProcessor_Enum
    ''' <summary>
    ''' The text before the first "x" in the command, for example "OA_LABEL"; it decides the
    ''' document kind and the short caption.
    ''' </summary>
    Private msIniSection As String
    ''' <summary>
    ''' The command from its first "x" onward, for example "xMULTIPLEdTAB"; the option properties
    ''' search it for their tokens.
    ''' </summary>
    Private msOptions As String
    Private mbIsTypeQuick As Boolean
    Private mbIsTypeMultiple As Boolean
    Private mbIsTypeCreate As Boolean
    Private msCaptionShort As String
    Private msCaptionFull As String
    ''' <summary>
    ''' These three are stored by SetMenuCommand and exposed unchanged; the parse does not read
    ''' them.
    ''' </summary>
    Private mbUseNameTitle As Boolean
    Private msCSZFormat As String
    Private msDefaultCountry As String

    Public Property ErrorDescription As String
        Get
            ErrorDescription = msErrorDescription
        End Get
        Set(value As String)
            msErrorDescription = value
        End Set
    End Property

    Public ReadOnly Property MenuCommand As String
        Get
            MenuCommand = msMenuCommand
        End Get
    End Property

    Public ReadOnly Property WordProcessor As AccMenuConstants.WordProcessor_Enum
        Get
            WordProcessor = mlWordProcessor
        End Get
    End Property

    Public ReadOnly Property IsWordProcessor_WordPerfect As Boolean
        Get
            IsWordProcessor_WordPerfect = (Me.WordProcessor = AccMenuConstants.WordProcessor_Enum.WordPerfect)
        End Get
    End Property

    Public ReadOnly Property IsWordProcessor_MSWord As Boolean
        Get
            IsWordProcessor_MSWord = (Me.WordProcessor = AccMenuConstants.WordProcessor_Enum.MSWord)
        End Get
    End Property

    Public ReadOnly Property IniSection As String
        Get
            IniSection = msIniSection
        End Get
    End Property

    Public ReadOnly Property CommandExtension As String
        Get
            ' Rebuilds the type token from the flags with the same precedence the parse uses
            ' (Multiple, then Create, then Quick), so a command without any type token reports
            ' "xQUICK".
            If Me.IsTypeMultiple Then
                CommandExtension = "xMULTIPLE"
            ElseIf Me.IsTypeCreate Then
                CommandExtension = "xCREATE"
            Else
                CommandExtension = "xQUICK"
            End If
        End Get
    End Property

    Public ReadOnly Property Options As String
        Get
            Options = msOptions
        End Get
    End Property

    Public ReadOnly Property DataFileFormat As AccMenuConstants.DataFileFormat_Enum
        Get
            DataFileFormat = mlDataFileFormat
        End Get
    End Property

    Public ReadOnly Property IsDataFileFormatInvalid As Boolean
        Get
            IsDataFileFormatInvalid = (Me.DataFileFormat = AccMenuConstants.DataFileFormat_Enum.Invalid)
        End Get
    End Property

    Public ReadOnly Property IsDataFileFormatComma As Boolean
        Get
            IsDataFileFormatComma = (Me.DataFileFormat = AccMenuConstants.DataFileFormat_Enum.Comma)
        End Get
    End Property

    Public ReadOnly Property IsDataFileFormatTab As Boolean
        Get
            IsDataFileFormatTab = (Me.DataFileFormat = AccMenuConstants.DataFileFormat_Enum.Tab)
        End Get
    End Property

    Public ReadOnly Property IsDataFileFormatWP60 As Boolean
        Get
            IsDataFileFormatWP60 = (Me.DataFileFormat = AccMenuConstants.DataFileFormat_Enum.WP60)
        End Get
    End Property

    Public ReadOnly Property IsDataFileFormatRTF As Boolean
        Get
            IsDataFileFormatRTF = (Me.DataFileFormat = AccMenuConstants.DataFileFormat_Enum.RTF)
        End Get
    End Property

    Public ReadOnly Property DocFormatType As AccMenuConstants.DocFormatType_Enum
        Get
            DocFormatType = mlDocFormatType
        End Get
    End Property

    Public ReadOnly Property IsDocFormatTypeInvalid As Boolean
        Get
            IsDocFormatTypeInvalid = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Invalid)
        End Get
    End Property

    Public ReadOnly Property IsDocFormatTypeDisabled As Boolean
        Get
            IsDocFormatTypeDisabled = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Disabled)
        End Get
    End Property

    Public ReadOnly Property IsDocFormatTypeLetter As Boolean
        Get
            IsDocFormatTypeLetter = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Letter)
        End Get
    End Property

    Public ReadOnly Property IsDocFormatTypeLabel As Boolean
        Get
            IsDocFormatTypeLabel = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Label)
        End Get
    End Property

    Public ReadOnly Property IsDocFormatTypeEnvelope As Boolean
        Get
            IsDocFormatTypeEnvelope = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Envelope)
        End Get
    End Property

    Public ReadOnly Property IsDocFormatTypeForm As Boolean
        Get
            IsDocFormatTypeForm = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Form)
        End Get
    End Property

    Public ReadOnly Property IsDocFormatTypeReport As Boolean
        Get
            IsDocFormatTypeReport = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Report)
        End Get
    End Property

    Public ReadOnly Property IsMenuDisabled As Boolean
        Get
            ' The IsMenu... properties give the same answers as the matching IsDocFormatType...
            ' ones, since both read DocFormatType.
            IsMenuDisabled = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Disabled)
        End Get
    End Property

    Public ReadOnly Property IsMenuInvalid As Boolean
        Get
            IsMenuInvalid = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Invalid)
        End Get
    End Property

    Public ReadOnly Property IsMenuLetter As Boolean
        Get
            IsMenuLetter = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Letter)
        End Get
    End Property

    Public ReadOnly Property IsMenuLabel As Boolean
        Get
            IsMenuLabel = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Label)
        End Get
    End Property

    Public ReadOnly Property IsMenuEnvelope As Boolean
        Get
            IsMenuEnvelope = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Envelope)
        End Get
    End Property

    Public ReadOnly Property IsMenuForm As Boolean
        Get
            IsMenuForm = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Form)
        End Get
    End Property

    Public ReadOnly Property IsMenuReport As Boolean
        Get
            IsMenuReport = (Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Report)
        End Get
    End Property

    Public ReadOnly Property IsTypeQuick As Boolean
        Get
            IsTypeQuick = mbIsTypeQuick
        End Get
    End Property

    Public ReadOnly Property IsTypeMultiple As Boolean
        Get
            IsTypeMultiple = mbIsTypeMultiple
        End Get
    End Property

    Public ReadOnly Property IsTypeCreate As Boolean
        Get
            IsTypeCreate = mbIsTypeCreate
        End Get
    End Property

    Public ReadOnly Property CaptionShort As String
        Get
            CaptionShort = msCaptionShort
        End Get
    End Property

    Public ReadOnly Property CaptionFull As String
        Get
            CaptionFull = msCaptionFull
        End Get
    End Property

    Public ReadOnly Property IsPropertyNoEconLabels As Boolean
        Get
            ' Tokens are found with String.Contains, which is ordinal and case-sensitive and
            ' matches anywhere in the options text, so token order does not matter. Options stays
            ' empty until a command containing an "x" is parsed, which makes every one of these
            ' False.
            IsPropertyNoEconLabels = msOptions.Contains("pNOECON")
        End Get
    End Property

    Public ReadOnly Property IsPropertyNoEconLabelsAfter As Boolean
        Get
            IsPropertyNoEconLabelsAfter = msOptions.Contains("pECONNOAFTER")
        End Get
    End Property

    Public ReadOnly Property IsPropertyNoPrinterAny As Boolean
        Get
            IsPropertyNoPrinterAny = msOptions.Contains("pNOPRINTERANY")
        End Get
    End Property

    Public ReadOnly Property IsPropertyNoPrinterDefault As Boolean
        Get
            IsPropertyNoPrinterDefault = msOptions.Contains("pNOPRINTERDEFAULT")
        End Get
    End Property

    Public ReadOnly Property IsPropertyNoPrinterOther As Boolean
        Get
            IsPropertyNoPrinterOther = msOptions.Contains("pNOPRINTEROTHER")
        End Get
    End Property

    Public ReadOnly Property IsPropertyCanEmailMerge As Boolean
        Get
            IsPropertyCanEmailMerge = msOptions.Contains("pEMAILPRINT")
        End Get
    End Property

    Public ReadOnly Property IsPropertyCanEmailSubject As Boolean
        Get
            IsPropertyCanEmailSubject = msOptions.Contains("pEMAILSUBJECT")
        End Get
    End Property

    Public ReadOnly Property IsPropertyCanEmailAttachment As Boolean
        Get
            IsPropertyCanEmailAttachment = msOptions.Contains("pEMAILATT")
        End Get
    End Property

    Public ReadOnly Property IsPropertyDataFileComma As Boolean
        Get
            ' The d... tokens choose the data file format in myParseCommand; the word processor
            ' token wWP60 does not contain "dWP60" and does not match it.
            IsPropertyDataFileComma = msOptions.Contains("dCOMMA")
        End Get
    End Property

    Public ReadOnly Property IsPropertyDataFileTab As Boolean
        Get
            IsPropertyDataFileTab = msOptions.Contains("dTAB")
        End Get
    End Property

    Public ReadOnly Property IsPropertyDataFileWP60 As Boolean
        Get
            IsPropertyDataFileWP60 = msOptions.Contains("dWP60")
        End Get
    End Property

    Public ReadOnly Property IsPropertyDataFileRTF As Boolean
        Get
            IsPropertyDataFileRTF = msOptions.Contains("dRTF")
        End Get
    End Property

    Public ReadOnly Property UseNameTitle As Boolean
        Get
            UseNameTitle = mbUseNameTitle
        End Get
    End Property

    Public ReadOnly Property CSZFormat As String
        Get
            CSZFormat = msCSZFormat
        End Get
    End Property

    Public ReadOnly Property DefaultCountry As String
        Get
            DefaultCountry = msDefaultCountry
        End Get
    End Property

    ''' <summary>
    ''' Stores the optional settings and the command, then parses and returns the parse code. Errors
    ''' inside the parse are handled there and come back as -184; -284 appears only when one of this
    ''' method's own statements raises an error.
    ''' </summary>
    Public Function SetMenuCommand(sCommand As String, Optional bUseNameTitle As Boolean = False, Optional sCSZFormat As String = "", Optional sDefaultCountry As String = "") As Integer
        On Error GoTo L1

        Dim iReturn As Integer
        mbUseNameTitle = bUseNameTitle
        msCSZFormat = sCSZFormat
        msDefaultCountry = sDefaultCountry
        msMenuCommand = sCommand
        iReturn = myParseCommand()


L0:
        On Error Resume Next

        SetMenuCommand = iReturn

        Exit Function

L1:
        msErrorDescription = "Unable to set the Menu Command: " & Err.Description
        iReturn = -284
        ' Resume clears the pending error and rejoins the exit path, so the code is returned to
        ' the caller instead of being raised.
        Resume L0

    End Function

    ''' <summary>
    ''' Resets and recomputes every parsed field from msMenuCommand. For example,
    ''' "OA_LABELxMULTIPLEdTAB" splits at index 8 into "OA_LABEL" and "xMULTIPLEdTAB", which gives
    ''' Multiple, MS Word, Tab data, Label, the caption "Labels" and the full caption "Multiple
    ''' Labels", and returns 0.
    ''' </summary>
    Private Function myParseCommand() As Integer

        On Error GoTo L16

        Dim iReturn As Integer
        Dim iSpacePos As Integer
        Dim sMulti As String

        sMulti = ""

        msErrorDescription = ""
        msIniSection = "OA_LETTER"
        msOptions = ""
        ' IndexOf is case-sensitive, so only a lowercase "x" splits the command. With no "x" at
        ' all, the section stays OA_LETTER and the options stay empty whatever the command says,
        ' so "OA_LABEL" alone parses as a quick letter.
        iSpacePos = msMenuCommand.IndexOf("x"c)

        ' The "x" stays at the front of msOptions, so type tokens are matched together with their
        ' x. A command that begins with "x" gives an empty section and therefore error -183.
        If iSpacePos >= 0 Then
            msIniSection = msMenuCommand.Substring(0, iSpacePos)
            msOptions = msMenuCommand.Substring(iSpacePos)
        End If

        mbIsTypeMultiple = False
        mbIsTypeCreate = False
        mbIsTypeQuick = False
        sMulti = ""

        ' The first matching type wins: xMULTIPLE over xCREATE, and Quick when neither appears.
        ' Only Multiple sets the "s" that makes the short caption plural.
        If msOptions.Contains("xMULTIPLE") Then
            mbIsTypeMultiple = True
            sMulti = "s"
        ElseIf msOptions.Contains("xCREATE") Then
            mbIsTypeCreate = True
        Else
            mbIsTypeQuick = True
        End If

        'The Default for Word Processor is typically Word
        mlWordProcessor = AccMenuConstants.WordProcessor_Enum.MSWord

        'Change the Word Processor to WordPerfect if the command specifies wWP60
        If msOptions.Contains("wWP60") Then
            mlWordProcessor = AccMenuConstants.WordProcessor_Enum.WordPerfect
        End If

        ' A new AccMenuInitDocs is given the chosen word processor and InitDocs is run on it, and
        ' the instance is not kept. Any error it raises goes to L16 and returns -184.
        With New AccMenuInitDocs
            .WordProcessor = mlWordProcessor
            .InitDocs()
        End With

        'The following defaults are based on the Word Processor as defined above
        mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.Invalid
        'Determine the Format based on the Options
        If Me.IsPropertyDataFileComma Then
            mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.Comma
        ElseIf Me.IsPropertyDataFileTab Then
            mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.Tab
        ElseIf Me.IsPropertyDataFileWP60 Then
            mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.WP60
        ElseIf Me.IsPropertyDataFileRTF Then
            mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.RTF
        End If

        'Insure that if the DataFileFormat continues to be invalid,
        'that it is initialized appropriately based on the WordProcessor.
        If mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.Invalid Then
            If mlWordProcessor = AccMenuConstants.WordProcessor_Enum.WordPerfect Then
                mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.WP60
            Else
                mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.RTF
            End If
        End If

        ' Type and captions are reset first, so a section that matches no case leaves them Invalid
        ' and empty. Report never takes the "s", so a multiple report is captioned "Multiple
        ' Report".
        mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Invalid
        msCaptionShort = ""
        msCaptionFull = ""
        Select Case msIniSection
            Case "OA_LETTER"
                mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Letter
                msCaptionShort = "Letter" & sMulti
            Case "OA_ENVELOPE"
                mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Envelope
                msCaptionShort = "Envelope" & sMulti
            Case "OA_LABEL"
                mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Label
                msCaptionShort = "Label" & sMulti
            Case "OA_FORM"
                mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Form
                msCaptionShort = "Form" & sMulti
            Case "OA_REPORT"
                mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Report
                msCaptionShort = "Report"
            Case "OA_FAX"
                ' OA_FAX is recognized but marked Disabled and returns -182. An empty section
                ' returns -183 and any other unknown name returns -184; in both cases the type
                ' stays Invalid.
                mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Disabled
                msErrorDescription = "The selected Accelerator Menu feature is no longer supported: " & msIniSection & "."
                iReturn = -182
            Case ""
                msErrorDescription = "A blank Accelerator Menu feature was requested."
                iReturn = -183
            Case Else
                msErrorDescription = "The requested Accelerator Menu feature is invalid: " & msIniSection & "."
                iReturn = -184
        End Select

        ' Invalid and Disabled menus get empty captions. Otherwise the full caption puts the type
        ' before the short caption; for example, Create with OA_FORM gives "Create Form". The type
        ' flags stay set even when the captions are cleared.
        If (Me.IsMenuInvalid Or Me.IsMenuDisabled) Then
            msCaptionShort = ""
            msCaptionFull = ""
        Else
            If mbIsTypeQuick Then : msCaptionFull = "Quick " & msCaptionShort
            ElseIf mbIsTypeMultiple Then : msCaptionFull = "Multiple " & msCaptionShort
            Else : msCaptionFull = "Create " & msCaptionShort
            End If
        End If

L15:
        On Error Resume Next

        myParseCommand = iReturn

        Exit Function

L16:
        ' An error during the parse replaces any earlier message and returns -184, the same code
        ' as an unknown section name, so only ErrorDescription tells the two apart.
        msErrorDescription = "Unable to parse the AccMenu command: " & Err.Description
        iReturn = -184
        Resume L15

    End Function

    ''' <summary>
    ''' Gives every field an empty or default value, so the properties and the option tests work
    ''' before any command is set. The word processor starts as MSWord, and both formats start as
    ''' Invalid.
    ''' </summary>
    Public Sub New()
        On Error Resume Next

        msErrorDescription = ""
        msMenuCommand = ""
        mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.Invalid
        mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Invalid
        mlWordProcessor = AccMenuConstants.WordProcessor_Enum.MSWord
        msIniSection = ""
        msOptions = ""
        mbIsTypeQuick = False
        mbIsTypeMultiple = False
        mbIsTypeCreate = False
        msCaptionShort = ""
        msCaptionFull = ""
        mbUseNameTitle = False
        msCSZFormat = ""
        msDefaultCountry = ""

    End Sub

End Class
End Namespace
