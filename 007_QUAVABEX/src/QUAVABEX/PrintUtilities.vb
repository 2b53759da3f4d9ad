' Data classes that hold the layout state of a print job: fonts, headers and footers, graphics,
' lines, regions and their status, text runs and virtual pages. Most of them are public fields
' with a constructor that sets start values. Their Copy methods write every field of this instance
' onto an existing destination object rather than returning a new one. oaPrintFont stores its size
' in FontSize and computes PointSize from it through conTwipsPerPt. oaPrintText2 caches a
' System.Drawing.Font built from its style properties, throws it away whenever one of them
' changes, and rebuilds it on the next DrawingFont read.
Namespace QUAVABEX
Public Class oaPrintFont
    ''' <summary>
    ''' Holds the size on the conTwipsPerPt scale; PointSize has no field of its own and is always
    ''' derived from this value.
    ''' </summary>
    Private _FontSize As Int32

    Public Property FontSize() As Int32
        Get
            Return _FontSize
        End Get
        Set(ByVal Value As Int32)
            _FontSize = Value
        End Set
    End Property

    ''' <summary>
    ''' PointSize is computed on each read from FontSize, so the two cannot disagree; with On Error
    ''' Resume Next, an error in the division leaves the returned value at 0.
    ''' </summary>
    Public Property PointSize() As Single
        Get
            On Error Resume Next
            PointSize = FontSize / conTwipsPerPt
        End Get
        Set(ByVal Value As Single)
            On Error Resume Next
            ' The product is converted to Int32 when stored, so a point size that is not a whole
            ' multiple of 1/conTwipsPerPt is rounded, and reading PointSize back can give a
            ' slightly different number; if the conversion overflows, the error is skipped and
            ' FontSize keeps its old value.
            FontSize = Value * conTwipsPerPt
        End Set
    End Property

    Public IsBold As Boolean
    Public IsItalic As Boolean
    Public IsUnderline As Boolean
    Public IsStrikeOut As Boolean
    Public FaceName As String

    ''' <summary>
    ''' Takes style, face name and size from a GDI+ font; .Size is the em size in the font's own
    ''' Unit, so it is a point size only when that Unit is Point. Because of On Error Resume Next, a
    ''' Nothing objFont makes each assignment fail and be skipped, leaving every field as it was.
    ''' </summary>
    Public Sub SetValues(ByVal objFont As System.Drawing.Font)

        On Error Resume Next
        With objFont
            IsBold = .Bold
            IsItalic = .Italic
            IsStrikeOut = .Strikeout
            IsUnderline = .Underline
            FaceName = .Name
            PointSize = .Size
        End With

    End Sub

    ''' <summary>
    ''' Overwrites the fields of the existing uDest, which must already be an instance; PointSize
    ''' follows automatically because it is derived from FontSize.
    ''' </summary>
    Public Sub Copy(ByRef uDest As oaPrintFont)

        With uDest
            .FontSize = FontSize
            .IsBold = IsBold
            .IsItalic = IsItalic
            .IsUnderline = IsUnderline
            .IsStrikeOut = IsStrikeOut
            .FaceName = FaceName
        End With

    End Sub

    Public Sub New()
        FontSize = 0
        IsBold = False
        IsItalic = False
        IsUnderline = False
        IsStrikeOut = False
        FaceName = ""
    End Sub

End Class

Public Class oaPrintFooter
    Public lngnum As Int32
    Public strLText As String
    Public strCText As String
    Public strRText As String
    Public LMarg As Int32
    Public RMarg As Int32
    Public lngWidth As Int32
    Public TMarg As Int32
    Public BMarg As Int32
    Public lngHeight As Int32
    Public PrintBlank As Int32

    Public Sub Copy(ByRef uDest As oaPrintFooter)

        With uDest
            .lngnum = lngnum
            .strLText = strLText
            .strCText = strCText
            .strRText = strRText
            .LMarg = LMarg
            .RMarg = RMarg
            .lngWidth = lngWidth
            .TMarg = TMarg
            .BMarg = BMarg
            .lngHeight = lngHeight
            .PrintBlank = PrintBlank
        End With

    End Sub

    Public Sub New()
        lngnum = 0
        strLText = ""
        strCText = ""
        strRText = ""
        LMarg = 0
        RMarg = 0
        lngWidth = 0
        TMarg = 0
        BMarg = 0
        lngHeight = 0
        PrintBlank = 0
    End Sub

End Class

Public Class oaPrintGraphic
    Public lX As Int32
    Public lY As Int32
    Public lLeft As Int32
    Public lTop As Int32
    Public lHeight As Int32
    Public lWidth As Int32
    Public sFile As String

    Public Sub Copy(ByRef uDest As oaPrintGraphic)

        With uDest
            .lX = lX
            .lY = lY
            .lLeft = lLeft
            .lTop = lTop
            .lHeight = lHeight
            .lWidth = lWidth
            .sFile = sFile
        End With

    End Sub

    Public Sub New()
        lX = 0
        lY = 0
        lLeft = 0
        lTop = 0
        lHeight = 0
        lWidth = 0
        sFile = ""
    End Sub

End Class

Public Class oaPrintHeader
    Public lngnum As Int32
    Public strLText As String
    Public strCText As String
    Public strRText As String
    Public LMarg As Int32
    Public RMarg As Int32
    Public lngWidth As Int32
    Public TMarg As Int32
    Public BMarg As Int32
    Public lngHeight As Int32
    Public PrintBlank As Int32

    Public Sub New()
        lngnum = 0
        strLText = ""
        strCText = ""
        strRText = ""
        LMarg = 0
        RMarg = 0
        lngWidth = 0
        TMarg = 0
        BMarg = 0
        lngHeight = 0
        PrintBlank = 0
    End Sub

End Class

''' <summary>
''' Start and end coordinates plus drawing options for one line; all twelve fields start at 0, and
''' Copy carries all of them onto uDest.
''' </summary>
Public Class oaPrintLine
    Public StartX As Int32
    Public StartY As Int32
    Public EndX As Int32
    Public EndY As Int32
    Public SEMode As Int32
    Public SEOffset As Int32
    Public lngWidth As Int32
    Public Above As Int32
    Public Below As Int32
    Public indent As Int32
    Public DrawType As Int32
    Public Disable As Int32

    Public Sub Copy(ByRef uDest As oaPrintLine)

        With uDest
            .StartX = StartX
            .StartY = StartY
            .EndX = EndX
            .EndY = EndY
            .SEMode = SEMode
            .SEOffset = SEOffset
            .lngWidth = lngWidth
            .Above = Above
            .Below = Below
            .indent = indent
            .DrawType = DrawType
            .Disable = Disable
        End With

    End Sub

    Public Sub New()
        StartX = 0
        StartY = 0
        EndX = 0
        EndY = 0
        SEMode = 0
        SEOffset = 0
        lngWidth = 0
        Above = 0
        Below = 0
        indent = 0
        DrawType = 0
        Disable = 0
    End Sub

End Class

Public Class oaPrintRegion
    Public LeftX As Int32
    Public lngWidth As Int32
    Public Top As Int32
    Public lngHeight As Int32
    Public Left1 As Int32
    Public lngWidth1 As Int32
    Public Left2 As Int32
    Public lngWidth2 As Int32
    Public FIndent As Int32
    Public LIndent As Int32
    Public RIndent As Int32
    Public ColNum As Int32
    Public ColLeft As Int32
    Public ColWidth As Int32
    Public ColSpace As Int32
    Public TabPos As Int32
    Public Align As Int32
    Public PageHeight As Int32
    Public PageWidth As Int32
    Public HorzOffset As Int32
    Public VertOffset As Int32
    Public FirstLineOnly As Int32
    Public NoWhiteBreak As Int32
    Public PrintBlank As Int32

    ''' <summary>
    ''' Copies all 24 fields onto the existing uDest, so the destination ends up equal to this
    ''' region.
    ''' </summary>
    Public Sub Copy(ByRef uDest As oaPrintRegion)

        With uDest
            .LeftX = LeftX
            .lngWidth = lngWidth
            .Top = Top
            .lngHeight = lngHeight
            .Left1 = Left1
            .lngWidth1 = lngWidth1
            .Left2 = Left2
            .lngWidth2 = lngWidth2
            .FIndent = FIndent
            .LIndent = LIndent
            .RIndent = RIndent
            .ColNum = ColNum
            .ColLeft = ColLeft
            .ColWidth = ColWidth
            .ColSpace = ColSpace
            .TabPos = TabPos
            .Align = Align
            .PageHeight = PageHeight
            .PageWidth = PageWidth
            .HorzOffset = HorzOffset
            .VertOffset = VertOffset
            .FirstLineOnly = FirstLineOnly
            .NoWhiteBreak = NoWhiteBreak
            .PrintBlank = PrintBlank
        End With

    End Sub
    ''' <summary>
    ''' Zeros every field; New calls it after the base constructor, so a new region has no size, a
    ''' ColNum of 0 and no indents until the caller sets them.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        LeftX = 0
        lngWidth = 0
        Top = 0
        lngHeight = 0
        Left1 = 0
        lngWidth1 = 0
        Left2 = 0
        lngWidth2 = 0
        FIndent = 0
        LIndent = 0
        RIndent = 0
        ColNum = 0
        ColLeft = 0
        ColWidth = 0
        ColSpace = 0
        TabPos = 0
        Align = 0
        PageHeight = 0
        PageWidth = 0
        HorzOffset = 0
        VertOffset = 0
        FirstLineOnly = 0
        NoWhiteBreak = 0
        PrintBlank = 0
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

