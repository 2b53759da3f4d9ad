Option Explicit On
Option Strict Off

Namespace QUAVABEX
#Region "Legacy Printing"
#Region "Printing"

''' <summary>
''' Running state of one print region between output calls. Copy writes every field into an existing
''' instance, so uDest must not be Nothing.
''' </summary>
Public Class oaPrintRegionStatus
	
	Public PType As Integer
	Public MaxLen As Integer
	
	Public bFirstIsFirst As Boolean

	Public NextTop As Integer
	Public NumChars As Integer
	Public FirstNumChars As Integer
	Public FirstWidth As Integer
    Public SecondTop As Integer
	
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
	''' New calls this, so every field starts at zero and the flags start False.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		'clear all data on class init event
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

''' <summary>
''' Geometry and layout settings of one print region. Copy writes every field into an existing
''' uDest, which must not be Nothing.
''' </summary>
Public Class oaPrintRegion
	
	Public LeftX As Integer
	Public lngWidth As Integer
	Public Top As Integer
	Public lngHeight As Integer
	Public Left1 As Integer
	Public lngWidth1 As Integer
	Public Left2 As Integer
	Public lngWidth2 As Integer
	Public FIndent As Integer
	Public LIndent As Integer
	Public RIndent As Integer
	Public ColNum As Integer
	Public ColLeft As Integer
	Public ColWidth As Integer
	Public ColSpace As Integer
	Public TabPos As Integer
	Public Align As Integer
	Public PageHeight As Integer
	Public PageWidth As Integer
	Public HorzOffset As Integer
	Public VertOffset As Integer
	Public FirstLineOnly As Integer
	Public NoWhiteBreak As Integer
    Public PrintBlank As Integer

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

Public Class oaPrintVPage

    Public lngnum As Integer
    Public LMarg As Integer
    Public RMarg As Integer
    Public lngWidth As Integer
    Public TMarg As Integer
    Public BMarg As Integer
    Public lngHeight As Integer
    Public LIndent As Integer
    Public RIndent As Integer
    Public FIndent As Integer
    Public ColMax As Integer
    Public ColSpace As Integer
    Public TabPos As Integer
    Public Align As Integer
    Public GridRows As Integer
    Public GridCols As Integer
    Public GridIndent As Integer
    Public FirstLineOnly As Integer
    Public NoWhiteBreak As Integer
    Public PrintBlank As Integer
    Public MoveMode As Integer
    Public MoveDirection As Integer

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
    ''' ColMax, GridRows and GridCols reset to 1, not 0, so a cleared page keeps one column and a 1
    ''' by 1 grid. The rest go to zero.
    ''' </summary>
    Public Sub ClearData()
        'clear data for this virtual page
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

    ''' <summary>
    ''' A new page starts in the same state that ClearData leaves.
    ''' </summary>
    Public Sub New()
        ClearData()
    End Sub
End Class

''' <summary>
''' Unlike the footer class, this class has no Copy, so copying a header means assigning each field
''' by hand.
''' </summary>
Public Class oaPrintHeader

    Public lngnum As Integer 'header number
    Public strLText As String 'left text
    Public strCText As String 'center text
    Public strRText As String 'right text
    Public LMarg As Integer 'left margin of header box
    Public RMarg As Integer 'right margin
    Public lngWidth As Integer 'width of header box
    Public TMarg As Integer 'top margin of header box
    Public BMarg As Integer 'bottom margin
    Public lngHeight As Integer 'height of header
    Public PrintBlank As Integer 'print region if blank?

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

Public Class oaPrintFooter

    Public lngnum As Integer 'footer number
    Public strLText As String 'left text
    Public strCText As String 'center text
    Public strRText As String 'right text
    Public LMarg As Integer 'left margin of footer box
    Public RMarg As Integer 'right margin
    Public lngWidth As Integer 'width of footer box
    Public TMarg As Integer 'top margin of footer box
    Public BMarg As Integer 'bottom margin
    Public lngHeight As Integer 'height of footer
    Public PrintBlank As Integer 'print footer if blank?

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

Public Class oaPrintText

    Public lngnum As Integer 'text number
    Public hFont As Integer 'font object handle
    Public lngSize As Integer 'font size in twips
    Public Bold As Integer 'bold?
    Public Italic As Integer 'italic?
    Public UnderLine As Integer ' underline?
    Public StrikeOut As Integer 'strike out?
    Public strFaceName As String 'font name

    Private Sub Class_Initialize_Renamed()
        lngnum = 0
        hFont = 0
        ' 240 twips at 20 twips per point is a 12 point default size.
        lngSize = 240
        Bold = 0
        Italic = 0
        UnderLine = 0
        StrikeOut = 0
        strFaceName = ""
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
End Class

Public Class oaPrintFont
	
	' Old fonts shouldn't be used.
	' The new oaPrintText2 class should be used instead.
	Private _FontSize As Integer ' in twips. If you want to save as points *20
    ''' <summary>
    ''' Stored in twips. PointSize reads and writes the same value scaled by 20.
    ''' </summary>
    Public Property FontSize() As Integer
        Get
            FontSize = _FontSize
        End Get
        Set(ByVal Value As Integer)
            _FontSize = Value
        End Set
    End Property
    Public Property PointSize() As Single
        Get
            On Error Resume Next
            ' Points are twips divided by 20, for example 210 twips reads as 10.5.
            PointSize = _FontSize / 20
        End Get
        Set(ByVal Value As Single)
            On Error Resume Next
            ' CInt rounds to a whole twip, so 10.53 points becomes 210.6 and is stored as 211. A
            ' value too large for Integer is dropped by Resume Next and the old size stays.
            _FontSize = CInt(Value * 20)
        End Set
    End Property
    Public IsBold As Boolean
	Public IsItalic As Boolean
	Public IsUnderline As Boolean
	Public IsStrikeOut As Boolean
	Public FaceName As String
	''' <summary>
	''' Font.Size is in the font's own Unit and is taken as points here, so the copy is right only
	''' for fonts measured in points.
	''' </summary>
	Public Sub SetValues(ByVal objFont As Font)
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
	Public Sub Copy(ByRef uDest As oaPrintFont)
		With uDest
			' Copies twips straight across, so the size is not rounded again as it would be
			' through PointSize.
			.FontSize = FontSize
			.IsBold = IsBold
			.IsItalic = IsItalic
			.IsUnderline = IsUnderline
			.IsStrikeOut = IsStrikeOut
			.FaceName = FaceName
		End With
	End Sub
	
	Public Sub New()
		MyBase.New()
		_FontSize = 0 ' in twips. If you want to save as points *20
		IsBold = False
		IsItalic = False
		IsUnderline = False
		IsStrikeOut = False
		FaceName = ""
	End Sub
