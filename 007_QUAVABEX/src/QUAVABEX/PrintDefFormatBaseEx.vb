' Holds a printable page layout on top of PrintDefFormatBase: page and form sizes, across/down
' counts and pitches, orientation, print area, header and footer offsets, columns and five font
' slots. ClearValues allocates the font slots and loads letter-size defaults, and the constructor
' calls it, so the fonts exist before any other member reads them. ConvertToSettings flattens
' every value into one delimited string, and ConvertFromSettings reads such a string back in
' exactly the same field order. Copy pushes the same values into another instance.
' PrintDefFormatFont stores each font's size in twentieths of a point and exposes the string forms
' used by the settings round trip.
Option Strict On
Option Explicit On

Imports System.Globalization

Namespace QUAVABEX
Partial Public MustInherit Class PrintDefFormatBaseEx
    Inherits PrintDefFormatBase

    ''' <summary>
    ''' Stored as its integer value in the settings string, so existing members must keep their
    ''' numbers: Inches is 0 and Millimeters is 1.
    ''' </summary>
    Protected Enum SizeUnits_Enum
        Inches = 0
        Millimeters
    End Enum
    Protected SizeUnits As SizeUnits_Enum


    Public Function IsSizeUnits_Inches() As Boolean
        Return SizeUnits = SizeUnits_Enum.Inches
    End Function
    Public Sub SetSizeUnits_Inches()
        SizeUnits = SizeUnits_Enum.Inches
    End Sub
    Public Function IsSizeUnits_Millimeters() As Boolean
        Return SizeUnits = SizeUnits_Enum.Millimeters
    End Function
    Public Sub SetSizeUnits_Millimeters()
        SizeUnits = SizeUnits_Enum.Millimeters
    End Sub

    Public Property PageHeight() As Single
    Public Property PageWidth() As Single
    Public Property NumAcross() As Integer
    Public Property NumDown() As Integer
    Public Property TopMargin() As Single
    Public Property SideMargin() As Single
    Public Property VertPitch() As Single
    Public Property HorizPitch() As Single
    Public Property FormHeight() As Single
    Public Property FormWidth() As Single
    ''' <summary>
    ''' Serialized as an integer like SizeUnits: UseDefault is 0, Portrait is 1 and Landscape is 2.
    ''' </summary>
    Protected Enum Orient_Enum
        UseDefault = 0
        Portrait
        Landscape
    End Enum
    Protected Orient As Orient_Enum
    Public Function IsOrient_Default() As Boolean
        Return Orient = Orient_Enum.UseDefault
    End Function
    Public Sub SetOrient_Default()
        Orient = Orient_Enum.UseDefault
    End Sub
    Public Function IsOrient_Portrait() As Boolean
        Return Orient = Orient_Enum.Portrait
    End Function
    Public Sub SetOrient_Portrait()
        Orient = Orient_Enum.Portrait
    End Sub
    Public Function IsOrient_Landscape() As Boolean
        Return Orient = Orient_Enum.Landscape
    End Function
    Public Sub SetOrient_Landscape()
        Orient = Orient_Enum.Landscape
    End Sub
    Public Property PrintHeight() As Single
    Public Property PrintWidth() As Single
    Public Property PrintLeftMargin() As Single
    Public Property PrintTopMargin() As Single
    Public Property HeaderTopMargin() As Single
    Public Property FooterTopMargin() As Single
    Public Property ColNum() As Integer
    Public Property ColSpace() As Single
    Public Property TabStop() As Single
    Public MustOverride Property FontCount() As Integer
    ''' <summary>
    ''' Fixes the number of font slots that ClearValues allocates and that Copy walks; the settings
    ''' loops write and read the same five slots.
    ''' </summary>
    Private Const mcFontsMax As Integer = 5
    Public ReadOnly Property FontsMax() As Integer
        Get
            Return mcFontsMax
        End Get
    End Property
    ''' <summary>
    ''' An index outside 0 to 4 returns Nothing rather than throwing, so callers must check the
    ''' result before using it.
    ''' </summary>
    Default Public ReadOnly Property Fonts(ByVal index As Integer) As PrintDefFormatFont
        Get
            If index >= 0 And index < mcFontsMax Then
                Return mFonts(index)
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Null until ClearValues runs; calling ClearValues again replaces every font object with a
    ''' fresh default one.
    ''' </summary>
    Private mFonts() As PrintDefFormatFont

    Public Sub New()
        ClearValues()
    End Sub

    ''' <summary>
    ''' Emits 21 layout values and then four values per font (name, size in twentieths, bold
    ''' "0"/"1", italic "0"/"1"), 41 fields in all, separated by the character with code 1. Singles
    ''' use the invariant culture, so 8.5 always becomes "8.5" whatever the machine's locale.
    ''' </summary>
    Public Function ConvertToSettings() As String
        Dim cSep As String = Convert.ToChar(1)
        Dim ci As CultureInfo = CultureInfo.InvariantCulture
        Dim sSettingsTemp As String = Join(New String() {CInt(SizeUnits).ToString, PageHeight.ToString(ci), PageWidth.ToString(ci), NumAcross.ToString, NumDown.ToString, FormHeight.ToString(ci), FormWidth.ToString(ci), TopMargin.ToString(ci), SideMargin.ToString(ci), VertPitch.ToString(ci), HorizPitch.ToString(ci), CInt(Orient).ToString, PrintHeight.ToString(ci), PrintWidth.ToString(ci), PrintLeftMargin.ToString(ci), PrintTopMargin.ToString(ci), HeaderTopMargin.ToString(ci), FooterTopMargin.ToString(ci), ColNum.ToString, ColSpace.ToString(ci), TabStop.ToString(ci)}, cSep)
        For ix As Integer = 0 To 4
            sSettingsTemp = sSettingsTemp + cSep + mFonts(ix).FontName + cSep + mFonts(ix).FontSizeAsString + cSep + mFonts(ix).FontBoldAsString + cSep + mFonts(ix).FontItalicAsString
        Next
        Return sSettingsTemp
    End Function

    ''' <summary>
    ''' Returns 0 on success and -1501 if anything throws. Fields are read by position, so a short
    ''' string sets only its leading values: three fields set SizeUnits, PageHeight and PageWidth
    ''' and leave everything else as it was. Val parses a leading number with "." as the decimal
    ''' point and gives 0 for text that is not numeric.
    ''' </summary>
    Public Function ConvertFromSettings(ByVal sSettings As String) As Integer
        Try
            Dim cSep As String = Convert.ToChar(1)
            Dim arstrValues As String() = Split(sSettings, cSep)
            Dim index As Integer = 0
            If UBound(arstrValues) >= index Then SizeUnits = CType(Val(arstrValues(index)), SizeUnits_Enum)
            index += 1
            If UBound(arstrValues) >= index Then PageHeight = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then PageWidth = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then NumAcross = CInt(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then NumDown = CInt(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then FormHeight = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then FormWidth = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then TopMargin = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then SideMargin = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then VertPitch = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then HorizPitch = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then Orient = CType(Val(arstrValues(index)), Orient_Enum)
            index += 1
            If UBound(arstrValues) >= index Then PrintHeight = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then PrintWidth = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then PrintLeftMargin = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then PrintTopMargin = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then HeaderTopMargin = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then FooterTopMargin = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then ColNum = CInt(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then ColSpace = CSng(Val(arstrValues(index)))
            index += 1
            If UBound(arstrValues) >= index Then TabStop = CSng(Val(arstrValues(index)))
            index += 1
            ' Font values pass through the string setters. An unparseable size keeps the current
            ' size, while an unparseable bold or italic flag becomes False.
            For ix As Integer = 0 To 4
                If UBound(arstrValues) >= index Then mFonts(ix).FontName = arstrValues(index)
                index += 1
                If UBound(arstrValues) >= index Then mFonts(ix).FontSizeAsString = arstrValues(index)
                index += 1
                If UBound(arstrValues) >= index Then mFonts(ix).FontBoldAsString = arstrValues(index)
                index += 1
                If UBound(arstrValues) >= index Then mFonts(ix).FontItalicAsString = arstrValues(index)
                index += 1
            Next
        Catch exErr As Exception
            Return -1501
        End Try
    End Function

    ''' <summary>
    ''' Letter-size defaults in inches. The print area is the page minus 1-inch margins: 8.5 − 2 × 1
    ''' = 6.5 wide and 11 − 2 × 1 = 9 high. On Error Resume Next lets the remaining defaults load
    ''' even if one step fails.
    ''' </summary>
    Public Sub ClearValues()
        On Error Resume Next
        ' Base-class values are reset first, then the category and format names are set over them.
        ClearValuesBase()
        CategoryName = "Custom"
        FormatName = "1 Column"
        SizeUnits = SizeUnits_Enum.Inches
        PageHeight = 11.0!
        PageWidth = 8.5!
        NumAcross = 1
        NumDown = 1
        FormHeight = 11.0!
        FormWidth = 8.5!
        TopMargin = 0
        SideMargin = 0
        VertPitch = 0
        HorizPitch = 0
        Orient = Orient_Enum.Portrait
        PrintHeight = 9.0!
        PrintWidth = 6.5!
        PrintLeftMargin = 1
        PrintTopMargin = 1
        HeaderTopMargin = 0.5!
        FooterTopMargin = 0.5!
        ColNum = 1
        ColSpace = 0.5!
        TabStop = 0

        ReDim mFonts(mcFontsMax - 1)
        For ix As Integer = 0 To mcFontsMax - 1
            mFonts(ix) = New PrintDefFormatFont
        Next
        ' Slot 0 is the only font that starts bold; the others keep Arial, 10 pt, regular.
        mFonts(0).FontBold = True
    End Sub
    ''' <summary>
    ''' Writes this instance's values into objDest. Base fields go first, then FontCount, then the
    ''' fonts are copied into objDest's existing font objects through its indexer. The destination
    ''' must already have its fonts allocated, as its constructor guarantees. On Error Resume Next
    ''' skips a failing assignment and carries on.
    ''' </summary>
    Public Sub Copy(ByVal objDest As PrintDefFormatBaseEx)
        On Error Resume Next
        With objDest
            CopyBase(objDest)
            .SizeUnits = SizeUnits
            .PageHeight = PageHeight
            .PageWidth = PageWidth
            .NumAcross = NumAcross
            .NumDown = NumDown
            .FormHeight = FormHeight
            .FormWidth = FormWidth
            .TopMargin = TopMargin
            .SideMargin = SideMargin
            .VertPitch = VertPitch
            .HorizPitch = HorizPitch
            .Orient = Orient
            .PrintHeight = PrintHeight
            .PrintWidth = PrintWidth
            .PrintLeftMargin = PrintLeftMargin
            .PrintTopMargin = PrintTopMargin
            .HeaderTopMargin = HeaderTopMargin
            .FooterTopMargin = FooterTopMargin
            .ColNum = ColNum
            .ColSpace = ColSpace
            .TabStop = TabStop

            .FontCount = FontCount
            For ix As Integer = 0 To mcFontsMax - 1
                mFonts(ix).Copy(.Fonts(ix))
            Next
        End With
    End Sub
End Class

Public Class PrintDefFormatFont
    Public Property FontName() As String = "Arial"
    ''' <summary>
    ''' Size in twentieths of a point, so the default of 200 is 10 pt.
    ''' </summary>
    Public Property FontSize() As Integer = 200
    Public Property FontPointSize() As Single
        Get
            ' For example, 210 / 20 gives 10.5 points.
            Return CSng(FontSize / 20)
        End Get
        Set(ByVal value As Single)
            On Error Resume Next
            ' 10.5 × 20 = 210. A fractional result is rounded by CInt, and an overflow is ignored
            ' because of On Error Resume Next, which leaves the size unchanged.
            Dim FontSizeTemp As Integer = CInt(value * 20)
            If FontSize <> FontSizeTemp Then FontSize = FontSizeTemp
        End Set
    End Property
    Public Property FontBold() As Boolean = False
    Public Property FontItalic() As Boolean = False

    ''' <summary>
    ''' Exposes the raw twentieths value, so "200" means 10 pt; a value that is not an integer
    ''' leaves FontSize unchanged.
    ''' </summary>
    Public Property FontSizeAsString() As String
        Get
            Return FontSize.ToString
        End Get
        Set(ByVal value As String)
            Dim iValue As Integer
            If Integer.TryParse(value, iValue) Then FontSize = iValue
        End Set
    End Property
    ''' <summary>
    ''' Any nonzero integer string sets bold, so "2" counts as True. Text that does not parse clears
    ''' it.
    ''' </summary>
    Public Property FontBoldAsString() As String
        Get
            If FontBold Then Return "1" Else Return "0"
        End Get
        Set(ByVal value As String)
            Dim iValue As Integer
            If Integer.TryParse(value, iValue) Then
                FontBold = iValue <> 0
            Else
                FontBold = False
            End If
        End Set
    End Property
    Public Property FontItalicAsString() As String
        Get
            If FontItalic Then Return "1" Else Return "0"
        End Get
        Set(ByVal value As String)
            Dim iValue As Integer
            If Integer.TryParse(value, iValue) Then
                FontItalic = iValue <> 0
            Else
                FontItalic = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Copies the four stored values; FontPointSize needs no copy because it is derived from
    ''' FontSize.
    ''' </summary>
    Public Sub Copy(ByVal dest As PrintDefFormatFont)
        dest.FontName = FontName
        dest.FontSize = FontSize
        dest.FontBold = FontBold
        dest.FontItalic = FontItalic
    End Sub
End Class
End Namespace
