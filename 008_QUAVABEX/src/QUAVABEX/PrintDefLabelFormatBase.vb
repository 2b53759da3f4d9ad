' Holds a label sheet layout (page size, label grid, label size, margins and pitches) plus three
' text frames, and converts it to and from one settings string. ClearValues runs in the
' constructor. It sets the defaults and builds the frame array, so every frame slot exists before
' ConvertToSettings, ConvertFromSettings or Copy index into it. ConvertToSettings and
' ConvertFromSettings share one fixed field order, with fields joined by the character with code
' 1. Changing one without the other would shift every later value. Copy pushes the layout and each
' frame into another instance's existing frames.
Namespace QUAVABEX
Public MustInherit Class PrintDefLabelFormatBase
    Inherits PrintDefFormatBase

    ''' <summary>
    ''' Stored in the settings string as the enum's integer and set back from that number in
    ''' ConvertFromSettings.
    ''' </summary>
    Protected SizeUnits As SizeUnits_Enum

    Public Function IsSizeUnits_Inches() As Boolean
        Return SizeUnits = PrintDefLabelFormatBase.SizeUnits_Enum.Inches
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

    Private _PageHeight As Single
    Public Property PageHeight() As Single
        Get
            Return _PageHeight
        End Get
        Set(ByVal value As Single)
            _PageHeight = value
        End Set
    End Property

    Private _PageWidth As Single
    Public Property PageWidth() As Single
        Get
            Return _PageWidth
        End Get
        Set(ByVal value As Single)
            _PageWidth = value
        End Set
    End Property

    Private _NumAcross As Integer
    Public Property NumAcross() As Integer
        Get
            Return _NumAcross
        End Get
        Set(ByVal value As Integer)
            _NumAcross = value
        End Set
    End Property

    Private _NumDown As Integer
    Public Property NumDown() As Integer
        Get
            Return _NumDown
        End Get
        Set(ByVal value As Integer)
            _NumDown = value
        End Set
    End Property

    Private _TopMargin As Single
    Public Property TopMargin() As Single
        Get
            Return _TopMargin
        End Get
        Set(ByVal value As Single)
            _TopMargin = value
        End Set
    End Property

    Private _SideMargin As Single
    Public Property SideMargin() As Single
        Get
            Return _SideMargin
        End Get
        Set(ByVal value As Single)
            _SideMargin = value
        End Set
    End Property

    Private _VertPitch As Single
    Public Property VertPitch() As Single
        Get
            Return _VertPitch
        End Get
        Set(ByVal value As Single)
            _VertPitch = value
        End Set
    End Property

    Private _HorizPitch As Single
    Public Property HorizPitch() As Single
        Get
            Return _HorizPitch
        End Get
        Set(ByVal value As Single)
            _HorizPitch = value
        End Set
    End Property

    Private _LabelHeight As Single
    Public Property LabelHeight() As Single
        Get
            Return _LabelHeight
        End Get
        Set(ByVal value As Single)
            _LabelHeight = value
        End Set
    End Property

    Private _LabelWidth As Single
    Public Property LabelWidth() As Single
        Get
            Return _LabelWidth
        End Get
        Set(ByVal value As Single)
            _LabelWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the length of mFrames and the number of ten-field frame blocks in the settings string;
    ''' the three named frame properties below assume slots 0 to 2 exist.
    ''' </summary>
    Private Const mcFrameCount As Integer = 3
    Public ReadOnly Property FrameCount As Integer
        Get
            Return mcFrameCount
        End Get
    End Property
    Private mFrames() As PrintDefLabelFormatFrame
    ''' <summary>
    ''' An index outside the range returns Nothing instead of throwing, e.g. Frames(3) or
    ''' Frames(-1); Copy relies on every index below FrameCount being filled on the destination.
    ''' </summary>
    Default Public ReadOnly Property Frames(index As Integer) As PrintDefLabelFormatFrame
        Get
            If (index >= 0) And (index < mcFrameCount) Then
                Return mFrames(index)
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Slot 0, which ClearValues fills with the address placeholder lines and leaves active.
    ''' </summary>
    Public ReadOnly Property Frame_Contact() As PrintDefLabelFormatFrame
        Get
            Return mFrames(0)
        End Get
    End Property

    ''' <summary>
    ''' Slot 1; ClearValues leaves it inactive, as it does slot 2.
    ''' </summary>
    Public ReadOnly Property Frame_ReturnAddress() As PrintDefLabelFormatFrame
        Get
            Return mFrames(1)
        End Get
    End Property

    Public ReadOnly Property Frame_Text() As PrintDefLabelFormatFrame
        Get
            Return mFrames(2)
        End Get
    End Property

    Protected Enum Orient_Enum
        UseDefault
        Portrait
        Landscape
    End Enum
    Protected Enum SizeUnits_Enum
        Inches
        Millimeters
    End Enum

    Public Sub New()
        ClearValues()
    End Sub

    ''' <summary>
    ''' Builds the settings string: eleven layout values, then ten values for each frame, 41 fields
    ''' in all. Floating values use the invariant culture, so the decimal separator is always a
    ''' period, which Val in ConvertFromSettings reads back; e.g. a HorizPitch of 2.75 is written as
    ''' 2.75 on any machine.
    ''' </summary>
    Public Function ConvertToSettings() As String
        Dim ch As String = Convert.ToChar(1)
        ' The order here (units, page size, counts, label size, margins, pitches) differs from the
        ' property order and must match ConvertFromSettings field for field.
        Dim sSet As String = Convert.ToInt32(SizeUnits).ToString() & ch &
            _PageHeight.ToString(System.Globalization.CultureInfo.InvariantCulture) & ch &
            _PageWidth.ToString(System.Globalization.CultureInfo.InvariantCulture) & ch &
            _NumAcross.ToString() & ch &
            _NumDown.ToString() & ch &
            _LabelHeight.ToString(System.Globalization.CultureInfo.InvariantCulture) & ch &
            _LabelWidth.ToString(System.Globalization.CultureInfo.InvariantCulture) & ch &
            _TopMargin.ToString(System.Globalization.CultureInfo.InvariantCulture) & ch &
            _SideMargin.ToString(System.Globalization.CultureInfo.InvariantCulture) & ch &
            _VertPitch.ToString(System.Globalization.CultureInfo.InvariantCulture) & ch &
            _HorizPitch.ToString(System.Globalization.CultureInfo.InvariantCulture)
        For i As Integer = 0 To mcFrameCount - 1
            Dim pdf As PrintDefLabelFormatFrame = mFrames(i)
            ' Frame values are appended in the same order ConvertFromSettings reads them; each
            ' frame needs a Font, which the frame constructor creates.
            sSet &=
                ch & pdf.IsActiveAsString &
                ch & pdf.FrameWidth.ToString(System.Globalization.CultureInfo.InvariantCulture) &
                ch & pdf.FrameHeight.ToString(System.Globalization.CultureInfo.InvariantCulture) &
                ch & pdf.LeftMargin.ToString(System.Globalization.CultureInfo.InvariantCulture) &
                ch & pdf.TopMargin.ToString(System.Globalization.CultureInfo.InvariantCulture) &
                ch & pdf.Font.FontName &
                ch & pdf.Font.FontSize.ToString() &
                ch & pdf.Font.FontBoldAsString &
                ch & pdf.Font.FontItalicAsString &
                ch & pdf.Lines
            pdf = Nothing
        Next

        Return sSet
    End Function

    ''' <summary>
    ''' Parses a string made by ConvertToSettings into this object. It returns 0 on success, since
    ''' iReturn keeps its default, and -1501 with the exception text in ErrorDescription on failure.
    ''' Each index is read only if the split array reaches it, so a short string updates the leading
    ''' fields and leaves the rest at their current values; e.g. a string with 11 parts sets the
    ''' layout and leaves all three frames unchanged.
    ''' </summary>
    Public Function ConvertFromSettings(sSettings As String) As Integer
        Dim iReturn As Integer
        Dim sUserError As String = ""
        Try
            Dim ch As String = Convert.ToChar(1)
            Dim asSplit() As String = Split(sSettings, ch)

            ' iBase walks the fields in order and is advanced after every field, present or not,
            ' so later positions stay aligned with ConvertToSettings.
            Dim iBase As Integer

            iBase = 0

            ' Val reads the leading number with a period as decimal separator and returns 0 for
            ' text that does not start with a number, so a bad field becomes 0 instead of raising.
            If (UBound(asSplit) >= iBase) Then SizeUnits = Val(asSplit(iBase))
            iBase = iBase + 1
            If (UBound(asSplit) >= iBase) Then _PageHeight = Val(asSplit(iBase))
            iBase = iBase + 1
            If (UBound(asSplit) >= iBase) Then _PageWidth = Val(asSplit(iBase))
            iBase = iBase + 1
            If (UBound(asSplit) >= iBase) Then _NumAcross = Val(asSplit(iBase))
            iBase = iBase + 1
            If (UBound(asSplit) >= iBase) Then _NumDown = Val(asSplit(iBase))
            iBase = iBase + 1
            If (UBound(asSplit) >= iBase) Then _LabelHeight = Val(asSplit(iBase))
            iBase = iBase + 1
            If (UBound(asSplit) >= iBase) Then _LabelWidth = Val(asSplit(iBase))
            iBase = iBase + 1
            If (UBound(asSplit) >= iBase) Then _TopMargin = Val(asSplit(iBase))
            iBase = iBase + 1
            If (UBound(asSplit) >= iBase) Then _SideMargin = Val(asSplit(iBase))
            iBase = iBase + 1
            If (UBound(asSplit) >= iBase) Then _VertPitch = Val(asSplit(iBase))
            iBase = iBase + 1
            If (UBound(asSplit) >= iBase) Then _HorizPitch = Val(asSplit(iBase))
            iBase = iBase + 1
            For i As Integer = 0 To mcFrameCount - 1
                Dim pdf As PrintDefLabelFormatFrame = mFrames(i)

                ' The active and bold or italic flags go through the AsString setters, which do
                ' their own parsing; FontName and Lines are taken as raw text.
                If (UBound(asSplit) >= iBase) Then pdf.IsActiveAsString = asSplit(iBase)
                iBase = iBase + 1
                If (UBound(asSplit) >= iBase) Then pdf.FrameWidth = Val(asSplit(iBase))
                iBase = iBase + 1
                If (UBound(asSplit) >= iBase) Then pdf.FrameHeight = Val(asSplit(iBase))
                iBase = iBase + 1
                If (UBound(asSplit) >= iBase) Then pdf.LeftMargin = Val(asSplit(iBase))
                iBase = iBase + 1
                If (UBound(asSplit) >= iBase) Then pdf.TopMargin = Val(asSplit(iBase))
                iBase = iBase + 1
                If (UBound(asSplit) >= iBase) Then pdf.Font.FontName = asSplit(iBase)
                iBase = iBase + 1
                ' FontSize is written with its default ToString and read back through
                ' FontSizeAsString.
                If (UBound(asSplit) >= iBase) Then pdf.Font.FontSizeAsString = asSplit(iBase)
                iBase = iBase + 1
                If (UBound(asSplit) >= iBase) Then pdf.Font.FontBoldAsString = asSplit(iBase)
                iBase = iBase + 1
                If (UBound(asSplit) >= iBase) Then pdf.Font.FontItalicAsString = asSplit(iBase)
                iBase = iBase + 1
                If (UBound(asSplit) >= iBase) Then pdf.Lines = asSplit(iBase)
                iBase = iBase + 1

                pdf = Nothing
            Next i

        Catch ex As Exception
            iReturn = -1501
            sUserError = ex.ToString()
        Finally
            ' Runs on both paths, so a successful parse clears ErrorDescription.
            ErrorDescription = sUserError
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Resets everything to defaults: base fields via ClearValuesBase, the Custom category, inch
    ''' units and the layout numbers below. On Error Resume Next lets a failing step be skipped so
    ''' the later defaults are still applied.
    ''' </summary>
    Public Sub ClearValues()
        On Error Resume Next
        ClearValuesBase()
        CategoryName = "Custom"
        FormatName = "5160"

        SizeUnits = SizeUnits_Enum.Inches
        _PageHeight = 11
        _PageWidth = 8.5
        _NumAcross = 3
        _NumDown = 10
        _LabelHeight = 1
        _LabelWidth = 2.63
        _TopMargin = 0.5
        _SideMargin = 0.19
        _VertPitch = 1
        _HorizPitch = 2.75
        ' ReDim with new frame objects means any frame reference taken before this call no longer
        ' belongs to this instance.
        ReDim mFrames(mcFrameCount - 1)
        For i As Integer = 0 To mcFrameCount - 1
            mFrames(i) = New PrintDefLabelFormatFrame()
        Next

        ' Each question mark becomes a line break, giving seven placeholder lines in the contact
        ' frame.
        mFrames(0).Lines = "<Full Name>?<Company>?<Dept>?<Street1>?<Street2>?<CSZ>?<Country>".Replace("?", Environment.NewLine)
        mFrames(1).IsActive = False
        mFrames(2).IsActive = False

    End Sub

    ''' <summary>
    ''' Copies the layout and frames into objDest, writing into its existing frames through
    ''' Frames(i) instead of replacing them. With On Error Resume Next, a statement that fails is
    ''' skipped and the remaining ones still run.
    ''' </summary>
    Public Sub Copy(ByVal objDest As PrintDefLabelFormatBase)
        On Error Resume Next
        Dim d As PrintDefLabelFormatBase = objDest
        CopyBase(objDest)
        ' SizeUnits is Protected, but it is reachable on d because d is typed as this same class.
        d.SizeUnits = SizeUnits
        d.PageHeight = _PageHeight
        d.PageWidth = _PageWidth
        d.NumAcross = _NumAcross
        d.NumDown = _NumDown
        d.LabelHeight = _LabelHeight
        d.LabelWidth = _LabelWidth
        d.TopMargin = _TopMargin
        d.SideMargin = _SideMargin
        d.VertPitch = _VertPitch
        d.HorizPitch = _HorizPitch
        For i As Integer = 0 To mcFrameCount - 1
            mFrames(i).Copy(d.Frames(i))
        Next
        d = Nothing
    End Sub

End Class



''' <summary>
''' One text block on a label: its position, size, font and text lines, with string forms of its
''' values for the settings string.
''' </summary>
Public Class PrintDefLabelFormatFrame
    Public Property IsActive As Boolean
    Public Property FrameHeight As Single
    Public Property FrameWidth As Single
    Public Property TopMargin As Single
    Public Property LeftMargin As Single
    Public Property Font As PrintDefFormatFont
    Public Property Lines As String
    Public Property PrintLines As String
    Public Property FieldList As String

    Public Sub New()
        IsActive = True
        FrameHeight = 0.85
        FrameWidth = 2.3
        TopMargin = 0.1
        LeftMargin = 0.2
        Font = New PrintDefFormatFont
        Lines = ""
        PrintLines = ""
        FieldList = ""
    End Sub

    ''' <summary>
    ''' Writes 1 or 0. Reading accepts any integer, so 2 gives True and 0 gives False, and text that
    ''' is not an integer, such as yes, gives False.
    ''' </summary>
    Public Property IsActiveAsString() As String
        Get
            Return If(IsActive, "1", "0")
        End Get
        Set(ByVal value As String)
            Dim i As Integer
            If Integer.TryParse(value, i) Then
                IsActive = (i <> 0)
            Else
                IsActive = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Copies values into dest and into its existing Font via Font.Copy, so dest.Font must be set.
    ''' PrintLines and FieldList are copied here, though the settings string does not carry them.
    ''' </summary>
    Public Sub Copy(ByVal dest As PrintDefLabelFormatFrame)
        Dim pdf As PrintDefLabelFormatFrame = dest
        pdf.IsActive = IsActive
        pdf.FrameHeight = FrameHeight
        pdf.FrameWidth = FrameWidth
        pdf.TopMargin = TopMargin
        pdf.LeftMargin = LeftMargin
        pdf.Lines = Lines
        pdf.PrintLines = PrintLines
        pdf.FieldList = FieldList
        Font.Copy(pdf.Font)
        pdf = Nothing
    End Sub

End Class

End Namespace
