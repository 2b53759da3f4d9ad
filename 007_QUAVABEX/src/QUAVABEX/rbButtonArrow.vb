' Draws a small arrow or close-cross button by hand with rbControlBase's DrawLine and
' DrawRectFilled, and tracks the mouse to show it pressed or raised. Every repaint goes through
' myPaint, which draws the border and face in DrawBorder and then the glyph routine chosen by
' ArrowDirection. Nothing is drawn until the first Paint event sets mbOKtoPaint and mbOKtoRefresh,
' so property changes made before then only store their values. The mouse handlers keep
' mbButtonDown current and re-raise the mouse and click events to the owner.
Imports System.Drawing.Color
Imports System.Drawing
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic

Namespace QUAVABEX
	Public Class rbButtonArrow

		Inherits rbControlBase

#Region "enums"

		Public Enum rbBtnArrowDirection
			rbBtnArrowDirection_Down
			rbBtnArrowDirection_Up
			rbBtnArrowDirection_Left
			rbBtnArrowDirection_Right
			rbBtnArrowDirection_Close
		End Enum

#End Region

#Region "events"

		Public Event Click(ByVal Sender As Object, ByVal e As System.EventArgs)
		Public Event MouseDown(ByVal Sender As Object, ByVal e As MouseEventArgs)
		Public Event MouseMove(ByVal Sender As Object, ByVal e As MouseEventArgs)
		Public Event MouseUp(ByVal Sender As Object, ByVal e As MouseEventArgs)

#End Region

#Region "local variables"

		''' <summary>
		''' mbButtonDown selects the pressed look and the one-pixel glyph offset. mbMouseMove is
		''' true only between MouseDown and MouseUp, while a press is being tracked.
		''' </summary>
		Dim mbButtonDown As Boolean
		Dim mbMouseMove As Boolean

		Dim mbOKtoPaint As Boolean
		Dim mbOKtoRefresh As Boolean

		Dim mbBorderIsRegular As Boolean = False
		''' <summary>
		''' Caps the arrow's base length in pixels. Zero or less means no cap, so the size follows
		''' the client area.
		''' </summary>
		Dim mlMaxArrowWidth As Integer = 0

		Dim mArrowDirection As rbBtnArrowDirection = rbBtnArrowDirection.rbBtnArrowDirection_Down

#End Region

#Region "properties"

		Public Property BorderIsRegular() As Boolean
			Get
				BorderIsRegular = mbBorderIsRegular
			End Get
			Set(ByVal bValue As Boolean)
				On Error Resume Next

				If mbBorderIsRegular <> bValue Then
					mbBorderIsRegular = bValue
					' The style switches the border between one ring and two, and the graphics are
					' cleared before the repaint.
					ClearGraphics()
					RefreshMe(False)
				End If
			End Set
		End Property

		Public Property ArrowDirection() As rbBtnArrowDirection
			Get
				ArrowDirection = mArrowDirection
			End Get

			Set(ByVal vNewValue As rbBtnArrowDirection)
				If mArrowDirection <> vNewValue Then
					mArrowDirection = vNewValue
					RefreshMe(False)
				End If
			End Set
		End Property

		Public Property MaxArrowWidth() As Integer
			Get
				MaxArrowWidth = mlMaxArrowWidth
			End Get

			Set(ByVal vNewValue As Integer)
				If mlMaxArrowWidth <> vNewValue Then
					mlMaxArrowWidth = vNewValue
					RefreshMe(False)
				End If
			End Set
		End Property

#End Region