End Class

Public Class oaPrintRegionStatus
    Public PType As Int32
    Public MaxLen As Int32
    Public bFirstIsFirst As Boolean
    Public NextTop As Int32
    Public NumChars As Int32
    Public FirstNumChars As Int32
    Public FirstWidth As Int32
    Public SecondTop As Int32
    Public bLastWasEOP As Boolean

    Public Sub Copy(ByRef uDest As oaPrintRegionStatus)

        With uDest
            .PType = PType
            .MaxLen = MaxLen
            .bFirstIsFirst = bFirstIsFirst
            .NextTop = NextTop
            .NumChars = NumChars
            .FirstNumChars = FirstNumChars
            .FirstWidth = FirstWidth
            .SecondTop = SecondTop
            .bLastWasEOP = bLastWasEOP
        End With

    End Sub
    ''' <summary>
    ''' Both Boolean flags start False and every count and position starts at 0.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        PType = 0
        MaxLen = 0
        bFirstIsFirst = False
        NextTop = 0
        NumChars = 0
        FirstNumChars = 0
        FirstWidth = 0
        SecondTop = 0
        bLastWasEOP = False
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
End Class

Public Class oaPrintText
    Public lngnum As Int32
    Public hFont As Int32
    Public lngSize As Int32
    Public Bold As Int32
    Public Italic As Int32
    Public UnderLine As Int32
    Public StrikeOut As Int32
    Public strFaceName As String
    Private Sub Class_Initialize_Renamed()
        lngnum = 0
        hFont = 0
        ' The default size is twelve times conTwipsPerPt, the same scale oaPrintFont uses between
        ' PointSize and FontSize.
        lngSize = conTwipsPerPt * 12
        Bold = 0
        Italic = 0
        UnderLine = 0
        StrikeOut = 0
        strFaceName = ""
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

