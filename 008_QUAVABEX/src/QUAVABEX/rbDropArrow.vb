' Draws a small button face carrying a down, up, left or right triangle or a close cross, painting
' each pixel itself through DrawLine and DrawRectFilled. myPaint draws the border and fill first,
' then picks the glyph routine from ArrowDirection. Property setters and Refresh all go through
' RefreshMe, which paints only after the first Paint event has set mbOKtoRefresh and mbOKtoPaint,
' so changes made before the control is first painted draw nothing. IsDown gives a pressed look by
' changing border colors and moving the glyph one pixel down and right. A mouse press raises Click
' at once.
Option Strict On
Option Explicit On

Imports OcxHelpers

Namespace QUAVABEX
<System.Drawing.ToolboxBitmap(GetType(rbDropArrow), "rbDropArrow.ToolboxBitmap")>
Public Class rbDropArrow
    Inherits rbControlBase
    Public Event Click(ByVal Sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Only the IsDown property changes this; the mouse handler does not, so the pressed look is up
    ''' to the caller.
    ''' </summary>
    Private mbIsDown As Boolean
    ''' <summary>
    ''' A thin border is one ring of lines; otherwise DrawBorder adds a second, inner ring.
    ''' </summary>
    Private mbBorderIsThin As Boolean = False
    Private mArrowDirection As rbArrowDirection = rbArrowDirection.rbArrowDirection_Down
    ''' <summary>
    ''' Zero means no cap; otherwise it caps the glyph's long side (width for up and down, height
    ''' for left and right) before that side is made odd.
    ''' </summary>
    Private mlMaxArrowWidth As Integer = 0
    ''' <summary>
    ''' Both flags stay False until the first Paint event, which keeps RefreshMe and myPaint from
    ''' drawing earlier.
    ''' </summary>
    Private mbOKtoPaint As Boolean
    Private mbOKtoRefresh As Boolean
    Public Enum rbArrowDirection
        rbArrowDirection_Down = 0
        rbArrowDirection_Up = 1
        rbArrowDirection_Left = 2
        rbArrowDirection_Right = 3
        rbArrowDirection_Close = 4
    End Enum

    Public Property ArrowDirection() As rbArrowDirection
        Get
            ArrowDirection = mArrowDirection
        End Get
        Set(ByVal Value As rbArrowDirection)
            ' Each setter repaints only when the value actually changes.
            If mArrowDirection <> Value Then
                mArrowDirection = Value
                Call RefreshMe()
            End If
        End Set
    End Property
    Public Property MaxArrowWidth() As Integer
        Get
            MaxArrowWidth = mlMaxArrowWidth
        End Get
        Set(ByVal Value As Integer)
            If mlMaxArrowWidth <> Value Then
                mlMaxArrowWidth = Value
                Call RefreshMe()
            End If
        End Set
    End Property
    Public Property IsDown() As Boolean
        Get
            IsDown = mbIsDown
        End Get
        Set(ByVal Value As Boolean)
            If mbIsDown <> Value Then
                mbIsDown = Value
                Call RefreshMe()
            End If
        End Set
    End Property
    Public Property BorderIsThin() As Boolean
        Get
            BorderIsThin = mbBorderIsThin
        End Get
        Set(ByVal Value As Boolean)
            If mbBorderIsThin <> Value Then
                mbBorderIsThin = Value
                Call RefreshMe()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Draws nothing new of its own; it repaints the current state through RefreshMe.
    ''' </summary>
    Public Overloads Sub Clear()
        On Error Resume Next

        Call RefreshMe()

    End Sub
    Private Sub rbDropArrow_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        On Error Resume Next

        ' Fires on any button press, before release, with the MouseEventArgs passed on as the
        ' EventArgs.
        RaiseEvent Click(Me, eventArgs)

    End Sub
    ''' <summary>
    ''' Does not call the base Refresh; it repaints directly through RefreshMe.
    ''' </summary>
    Public Overrides Sub Refresh()
        On Error Resume Next

        Call RefreshMe()
    End Sub
    Private Sub RefreshMe()
        On Error Resume Next

        If mbOKtoRefresh Then Call myPaint()

    End Sub


    Private Sub DrawArrow_DownOrUp()
        On Error Resume Next

        Dim lrow As Integer
        Dim lcol1 As Integer
        Dim lcol2 As Integer
        Dim lrow1 As Integer
        Dim lrow2 As Integer
        Dim lTotalWidth As Integer
        Dim lTotalHeight As Integer
        Dim lArrowWidth As Integer
        Dim lArrowHeight As Integer

        lTotalHeight = Me.ClientRectangle.Height
        lTotalWidth = Me.ClientRectangle.Width
        ' Leaves 4 pixels each side, then forces the width odd so the tip row is one pixel and the
        ' height is half the width, rounded up.
        lArrowWidth = lTotalWidth - 8
        If mlMaxArrowWidth > 0 Then
            If lArrowWidth > mlMaxArrowWidth Then lArrowWidth = mlMaxArrowWidth
        End If
        If lArrowWidth Mod 2 = 0 Then lArrowWidth = lArrowWidth - 1
        lArrowHeight = (lArrowWidth + 1) \ 2
        ' If that height won't fit, height sets the size instead: a 40 by 14 control gives width
        ' 31 and height 16, above 6, so height becomes 6, then 5, and width 9.
        If lArrowHeight > (lTotalHeight - 8) Then
            lArrowHeight = lTotalHeight - 8
            If lArrowHeight Mod 2 = 0 Then lArrowHeight = lArrowHeight - 1
            lArrowWidth = (lArrowHeight * 2) - 1
        End If

        ' Centres the triangle: a 20 by 20 control gives width 11 and height 6, so columns start
        ' at 4 and rows at 7.
        lcol1 = (lTotalWidth - lArrowWidth) \ 2
        lrow1 = (lTotalHeight - lArrowHeight) \ 2
        If mbIsDown Then
            lcol1 = lcol1 + 1
            lrow1 = lrow1 + 1
        End If
        ' In that example the rows run 7 to 12, the first spanning columns 4 to 15 and each later
        ' row losing one pixel at both ends.
        lcol2 = lcol1 + lArrowWidth
        lrow2 = lrow1 + (lArrowHeight - 1)
        If mArrowDirection = rbArrowDirection.rbArrowDirection_Down Then
            For lrow = lrow1 To lrow2
                DrawLine(lcol1, lrow, lcol2, lrow, SystemColors.ControlText)
                lcol1 = lcol1 + 1
                lcol2 = lcol2 - 1
            Next lrow
        ElseIf mArrowDirection = rbArrowDirection.rbArrowDirection_Up Then
            ' The up arrow draws the same rows bottom to top, so the wide row lies at the bottom.
            For lrow = lrow2 To lrow1 Step -1
                DrawLine(lcol1, lrow, lcol2, lrow, SystemColors.ControlText)
                lcol1 = lcol1 + 1
                lcol2 = lcol2 - 1
            Next lrow
        End If

    End Sub
    Private Sub DrawArrow_LeftOrRight()
        On Error Resume Next

        Dim lcol As Integer
        Dim lcol1 As Integer
        Dim lcol2 As Integer
        Dim lrow1 As Integer
        Dim lrow2 As Integer
        Dim lTotalWidth As Integer
        Dim lTotalHeight As Integer
        Dim lArrowWidth As Integer
        Dim lArrowHeight As Integer

        lTotalHeight = Me.ClientRectangle.Height
        lTotalWidth = Me.ClientRectangle.Width
        ' Mirrors the up and down sizing with rows and columns swapped, so MaxArrowWidth here caps
        ' the height.
        lArrowHeight = lTotalHeight - 8
        If mlMaxArrowWidth > 0 Then
            If lArrowHeight > mlMaxArrowWidth Then lArrowHeight = mlMaxArrowWidth
        End If
        If lArrowHeight Mod 2 = 0 Then lArrowHeight = lArrowHeight - 1
        lArrowWidth = (lArrowHeight + 1) \ 2
        If lArrowWidth > (lTotalWidth - 8) Then
            lArrowWidth = lTotalWidth - 8
            If lArrowWidth Mod 2 = 0 Then lArrowWidth = lArrowWidth - 1
            lArrowHeight = (lArrowWidth * 2) - 1
        End If

        lcol1 = (lTotalWidth - lArrowWidth) \ 2
        lrow1 = (lTotalHeight - lArrowHeight) \ 2
        If mbIsDown Then
            lcol1 = lcol1 + 1
            lrow1 = lrow1 + 1
        End If
        lcol2 = lcol1 + (lArrowWidth - 1)
        lrow2 = lrow1 + lArrowHeight
        If mArrowDirection = rbArrowDirection.rbArrowDirection_Right Then
            ' Columns narrow by one pixel at top and bottom each step, so the right arrow's tip is
            ' the last column.
            For lcol = lcol1 To lcol2
                DrawLine(lcol, lrow1, lcol, lrow2, SystemColors.ControlText)
                lrow1 = lrow1 + 1
                lrow2 = lrow2 - 1
            Next lcol
        ElseIf mArrowDirection = rbArrowDirection.rbArrowDirection_Left Then
            For lcol = lcol2 To lcol1 Step -1
                DrawLine(lcol, lrow1, lcol, lrow2, SystemColors.ControlText)
                lrow1 = lrow1 + 1
                lrow2 = lrow2 - 1
            Next lcol
        End If

    End Sub
    Private Sub DrawArrow_Close()
        On Error Resume Next
        Dim lLimit As Integer
        Dim lCol1 As Integer
        Dim lCol2 As Integer
        Dim lrow1 As Integer
        Dim lrow2 As Integer
        Dim lTemp As Integer

        ' Both rows and columns come from the width alone, so the cross fills a square taken from
        ' the width.
        lLimit = Me.ClientRectangle.Width - 1
        ' Pressed, the cross is inset 4 and reaches 2 from the far edge; raised, it is inset 3 at
        ' both ends: a width of 16 gives 3 to 12 raised and 4 to 13 pressed.
        If mbIsDown Then
            lCol1 = 4
            lrow1 = lCol1
            lCol2 = lLimit - 2
            lrow2 = lCol2
        Else
            lCol1 = 3
            lrow1 = lCol1
            lCol2 = lLimit - 3
            lrow2 = lCol2
        End If
        DrawLine(lCol1, lrow1, lCol2, lrow2, SystemColors.ControlText)
        ' Two more lines, offset by one pixel either side of the diagonal, thicken the stroke to
        ' three pixels.
        DrawLine(lCol1 + 1, lrow1, lCol2, lrow2 - 1, SystemColors.ControlText)
        DrawLine(lCol1, lrow1 + 1, lCol2 - 1, lrow2, SystemColors.ControlText)

        ' Swaps the column ends to draw the other diagonal: with 3 to 12 it runs from column 11 on
        ' the top row to column 2 on the bottom row.
        lTemp = lCol2
        lCol2 = lCol1 - 1
        lCol1 = lTemp - 1
        DrawLine(lCol1, lrow1, lCol2, lrow2, SystemColors.ControlText)
        DrawLine(lCol1 - 1, lrow1, lCol2, lrow2 - 1, SystemColors.ControlText)
        DrawLine(lCol1, lrow1 + 1, lCol2 + 1, lrow2, SystemColors.ControlText)

    End Sub
    Private Sub DrawBorder()
        On Error Resume Next

        Dim lcol1 As Integer
        Dim lcol2 As Integer
        Dim lrow1 As Integer
        Dim lrow2 As Integer

        Dim lButtonFacesColor As Color = SystemColors.Control
        Dim lShadowColor As Color = SystemColors.ControlDark
        Dim lHighlightColor As Color = SystemColors.ControlLightLight
        Dim lBorderColor As Color = SystemColors.WindowFrame
        Dim lShadowBrushupperColor As Color
        Dim lInnerUpperColor As Color
        Dim lInnerLowerColor As Color
        Dim lShadowBrushlowerColor As Color

        ' Raised: highlight on top and left, frame and shadow on bottom and right; pressed: shadow
        ' outside, with the inner ring matching the face in thick mode, or highlight bottom-right
        ' in thin mode.
        If mbIsDown Then
            If mbBorderIsThin Then
                lShadowBrushupperColor = lShadowColor
                lShadowBrushlowerColor = lHighlightColor
            Else
                lShadowBrushupperColor = lShadowColor
                lInnerUpperColor = lButtonFacesColor
                lInnerLowerColor = lButtonFacesColor
                lShadowBrushlowerColor = lShadowColor
            End If
        Else
            If mbBorderIsThin Then
                lShadowBrushupperColor = lHighlightColor
                lShadowBrushlowerColor = lShadowColor
            Else
                lShadowBrushupperColor = lHighlightColor
                lInnerUpperColor = lButtonFacesColor
                lInnerLowerColor = lShadowColor
                lShadowBrushlowerColor = lBorderColor
            End If
        End If

        lcol1 = 0
        lrow1 = 0
        lcol2 = Me.ClientRectangle.Width - 1
        lrow2 = Me.ClientRectangle.Height - 1
        DrawLine(lcol1, lrow1, lcol2, lrow1, lShadowBrushupperColor)
        DrawLine(lcol1, lrow1, lcol1, lrow2, lShadowBrushupperColor)
        DrawLine(lcol1, lrow2, lcol2, lrow2, lShadowBrushlowerColor)
        ' The right edge line runs one pixel past the bottom row.
        DrawLine(lcol2, lrow1, lcol2, lrow2 + 1, lShadowBrushlowerColor)
        If Not mbBorderIsThin Then
            lcol1 = lcol1 + 1
            lrow1 = lrow1 + 1
            lcol2 = lcol2 - 1
            lrow2 = lrow2 - 1
            DrawLine(lcol1, lrow1, lcol2, lrow1, lInnerUpperColor)
            DrawLine(lcol1, lrow1, lcol1, lrow2, lInnerUpperColor)
            DrawLine(lcol1, lrow2, lcol2, lrow2, lInnerLowerColor)
            DrawLine(lcol2, lrow1, lcol2, lrow2 + 1, lInnerLowerColor)
        End If

        ' The fill sits one pixel inside the last ring drawn: from 1 with a thin border, from 2
        ' with a thick one.
        lcol1 = lcol1 + 1
        lrow1 = lrow1 + 1
        lcol2 = lcol2 - 1
        lrow2 = lrow2 - 1
        DrawRectFilled(lcol1, lrow1, lcol2, lrow2, lButtonFacesColor)

    End Sub


#Region "Needed to paint on OCX"
    Private Sub rbDropArrow_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next

        ' The first Paint event enables all later property-driven repaints.
        mbOKtoPaint = True
        mbOKtoRefresh = True
        Call myPaint()

    End Sub
    Private Sub myPaint()
        On Error Resume Next

        If Not mbOKtoPaint Then Exit Sub

        Call DrawBorder()

        ' Any other enum value draws the border and no glyph.
        Select Case mArrowDirection
            Case rbArrowDirection.rbArrowDirection_Down, rbArrowDirection.rbArrowDirection_Up
                Call DrawArrow_DownOrUp()
            Case rbArrowDirection.rbArrowDirection_Left, rbArrowDirection.rbArrowDirection_Right
                Call DrawArrow_LeftOrRight()
            Case rbArrowDirection.rbArrowDirection_Close
                Call DrawArrow_Close()
        End Select

    End Sub

#End Region

End Class
End Namespace