End Class

''' <summary>
''' Font settings plus a cached Font that is built on first use and disposed whenever any setting
''' really changes.
''' </summary>
Public Class oaPrintText2
	' In time, I want to replace existing text commands with
	' this style of text command because it is more flexible.
	' However, for now, it complicates both the act of calling
	' up a font as well as carrying a font all at once into a
	' text data type. This class is reasonably safe to make maybe
	' a value type at some point.
	Public lngnum As Integer = 0 'NotUsed
	
	Private mPointSize As Single = 12
    Private miBold As Integer = 0
    Private miItalic As Integer = 0
    Private miUnderLine As Integer = 0
    Private miStrikeOut As Integer = 0
    Private msFontFamilyName As String = "Arial"
	
	
	Private mDrawingFont As Font = Nothing
	' Settings set here so cached values can check for refresh.
	' I chose to do it this way in the interest of minimal adjustments
	' to code functioning right now. However, should probably new
	' these up based on press of one button, not when they hit bold.
	
	Private Sub myDisposeFont()
		Try
			If mDrawingFont Is Nothing = False Then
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
		Set(ByVal Value As Single)
			' Zero, negative or unchanged sizes are ignored, so the cached font is kept.
			If Value > 0 And mPointSize <> Value Then
				mPointSize = Value
				myDisposeFont()
			End If
		End Set
	End Property
	Public Property Bold() As Integer
		Get
			Bold = miBold
			
		End Get
		Set(ByVal Value As Integer)
			' Any nonzero value, including -1 for True, is stored as 1. This keeps the change test
			' below from rebuilding the font for an equivalent flag.
			If Value Then Value = 1
			If miBold <> Value Then
				miBold = Value
				myDisposeFont()
			End If
		End Set
	End Property
	Public Property Italic() As Integer
		Get
			Italic = miItalic
			
		End Get
		Set(ByVal Value As Integer)
			If Value Then Value = 1
			If miItalic <> Value Then
				miItalic = Value
				myDisposeFont()
			End If
		End Set
	End Property
	Public Property Underline() As Integer
		Get
			Underline = miUnderLine
		End Get
		Set(ByVal Value As Integer)
            If Value Then Value = 1
			If miUnderLine <> Value Then
				miUnderLine = Value
				myDisposeFont()
			End If
        End Set
    End Property
	Public Property Strikeout() As Integer
		Get
			Strikeout = miStrikeOut
			
		End Get
		Set(ByVal Value As Integer)
            If Value Then Value = 1
			If miStrikeOut <> Value Then
				miStrikeOut = Value
				myDisposeFont()
			End If
		End Set
    End Property
	Public Property FontFamilyName() As String
		Get
			FontFamilyName = msFontFamilyName
		End Get
		Set(ByVal Value As String)
			If msFontFamilyName <> Value Then
				msFontFamilyName = Value
				myDisposeFont()
			End If
        End Set
    End Property
	''' <summary>
	''' The returned Font belongs to this instance. It is disposed on the next setting change, so
	''' callers must not keep it across one or dispose it themselves.
	''' </summary>
	Public ReadOnly Property DrawingFont() As Font
		Get
			' The font is built lazily. If building fails, this returns Nothing.
			If mDrawingFont Is Nothing Then
				mySetupFont()
			End If
			DrawingFont = mDrawingFont
		End Get
	End Property
	'''''this design not best.. use static members of font...
	Private Sub mySetupFont()
		Try
			Dim eStyle As FontStyle '(v166)
			eStyle = FontStyle.Regular
			' Each style is a separate bit and each is added at most once, so adding the flags
			' gives the same result as combining them with Or.
			If miBold Then eStyle = eStyle + FontStyle.Bold
			If miItalic Then eStyle = eStyle + FontStyle.Italic
            If miUnderLine Then eStyle = eStyle + FontStyle.Underline
            If miStrikeOut Then eStyle = eStyle + FontStyle.Strikeout
			Dim fSize As Single
			' This fallback is reached only through the field's initial value, since the PointSize
			' setter rejects sizes of zero or less.
			If mPointSize <= 0 Then
				fSize = 12
			Else
				fSize = mPointSize
			End If
			
			'careful here.. Replace when straight..
			myDisposeFont()
			mDrawingFont = New Font(msFontFamilyName, fSize, eStyle, GraphicsUnit.Point)
			Return
		Catch ex As Exception
			Return
		End Try
	End Sub
	''' <summary>
	''' Fills the Font* fields from design metrics scaled to measured text. The results are in g's
	''' page units, which are inches only when g.PageUnit is Inch. DrawingFont must not be Nothing.
	''' </summary>
	Public Sub GetTextSizeInInches(ByVal g As System.Drawing.Graphics)
		Dim objFontFamily As FontFamily
		Dim fFirst As Single 'convert from Pixels
		objFontFamily = DrawingFont.FontFamily
		Dim sf As New StringFormat(StringFormat.GenericTypographic)
		Try
			' Scale per design unit is measured height over design line spacing. For example, a
			' height of 0.25 over 2000 units gives 0.000125. An em of 1600 units then gives an em
			' height of 0.2.
			fFirst = g.MeasureString("Ay", DrawingFont, 0, sf).Height / objFontFamily.GetLineSpacing(DrawingFont.Style)
			FontEmHeight = objFontFamily.GetEmHeight(DrawingFont.Style) * fFirst
			FontLineSpacing = objFontFamily.GetLineSpacing(DrawingFont.Style) * fFirst
			FontCellAscent = objFontFamily.GetCellAscent(DrawingFont.Style) * fFirst
			FontCellDescent = objFontFamily.GetCellDescent(DrawingFont.Style) * fFirst
			' Internal leading is ascent plus descent minus the em height. With ascent 0.19,
			' descent 0.05 and em 0.2 it is 0.04.
			FontInternalLeading = (FontCellAscent + FontCellDescent) - FontEmHeight
		Finally
			' The StringFormat is disposed even if a measurement throws.
			If sf Is Nothing = False Then sf.Dispose()
		End Try
		objFontFamily = Nothing
	End Sub
	
	Public FontLineSpacing As Single
	Public FontCellAscent As Single
	Public FontCellDescent As Single
	Public FontInternalLeading As Single
	Public FontEmHeight As Single
	
	Public Sub New()
		MyBase.New()
	End Sub
End Class

Public Class oaPrintLine

	'This is the class that will define a lineitem to be
	'drawn on the printout
	Public StartX As Integer
	Public StartY As Integer
	Public EndX As Integer
	Public EndY As Integer
	Public SEMode As Integer
	Public SEOffset As Integer
	Public lngWidth As Integer
	Public Above As Integer
	Public Below As Integer
	Public indent As Integer
	Public DrawType As Integer
	Public Disable As Integer
	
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
		'startx, start y etc will contain the actual drawing
		'coords of the line at print time. SEMode and SEOffset
		'will dictact where a line starts ending based on above
		'or below and by what relation. i.e. If a line is set
		'below and seMode is 0 we'll end wherever it was asked
		'to end. If sem = 1 , we'll end as far to the right
		'as the line being drawn below ends... always set both
		'seMode and seOffset - seOffset=scaled value negative or
		'positive to shift the line over either direction
		'Disable is the bit that tells us whether to draw the
		'line when asked or not
		' 0=draw normally; 1 = disabled
		MyBase.New()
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

Public Class oaPrintGraphic


    'This is the class that will define a graphic to be
    'drawn on the printout. This information is cached
    'and retrieved each time
    Public lX As Integer 'left position in X
    Public lY As Integer 'left position in y
    Public lLeft As Integer 'ask cached graphic
    Public lTop As Integer 'ask cached graphic
    Public lHeight As Integer 'ask cached graphic
    Public lWidth As Integer 'ask cached graphic
    Public sFile As String 'Unknown to cache, file path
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
#End Region
#End Region
End Namespace