End Class

'This is the replacement type for oaPrintText.
Public Class oaPrintText2
    Public lngnum As Int32
    'N_S.
    'Support for drawing objects.
    Private mPointSize As Single = 12
    Private miBold As Int32 = 0
    Private miItalic As Int32 = 0
    Private miUnderLine As Int32 = 0
    Private miStrikeOut As Int32 = 0
    ''' <summary>
    ''' Together with mPointSize, these defaults give a 12-point regular Arial font until the
    ''' setters change them.
    ''' </summary>
    Private msFontFamilyName As String = "Arial"
    ''' <summary>
    ''' Cached font; Nothing means the next DrawingFont read must rebuild it from the fields above.
    ''' </summary>
    Private mDrawingFont As System.Drawing.Font = Nothing

    'Holds the computed text size for the font, in inches.
    'Set on the call to GetTextSizeInInches.
    Public FontLineSpacing As Single
    ''' <summary>
    ''' All five metrics stay 0 until GetTextSizeInInches runs, and the setters do not clear them,
    ''' so they describe whatever font was current at that call.
    ''' </summary>
    Public FontCellAscent As Single
    Public FontCellDescent As Single
    Public FontInternalLeading As Single
    Public FontEmHeight As Single

    'N_E.
    Private Sub myDisposeFont()
        ' Disposes and drops the cached font. Because DrawingFont hands out this same object, a
        ' Font that a caller still holds becomes unusable after any style change.
        Try
            If (mDrawingFont Is Nothing = False) Then
                mDrawingFont.Dispose()
                mDrawingFont = Nothing
            End If
        Catch
        End Try
    End Sub

    Public Property PointSize() As Single
        Get
            PointSize = mPointSize
        End Get
        Set(ByVal value As Single)
            ' Zero and negative sizes are ignored, so mPointSize stays above 0 from its start
            ' value of 12; setting an equal value keeps the cached font.
            If (value > 0) And (mPointSize <> value) Then
                mPointSize = value
                myDisposeFont()
            End If
        End Set
    End Property

    Public Property Bold() As Int32
        Get
            Bold = miBold
        End Get
        Set(ByVal value As Int32)
            ' Any nonzero value, such as VB's True of -1, is stored as 1, so the field only ever
            ' holds 0 or 1. For example, setting Bold to -1 and then to 5 disposes the font only
            ' once.
            If (value) Then
                value = 1
            End If
            If (miBold <> value) Then 'Test if a change.
                miBold = value
                myDisposeFont()
            End If
        End Set
    End Property

    Public Property Italic() As Int32
        Get
            Italic = miItalic
        End Get
        Set(ByVal value As Int32)
            If (value) Then
                value = 1
            End If
            If (miItalic <> value) Then 'Test if a change.
                miItalic = value
                myDisposeFont()
            End If
        End Set
    End Property

    Public Property Underline() As Int32
        Get
            Underline = miUnderLine
        End Get
        Set(ByVal value As Int32)
            If (value) Then
                value = 1
            End If
            If (miUnderLine <> value) Then 'Test if a change.
                miUnderLine = value
                myDisposeFont()
            End If
        End Set
    End Property

    Public Property Strikeout() As Int32
        Get
            Strikeout = miStrikeOut
        End Get
        Set(ByVal value As Int32)
            If (value) Then
                value = 1
            End If
            If (miStrikeOut <> value) Then 'Test if a change.
                miStrikeOut = value
                myDisposeFont()
            End If
        End Set
    End Property

    Public Property FontFamilyName() As String
        Get
            FontFamilyName = msFontFamilyName
        End Get
        Set(ByVal value As String)
            If (msFontFamilyName <> value) Then 'Test if a change.
                msFontFamilyName = value
                myDisposeFont()
            End If
        End Set
    End Property

    'The font property used for graphic support.
    Public ReadOnly Property DrawingFont() As System.Drawing.Font
        Get
            ' Builds the font on the first read, or after a setter has disposed it.
            If (mDrawingFont Is Nothing) Then
                mySetupFont()
            End If
            Return mDrawingFont
        End Get
    End Property

    Private Sub mySetupFont()
        ' If the font cannot be created, for instance for an unknown FontFamilyName, the Catch
        ' builds a regular GenericSansSerif font of the same size instead. DrawingFont therefore
        ' still returns a font, but the bold, italic, underline and strikeout choices are dropped.
        Try
            Dim aFontStyle As FontStyle = FontStyle.Regular

            ' Each flag is 0 or 1 after the setters, so each style is added at most once;
            ' FontStyle members are separate bits, so adding them gives the same result as Or. For
            ' example, miBold 1 and miUnderLine 1 give Bold plus Underline.
            If (miBold) Then
                aFontStyle += FontStyle.Bold
            End If
            If (miItalic) Then
                aFontStyle += FontStyle.Italic
            End If
            If (miUnderLine) Then
                aFontStyle += FontStyle.Underline
            End If
            If (miStrikeOut) Then
                aFontStyle += FontStyle.Strikeout
            End If

            Dim aPointSize As Single

            If (mPointSize <= 0) Then
                aPointSize = 12
            Else
                aPointSize = mPointSize
            End If

            ' Disposes any font still cached before replacing it, so the instance owns only one
            ' Font at a time.
            myDisposeFont()
            mDrawingFont = New System.Drawing.Font(msFontFamilyName, aPointSize, aFontStyle, GraphicsUnit.Point)

        Catch ex As Exception
            'Trap Not Found error.
            mDrawingFont = New System.Drawing.Font(FontFamily.GenericSansSerif, If(mPointSize > 0, mPointSize, 12), FontStyle.Regular, GraphicsUnit.Point)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Compute the text size for the selected font.  Height is in FontLineSpacing.
    ''' </summary>
    Public Sub GetTextSizeInInches(ByVal g As Graphics)
        'LOCAL VARIABLES
        Dim theFontFamily As FontFamily = DrawingFont.FontFamily
        'Use a string format that also measures white spaces and so on.  You can subtract the white space on the
        'left of the string but do not subtract the whitespace on the right of the string (it is allready subtracted).
        Dim sfMeasure As New StringFormat(StringFormat.GenericTypographic)
        Dim fPixelstoInches As Single
        Dim rcMeasured As SizeF

        Try
            'Compute the screen factor for meaurement.
            '1.  Measure a string of all ascenders and all decenders and a known unit height so that we can scale to use in converting FontCellAscent
            'to inches.
            rcMeasured = g.MeasureString("Ay", DrawingFont, 0, sfMeasure)
            ' Treats the measured height of one line of "Ay" as the family's line spacing, so
            ' dividing by the line spacing in design units gives page units per design unit. The
            ' result is in inches only when g.PageUnit is Inch. For example, a height of 0.25 over
            ' 2000 units gives 0.000125.
            fPixelstoInches = rcMeasured.Height / theFontFamily.GetLineSpacing(DrawingFont.Style)

            ' Each metric is a design-unit count scaled by that factor: with 0.000125, an em of
            ' 1600, an ascent of 1500 and a descent of 400 become 0.2, 0.1875 and 0.05.
            FontEmHeight = theFontFamily.GetEmHeight(DrawingFont.Style) * fPixelstoInches
            FontLineSpacing = theFontFamily.GetLineSpacing(DrawingFont.Style) * fPixelstoInches
            FontCellAscent = theFontFamily.GetCellAscent(DrawingFont.Style) * fPixelstoInches
            FontCellDescent = theFontFamily.GetCellDescent(DrawingFont.Style) * fPixelstoInches
            ' Internal leading is the part of ascent plus descent that lies outside the em height:
            ' 0.1875 + 0.05 - 0.2 = 0.0375 in the example.
            FontInternalLeading = FontCellAscent + FontCellDescent - FontEmHeight
        Finally
            ' The StringFormat is disposed even when measuring throws; any metric fields not yet
            ' assigned then keep their earlier values.
            If sfMeasure Is Nothing = False Then
                sfMeasure.Dispose()
            End If
        End Try
        theFontFamily = Nothing
    End Sub