#Region "public routines"

		''' <summary>
		''' Repaints over the current drawing. Unlike Refresh, it does not call ClearGraphics first.
		''' </summary>
		Public Sub Clear()
			On Error Resume Next

			'just call refreshme()
			RefreshMe(False)
		End Sub

		Public Overrides Sub Refresh()

			RefreshMe(True)
		End Sub
		Public Sub RefreshMe(ByVal bClearFirst As Boolean)

			On Error Resume Next

			If mbOKtoRefresh Then
				If bClearFirst Then ClearGraphics()
				myPaint()
			End If
		End Sub

#End Region

#Region "event handling"

		Private Sub rbButtonArrow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Click
			On Error Resume Next

			' Clicks on a disabled button are not passed on, though the mouse events below still
			' are.
			If Enabled Then
				RaiseEvent Click(Me, eventArgs)
			End If
		End Sub
		Private Sub rbButtonArrow_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
			On Error Resume Next

			mbButtonDown = True
			mbMouseMove = True

			If Enabled Then
				RefreshMe(False)
			End If

			RaiseEvent MouseDown(Me, eventArgs)

		End Sub
		Private Sub rbButtonArrow_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
			On Error Resume Next

			Dim iXpos As Integer
			Dim iYpos As Integer

			iXpos = eventArgs.X
			iYpos = eventArgs.Y

			' While a press is tracked, leaving the client area shows the button raised and coming
			' back shows it pressed. A repaint happens only when that state flips.
			If mbMouseMove Then

				If (iXpos >= 0) AndAlso (iYpos >= 0) _
				  AndAlso (iXpos < Me.ClientRectangle.Width) _
				  AndAlso (iYpos < Me.ClientRectangle.Height) Then

					If Not mbButtonDown Then
						mbButtonDown = True
						If Enabled Then
							RefreshMe(False)
						End If
					End If

				ElseIf mbButtonDown Then
					mbButtonDown = False
					If Enabled Then
						RefreshMe(False)
					End If
				End If
			End If

			RaiseEvent MouseMove(Me, eventArgs)
		End Sub
		Private Sub rbButtonArrow_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
			On Error Resume Next

			mbButtonDown = False
			mbMouseMove = False

			' Repaints whether or not the button is enabled, restoring the raised look.
			RefreshMe(False)

			RaiseEvent MouseUp(Me, eventArgs)
		End Sub
		Private Sub rbButtonArrow_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

			On Error Resume Next

			mbOKtoPaint = True
			mbOKtoRefresh = True

			myPaint()
		End Sub

#End Region

#Region "private routines"
		Private Sub myPaint()

			On Error Resume Next
			If Not mbOKtoPaint Then Exit Sub

			DrawBorder()

			Select Case mArrowDirection

				Case rbBtnArrowDirection.rbBtnArrowDirection_Down, rbBtnArrowDirection.rbBtnArrowDirection_Up
					DrawArrow_DownOrUp()

				Case rbBtnArrowDirection.rbBtnArrowDirection_Left, rbBtnArrowDirection.rbBtnArrowDirection_Right
					DrawArrow_LeftOrRight()

				Case rbBtnArrowDirection.rbBtnArrowDirection_Close
					DrawArrow_Close()
			End Select

		End Sub

		Private Sub DrawArrow_DownOrUp()

			On Error Resume Next

			Dim iX1 As Integer
			Dim iX2 As Integer
			Dim iY1 As Integer
			Dim iY2 As Integer
			Dim iY3 As Integer
			Dim iTemp As Integer
			Dim iWidth As Integer
			Dim iHeight As Integer
			Dim iDrawHeight As Integer


			'get the bounding rectangle to figure out arrow size
			iHeight = Me.ClientRectangle.Height
			iTemp = Me.ClientRectangle.Width


			' Here iDrawHeight is the horizontal base of the triangle and iWidth its row count.
			' iY1 and iY3 are x values and iX1 is the row's y. The base is the client width less
			' 8, capped by MaxArrowWidth and made odd so the tip is one pixel.
			iDrawHeight = iTemp - 8
			If mlMaxArrowWidth > 0 Then
				If iDrawHeight > mlMaxArrowWidth Then iDrawHeight = mlMaxArrowWidth
			End If
			If ((iDrawHeight Mod 2) = 0) Then iDrawHeight = iDrawHeight - 1


			iWidth = ((iDrawHeight + 1) \ 2)
			' If the rows do not fit in the height less 8, the row count is cut to that and made
			' odd, and the base is recomputed as rows*2-1. For a height of 12, 6 rows become 3 and
			' the base becomes 5.
			If iWidth > (iHeight - 8) Then
				iWidth = iHeight - 8
				If ((iWidth Mod 2) = 0) Then iWidth = iWidth - 1
				iDrawHeight = iWidth * 2 - 1
			End If

			' For a 20 by 20 client with no cap: base 11, 6 rows, iY1 4, iY2 7, iY3 15, iX2 12.
			' Down draws rows 7 to 12, the first from x 4 to 15, and each later row is one pixel
			' shorter at both ends. Up starts the wide row at y 12. When pressed, everything moves
			' one pixel right and down.
			iY1 = (iTemp - iDrawHeight) \ 2
			iY2 = (iHeight - iWidth) \ 2
			If mbButtonDown Then
				iY1 = iY1 + 1
				iY2 = iY2 + 1
			End If

			iY3 = iY1 + iDrawHeight
			iX2 = iY2 + iWidth - 1

			If mArrowDirection = rbBtnArrowDirection.rbBtnArrowDirection_Down Then
				For iX1 = iY2 To iX2
					DrawLine(iY1, iX1, iY3, iX1, SystemColors.ControlText)
					iY1 = iY1 + 1
					iY3 = iY3 - 1
				Next
			ElseIf mArrowDirection = rbBtnArrowDirection.rbBtnArrowDirection_Up Then
				For iX1 = iX2 To iY2 Step -1
					DrawLine(iY1, iX1, iY3, iX1, SystemColors.ControlText)
					iY1 = iY1 + 1
					iY3 = iY3 - 1
				Next
			End If


		End Sub

		Private Sub DrawArrow_LeftOrRight()

			On Error Resume Next

			Dim iX1 As Integer
			Dim iX2 As Integer
			Dim iY1 As Integer
			Dim iY2 As Integer
			Dim iY3 As Integer
			Dim iTemp As Integer
			Dim iWidth As Integer
			Dim iHeight As Integer
			Dim iDrawWidth As Integer

			'get the bounding rectangle to figure out arrow size
			iHeight = Me.ClientRectangle.Height
			iWidth = Me.ClientRectangle.Width


			' Mirrors DrawArrow_DownOrUp with the axes swapped: iDrawWidth is the vertical span
			' and iTemp the column count, clamped to the width less 8. At 20 by 20 the columns run
			' from x 7 to 12 and the widest spans y 4 to 15. Right draws that widest column at x 7
			' and Left draws it at x 12.
			iDrawWidth = iHeight - 8
			If mlMaxArrowWidth > 0 Then
				If iDrawWidth > mlMaxArrowWidth Then iDrawWidth = mlMaxArrowWidth
			End If
			If ((iDrawWidth Mod 2) = 0) Then iDrawWidth = iDrawWidth - 1


			iTemp = ((iDrawWidth + 1) \ 2)
			If iTemp > (iWidth - 8) Then
				iTemp = iWidth - 8
				If ((iTemp Mod 2) = 0) Then iTemp = iTemp - 1
				iDrawWidth = iTemp * 2 - 1
			End If

			iY1 = (iWidth - iTemp) \ 2
			iY2 = (iHeight - iDrawWidth) \ 2

			If mbButtonDown Then
				iY1 = iY1 + 1
				iY2 = iY2 + 1
			End If

			iY3 = iY1 + iTemp - 1
			iX2 = iY2 + iDrawWidth


			If mArrowDirection = rbBtnArrowDirection.rbBtnArrowDirection_Right Then
				For iX1 = iY1 To iY3
					DrawLine(iX1, iY2, iX1, iX2, SystemColors.ControlText)
					iY2 = iY2 + 1
					iX2 = iX2 - 1
				Next
			ElseIf mArrowDirection = rbBtnArrowDirection.rbBtnArrowDirection_Left Then
				For iX1 = iY3 To iY1 Step -1
					DrawLine(iX1, iY2, iX1, iX2, SystemColors.ControlText)
					iY2 = iY2 + 1
					iX2 = iX2 - 1
				Next
			End If

		End Sub
		Private Sub DrawArrow_Close()

			On Error Resume Next

			Dim iX As Integer
			Dim iX1 As Integer
			Dim iX2 As Integer
			Dim iY1 As Integer
			Dim iY2 As Integer

			'get the bounding rectangle to figure out arrow size
			iX2 = Me.ClientRectangle.Width - 1
			' Only the client width is used for both axes, so the cross assumes a square button.
			' Pressing shifts both of its ends one pixel right and down.
			If mbButtonDown Then
				iY1 = 4
				iX1 = iY1
				iY2 = iX2 - 2
				iX = iY2
			Else
				iY1 = 3
				iX1 = iY1
				iY2 = iX2 - 3
				iX = iY2
			End If

			' Each diagonal is three lines thick, a main line and two lines one pixel off it. At
			' width 16 the first diagonal runs from (3,3) to (12,12).
			DrawLine(iY1, iX1, iY2, iX, SystemColors.ControlText)
			DrawLine(iY1 + 1, iX1, iY2, iX - 1, SystemColors.ControlText)
			DrawLine(iY1, iX1 + 1, iY2 - 1, iX, SystemColors.ControlText)

			' The variables are reused for the opposite diagonal, which at width 16 runs from
			' (11,3) to (2,12).
			iX = iY2
			iY2 = iY1 - 1
			iY1 = iX - 1
			DrawLine(iY1, iX1, iY2, iX, SystemColors.ControlText)
			DrawLine(iY1 - 1, iX1, iY2, iX - 1, SystemColors.ControlText)
			DrawLine(iY1, iX1 + 1, iY2 + 1, iX, SystemColors.ControlText)

		End Sub
		Private Sub DrawBorder()

			On Error Resume Next

			Dim iX1 As Integer
			Dim iX2 As Integer
			Dim iY1 As Integer
			Dim iY2 As Integer
			Dim clrTopLeft As Drawing.Color
			Dim clrTopLeft2 As Drawing.Color
			Dim clrBottomRight As Drawing.Color
			Dim clrBottomRight2 As Drawing.Color
			Dim clrFace As Drawing.Color = SystemColors.Control
			Dim clrShadow As Drawing.Color = SystemColors.ControlDark
			Dim clrHilight As Drawing.Color = SystemColors.ControlLightLight
			Dim clrDarkShadow As Drawing.Color = SystemColors.WindowFrame

			' Pressed plain borders swap highlight and shadow to look sunken. The inner-ring
			' colors are set and used only when mbBorderIsRegular is true.
			If mbButtonDown Then
				If mbBorderIsRegular Then
					clrTopLeft = clrShadow
					clrTopLeft2 = clrFace
					clrBottomRight = clrFace
					clrBottomRight2 = clrShadow
				Else
					clrTopLeft = clrShadow
					clrBottomRight2 = clrHilight
				End If
			Else
				If mbBorderIsRegular Then
					clrTopLeft = clrHilight
					clrTopLeft2 = clrFace
					clrBottomRight = clrShadow
					clrBottomRight2 = clrDarkShadow
				Else
					clrTopLeft = clrHilight
					clrBottomRight2 = clrShadow
				End If
			End If

			' Despite their names, iY2 holds the right x and iX2 the bottom y, so the four calls
			' trace the top, left, bottom and right edges.
			iX1 = 0
			iY1 = 0
			iY2 = Me.ClientRectangle.Width - 1
			iX2 = Me.ClientRectangle.Height - 1
			DrawLine(iX1, iY1, iY2, iY1, clrTopLeft)
			DrawLine(iX1, iY1, iX1, iX2, clrTopLeft)
			DrawLine(iX1, iX2, iY2, iX2, clrBottomRight2)
			DrawLine(iY2, iY1, iY2, iX2 + 1, clrBottomRight2)

			If mbBorderIsRegular Then
				iX1 = iX1 + 1
				iY1 = iY1 + 1
				iY2 = iY2 - 1
				iX2 = iX2 - 1
				DrawLine(iX1, iY1, iY2, iY1, clrTopLeft2)
				DrawLine(iX1, iY1, iX1, iX2, clrTopLeft2)
				DrawLine(iX1, iX2, iY2, iX2, clrBottomRight)
				DrawLine(iY2, iY1, iY2, iX2 + 1, clrBottomRight)
			End If

			' The face fill is inset past one ring, or past two when the border is regular, and
			' covers the glyph from the previous paint.
			iX1 = iX1 + 1
			iY1 = iY1 + 1
			iY2 = iY2 - 1
			iX2 = iX2 - 1
			DrawRectFilled(iX1, iY1, iY2, iX2, clrFace)

		End Sub
#End Region

	End Class
End Namespace
