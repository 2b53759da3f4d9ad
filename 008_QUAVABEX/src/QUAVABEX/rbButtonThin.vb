' Draws a flat button with a one-pixel bevel, optional inset highlight frames and a caption split
' into lines on "<cr>", where an "&" in a line marks an underlined mnemonic. All drawing goes
' through myPaint, which picks the sunken or raised frame from mbButtonDown and then draws the
' text with rbControlBase helpers such as DrawLine, StringSize and PrintString. Nothing is drawn
' until the first Paint event sets mbOKtoPaint and mbOKtoRefresh, so RefreshMe does nothing before
' then. The mouse handlers keep mbButtonDown and mbMouseMove in step with the pointer, so the
' button looks pressed only while held over it, and they re-raise the control's events through the
' class's own Click and Mouse events.
Option Explicit On

Namespace QUAVABEX
Public Class rbButtonThin
    Inherits rbControlBase
    Public Event Click(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event MouseDown(ByVal Sender As Object, ByVal e As MouseEventArgs)
    Public Event MouseMove(ByVal Sender As Object, ByVal e As MouseEventArgs)
    Public Event MouseUp(ByVal Sender As Object, ByVal e As MouseEventArgs)
    ''' <summary>
    ''' True while the button is drawn sunken. It is set on MouseDown, cleared on MouseUp, and
    ''' toggled by MouseMove as the pointer leaves or re-enters the client area.
    ''' </summary>
    Private mbButtonDown As Boolean
    ''' <summary>
    ''' True between MouseDown and MouseUp; MouseMove checks the pointer against the button's bounds
    ''' only while this is set.
    ''' </summary>
    Private mbMouseMove As Boolean
    ''' <summary>
    ''' Both stay False until the first Paint event; before that RefreshMe skips drawing and myPaint
    ''' draws nothing.
    ''' </summary>
    Private mbOKtoPaint, mbOKtoRefresh As Boolean
    Dim msCaption As String = "Caption"
    ''' <summary>
    ''' DrawText compares this with enumrbButtonThin_Alignment.LeftTop and RightBottom; any other
    ''' value centres each line.
    ''' </summary>
    Dim mlAlignment As Int32 = 0
    ''' <summary>The Alignment values the designers set: AlignText is the default, centred text.</summary>
    Public Enum AlignmentTypes
        AlignText = enumrbButtonThin_Alignment.Center
    End Enum
    ''' <summary>
    ''' Number of one-pixel highlight rectangles drawn inside the bevel; 0 draws none.
    ''' </summary>
    Dim mlHighlightWidth As Int32 = 0
    Dim mHighlightColor As Color = Color.FromArgb(&HFFDC0000)
    Public Property Caption() As String
        Get
            Caption = msCaption
        End Get
        Set(ByVal Value As String)
            On Error Resume Next
            ' Only a changed caption triggers a redraw, and RefreshMe(True) clears before
            ' painting.
            If msCaption <> Value Then
                msCaption = Value
                RefreshMe(True)
            End If
        End Set
    End Property
    Public Property Alignment() As Int32
        Get
            Alignment = mlAlignment
        End Get
        Set(ByVal Value As Int32)
            On Error Resume Next
            ' Setting the same value again does nothing; only a change clears the drawing and
            ' redraws.
            If mlAlignment <> Value Then
                mlAlignment = Value
                ClearGraphics()
                RefreshMe(True)
            End If
        End Set
    End Property
    Public Property HighlightWidth() As Int32
        Get
            HighlightWidth = mlHighlightWidth
        End Get
        Set(ByVal Value As Int32)
            On Error Resume Next
            If mlHighlightWidth <> Value Then
                mlHighlightWidth = Value
                ClearGraphics()
                RefreshMe(True)
            End If
        End Set
    End Property
    Public Property HighlightColor() As Color
        Get
            HighlightColor = mHighlightColor
        End Get
        Set(ByVal Value As Color)
            On Error Resume Next
            If mHighlightColor <> Value Then
                mHighlightColor = Value
                ClearGraphics()
                RefreshMe(True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns mySetFontTo's result and redraws only when that is True and bDoRefresh is set.
    ''' Passing False lets a caller change several settings and redraw once.
    ''' </summary>
    Public Function SetFont(ByVal iPointSize As Single, ByVal bIsBold As Boolean, Optional ByVal bDoRefresh As Boolean = True) As Boolean
        On Error Resume Next
        SetFont = Me.mySetFontTo(iPointSize, bIsBold)
        If SetFont = True Then
            If bDoRefresh = True Then
                RefreshMe(True)
            End If
        End If
    End Function
    ''' <summary>
    ''' Routes the standard Refresh through RefreshMe(True), so it clears and redraws directly
    ''' instead of running the base Refresh.
    ''' </summary>
    Public Overrides Sub Refresh()
        On Error Resume Next
        RefreshMe(True)
    End Sub
    Public Sub RefreshMe(ByVal bClearFirst As Boolean)
        On Error Resume Next
        If mbOKtoRefresh = True Then
            If bClearFirst = True Then ClearGraphics()
            myPaint()
        End If
    End Sub
    ''' <summary>
    ''' Measures each "&lt;cr&gt;" line of the caption with its first "&amp;" removed, takes the
    ''' widest, then adds 4 for the 2-pixel margin used on each side when drawing. Returns 0 for an
    ''' empty caption.
    ''' </summary>
    Public Function MinWidth() As Int32
        On Error Resume Next
        Dim lWidthControl As Int32
        Dim lHeightControl As Int32
        Dim iLoc As Int32
        Dim s As String
        Dim lWidthLine As Int32

        If msCaption.Length > 0 Then
            For Each sLine As String In Split(msCaption, "<cr>")
                iLoc = sLine.IndexOf("&"c)
                If iLoc >= 0 Then
                    s = sLine.Substring(0, iLoc) & sLine.Substring(iLoc + 1)
                Else
                    s = sLine
                End If
                StringSize(s, lWidthLine, lHeightControl)
                If lWidthLine > lWidthControl Then lWidthControl = lWidthLine
            Next
            lWidthControl = lWidthControl + 4
        End If
        Return lWidthControl
    End Function
    ''' <summary>
    ''' Sunken look: dark left and top edges, light right and bottom edges. Highlight frames start
    ''' two pixels in and each one steps one pixel further inward. For a 40 by 20 client area with
    ''' HighlightWidth 2, they are (2,2)-(37,17) and (3,3)-(36,16).
    ''' </summary>
    Private Sub ButtonDrawDown()
        On Error Resume Next
        Dim lX1, lY1, lX2, lY2 As Int32
        Dim colorx As Color
        Dim mlWidth As Int32
        lX1 = 0
        lY1 = 0
        lX2 = Me.ClientRectangle.Width - 1
        lY2 = Me.ClientRectangle.Height - 1
        colorx = SystemColors.ControlDark
        DrawLine(lX1, lY1, lX1, lY2, colorx)
        DrawLine(lX1, lY1, lX2, lY1, colorx)
        colorx = SystemColors.ControlLightLight
        DrawLine(lX2, lY1, lX2, lY2, colorx)
        DrawLine(lX1, lY2, lX2 + 1, lY2, colorx)
        If mlHighlightWidth > 0 Then
            lX1 = lX1 + 1
            lY1 = lY1 + 1
            lX2 = lX2 - 1
            lY2 = lY2 - 1
            For mlWidth = 1 To mlHighlightWidth
                lX1 = lX1 + 1
                lY1 = lY1 + 1
                lX2 = lX2 - 1
                lY2 = lY2 - 1
                DrawRectNoFill(lX1, lY1, lX2, lY2, mHighlightColor)
            Next
        End If
        DrawText()
    End Sub
    ''' <summary>
    ''' Raised look: the same geometry as ButtonDrawDown with the light and dark edge colours
    ''' swapped.
    ''' </summary>
    Private Sub ButtonDrawUp()
        On Error Resume Next
        Dim lX1, lY1, lX2, lY2 As Int32
        Dim colorx As Color
        Dim mlWidth As Int32
        lX1 = 0
        lY1 = 0
        lX2 = Me.ClientRectangle.Width - 1
        lY2 = Me.ClientRectangle.Height - 1
        colorx = SystemColors.ControlLightLight
        DrawLine(lX1, lY1, lX1, lY2, colorx)
        DrawLine(lX1, lY1, lX2, lY1, colorx)
        colorx = SystemColors.ControlDark
        DrawLine(lX2, lY1, lX2, lY2, colorx)
        DrawLine(lX1, lY2, lX2 + 1, lY2, colorx)
        If mlHighlightWidth > 0 Then
            lX1 = lX1 + 1
            lY1 = lY1 + 1
            lX2 = lX2 - 1
            lY2 = lY2 - 1
            For mlWidth = 1 To mlHighlightWidth
                lX1 = lX1 + 1
                lY1 = lY1 + 1
                lX2 = lX2 - 1
                lY2 = lY2 - 1
                DrawRectNoFill(lX1, lY1, lX2, lY2, mHighlightColor)
            Next
        End If
        DrawText()
    End Sub
    Private Sub DrawText()
        On Error Resume Next
        Dim lX, lY As Int32
        Dim lWidthControl As Int32
        Dim lHeightControl As Int32
        Dim lHeightLine As Int32
        Dim sCap As String = ""
        Dim sLine As String = ""
        Dim sLead As String = ""
        Dim sMnem As String = ""
        Dim sTrail As String = ""
        Dim iLoc As Int32
        Dim sCaption() As String = Nothing
        Dim lCaption As Int32
        Dim lCaptions As Int32

        If msCaption.Length <= 0 Then Exit Sub
        sCaption = Split(msCaption, "<cr>")
        lCaption = UBound(sCaption)
        lCaptions = lCaption + 1

        ' Measures the whole caption, markers included, only to get one line height, which then
        ' spaces every line.
        StringSize(msCaption, lWidthControl, lHeightLine)
        ' Centres the block of lines vertically. With a 30-pixel client height and two 13-pixel
        ' lines, lY starts at (30 - 26) \ 2 = 2.
        lY = (Me.ClientRectangle.Height - (lHeightLine * lCaptions)) \ 2
        For lCaption = 0 To UBound(sCaption)
            sLine = sCaption(lCaption)
            ' Empty lines draw nothing but still advance lY, so "A<cr><cr>B" leaves a blank row
            ' between A and B.
            If sLine.Length > 0 Then
                If Me.Enabled = True Then
                    Me.ForeColor = SystemColors.ControlText
                Else
                    Me.ForeColor = SystemColors.GrayText
                End If
                iLoc = sLine.IndexOf("&"c)
                If iLoc < 0 Then
                    ' LeftTop and RightBottom keep a two-pixel margin from their side; any other
                    ' alignment value centres the line.
                    If mlAlignment = enumrbButtonThin_Alignment.LeftTop Then
                        lX = 2
                    ElseIf mlAlignment = enumrbButtonThin_Alignment.RightBottom Then
                        StringSize(sLine, lWidthControl, lHeightControl)
                        lX = Me.ClientRectangle.Width - lWidthControl - 2
                    Else
                        StringSize(sLine, lWidthControl, lHeightControl)
                        lX = (Me.ClientRectangle.Width - lWidthControl) \ 2
                    End If
                    PrintString(sLine, lX, lY)
                Else
                    ' For "&Save" this gives sLead "", sMnem "S" and sTrail "ave", and the printed
                    ' text is "Save".
                    sLead = sLine.Substring(0, iLoc)        'BEFORE the mnemonic
                    sMnem = sLine.Substring(iLoc + 1, 1)    'THE mnemonic
                    If sLine.Length > iLoc + 2 Then 'AFTER the mnemonic
                        sTrail = sLine.Substring(iLoc + 2)
                    Else
                        sTrail = ""
                    End If
                    sLine = sLead & sMnem & sTrail  'strip off the &
                    sLead = sLead & sMnem           'incl mnemonic char
                    StringSize(sLine, lWidthControl, lHeightControl)
                    If mlAlignment = enumrbButtonThin_Alignment.LeftTop Then
                        lX = 2
                    ElseIf mlAlignment = enumrbButtonThin_Alignment.RightBottom Then
                        lX = Me.ClientRectangle.Width - lWidthControl - 2
                    Else
                        lX = (Me.ClientRectangle.Width - lWidthControl) \ 2
                    End If
                    PrintString(sLine, lX, lY)
                    ' The underline starts at the width of the text up to and including the
                    ' mnemonic minus the mnemonic's own width. It spans the mnemonic's width on
                    ' the last pixel row of the line.
                    StringSize(sLead, lWidthControl, lHeightControl)
                    lX = lX + lWidthControl
                    StringSize(sMnem, lWidthControl, lHeightControl)
                    lX = lX - lWidthControl
                    DrawLine(lX, lY + lHeightControl - 1, lX + lWidthControl, lY + lHeightControl - 1, Me.ForeColor)
                End If
            End If
            lY = lY + lHeightLine
        Next lCaption
    End Sub
    ''' <summary>
    ''' Reports whether sNewCaption would fit. Each trimmed line must be narrower than the client
    ''' width and the running height must stay below the client height, so an exact fit counts as
    ''' not fitting. An empty caption returns True.
    ''' </summary>
    Public Function CanDrawText(ByVal sNewCaption As String) As Boolean
        On Error Resume Next
        Dim lWidthControl As Int32
        Dim lHeightControl As Int32
        Dim lHeightTotal As Int32
        Dim iLoc As Int32 = -1
        Dim sLine As String = ""
        Dim sCaption() As String
        Dim lCaption As Int32
        Dim lCaptions As Int32

        CanDrawText = True
        If sNewCaption.Length > 0 Then
            sCaption = Split(sNewCaption, "<cr>")
            lCaption = UBound(sCaption)
            lCaptions = lCaption + 1
            lHeightTotal = 0
            For lCaption = 0 To UBound(sCaption)
                sLine = sCaption(lCaption).Trim
                If sLine.Length > 0 Then
                    ' iLoc starts at -1 and keeps its index once an "&" is found, so only the
                    ' first "&" in the whole caption is removed before measuring, not one per
                    ' line.
                    If iLoc < 0 Then
                        iLoc = sLine.IndexOf("&"c)
                        If iLoc >= 0 Then
                            sLine = sLine.Substring(0, iLoc) & sLine.Substring(iLoc + 1)
                            sLine = sLine.Trim
                        End If
                    End If
                    StringSize(sLine, lWidthControl, lHeightControl)
                    If lWidthControl >= Me.ClientRectangle.Width Then
                        CanDrawText = False
                        Exit For
                    End If
                End If
                ' A blank line is not measured and adds the height of the last measured line, or 0
                ' if none has been measured yet. With 13-pixel lines and a 30-pixel client height,
                ' the third line brings the total to 39 and the result is False.
                lHeightTotal += lHeightControl
                If lHeightTotal >= Me.ClientRectangle.Height Then
                    CanDrawText = False
                    Exit For
                End If
            Next lCaption
        End If
    End Function
    Private Sub rbButtonThin_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Click
        On Error Resume Next
        ' Click is re-raised only while the control is enabled; the mouse events below are
        ' re-raised regardless.
        If Me.Enabled = True Then RaiseEvent Click(Me, eventArgs)
    End Sub
    Private Sub rbButtonThin_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles MyBase.MouseDown
        On Error Resume Next
        ' Starts press tracking; the sunken redraw happens only when the control is enabled.
        mbButtonDown = True
        mbMouseMove = True
        If Me.Enabled = True Then RefreshMe(True)
        RaiseEvent MouseDown(Me, eventArgs)
    End Sub
    Private Sub rbButtonThin_MouseMove(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles MyBase.MouseMove
        On Error Resume Next
        Dim lX As Int32 = eventArgs.X
        Dim lY As Int32 = eventArgs.Y
        ' While the button is held, leaving the client rectangle pops it up and coming back
        ' presses it again. A redraw happens only when the state actually changes.
        If mbMouseMove = True Then
            If lX < 0 OrElse lY < 0 OrElse lX >= Me.ClientRectangle.Width OrElse lY >= Me.ClientRectangle.Height Then
                If mbButtonDown = True Then
                    mbButtonDown = False
                    If Me.Enabled = True Then RefreshMe(True)
                End If
            Else
                If mbButtonDown = False Then
                    mbButtonDown = True
                    If Me.Enabled = True Then RefreshMe(True)
                End If
            End If
        End If
        RaiseEvent MouseMove(Me, eventArgs)
    End Sub
    Private Sub rbButtonThin_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles MyBase.MouseUp
        On Error Resume Next
        ' Ends tracking and redraws the raised frame even when the control is disabled.
        mbButtonDown = False
        mbMouseMove = False
        RefreshMe(True)
        RaiseEvent MouseUp(Me, eventArgs)
    End Sub
    Private Sub rbButtonThin_Paint(ByVal eventSender As Object, ByVal eventArgs As PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next
        ' The first Paint event enables all later drawing through RefreshMe and myPaint.
        mbOKtoPaint = True
        mbOKtoRefresh = True
        myPaint()
    End Sub
    Private Sub myPaint()
        On Error Resume Next
        If mbOKtoPaint = True Then
            If mbButtonDown = True Then
                ButtonDrawDown()
            Else
                ButtonDrawUp()
            End If
        End If
    End Sub
End Class
End Namespace