End Class

Public Class oaPrintVPage
    Public lngnum As Int32
    Public LMarg As Int32
    Public RMarg As Int32
    Public lngWidth As Int32
    Public TMarg As Int32
    Public BMarg As Int32
    Public lngHeight As Int32
    Public LIndent As Int32
    Public RIndent As Int32
    Public FIndent As Int32
    Public ColMax As Int32
    Public ColSpace As Int32
    Public TabPos As Int32
    Public Align As Int32
    Public GridRows As Int32
    Public GridCols As Int32
    Public GridIndent As Int32
    Public FirstLineOnly As Int32
    Public NoWhiteBreak As Int32
    Public PrintBlank As Int32
    Public MoveMode As Int32
    Public MoveDirection As Int32

    ''' <summary>
    ''' Copies all 22 fields onto the existing uDest.
    ''' </summary>
    Public Sub Copy(ByRef uDest As oaPrintVPage)

        With uDest
            .lngnum = lngnum
            .LMarg = LMarg
            .RMarg = RMarg
            .lngWidth = lngWidth
            .TMarg = TMarg
            .BMarg = BMarg
            .lngHeight = lngHeight
            .LIndent = LIndent
            .RIndent = RIndent
            .FIndent = FIndent
            .ColMax = ColMax
            .ColSpace = ColSpace
            .TabPos = TabPos
            .Align = Align
            .GridRows = GridRows
            .GridCols = GridCols
            .GridIndent = GridIndent
            .FirstLineOnly = FirstLineOnly
            .NoWhiteBreak = NoWhiteBreak
            .PrintBlank = PrintBlank
            .MoveMode = MoveMode
            .MoveDirection = MoveDirection
        End With

    End Sub

    ''' <summary>
    ''' Resets every field to 0 except ColMax, GridRows and GridCols, which become 1, so a cleared
    ''' page has one column and a 1-by-1 grid; New relies on this for its start values.
    ''' </summary>
    Public Sub ClearData()
        Try
            lngnum = 0
            LMarg = 0
            RMarg = 0
            lngWidth = 0
            TMarg = 0
            BMarg = 0
            lngHeight = 0
            LIndent = 0
            RIndent = 0
            FIndent = 0
            ColMax = 1
            ColSpace = 0
            TabPos = 0
            Align = 0
            GridRows = 1
            GridCols = 1
            GridIndent = 0
            FirstLineOnly = 0
            NoWhiteBreak = 0
            PrintBlank = 0
            MoveMode = 0
            MoveDirection = 0
        Catch ex As Exception
        End Try
    End Sub

    Public Sub New()
        ClearData()
    End Sub
End Class
End Namespace
