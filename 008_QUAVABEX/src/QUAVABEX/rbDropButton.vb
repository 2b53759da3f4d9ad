' Draws a sunken text box with a raised drop-arrow button at its right edge and forwards
' mouse-down, Down-arrow key and text changes to the host as events. Drawing all happens in
' myPaint, which uses the inherited DrawLine, DrawRectFilled, StringSize and print helpers; the
' Paint, focus, Text and Clear paths each call it again. The focus flag set by the focus handlers
' decides the tile colours and whether a focus rectangle is drawn.
Imports System.Drawing
Imports System.Windows.Forms

Namespace QUAVABEX
Public Class rbDropButton
    Inherits rbControlBase


    Public Event Click(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event DownArrow(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event TextChange(ByVal Sender As Object, ByVal e As EventArgs)

    Private SText As String = ""

    ''' <summary>
    ''' Two integers and three strings of caller data that are only stored and reset by Clear;
    ''' drawing never reads them.
    ''' </summary>
    Private lItemData1 As Integer = 0
    Private lItemData2 As Integer = 0
    ''' <summary>
    ''' True between GotFocus and LostFocus; myPaint uses it to choose highlight colours and the
    ''' focus rectangle.
    ''' </summary>
    Private mbMyFocus As Boolean

    Private sStringData1 As String = ""
    Private sStringData2 As String = ""
    Private sStringData3 As String = ""

    ''' <summary>
    ''' Returns True only when the font was replaced; a point size of 4 or less means keep the
    ''' current size. For example, SetFont(3, True) on an 8pt regular font fails the size test,
    ''' passes the bold test, and builds an 8pt bold font. The new style is only Bold or Regular, so
    ''' other style flags are dropped.
    ''' </summary>
    Public Function SetFont(ByVal iPointSize As Single, ByVal bBold As Boolean, Optional ByVal bDoRefresh As Boolean = True) As Boolean


        On Error Resume Next

        SetFont = False

        If (iPointSize > 4) AndAlso (Me.Font.Size <> iPointSize) Then
            SetFont = True
        ElseIf (Me.Font.Bold <> bBold) Then
            SetFont = True
        End If
        If (SetFont) Then
            If (iPointSize <= 4) Then iPointSize = Me.Font.Size
            If bBold = True Then
                Me.Font = New Font(Me.Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, 0)
            Else
                Me.Font = New Font(Me.Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, 0)
            End If
        End If

        If (SetFont) Then

            If (bDoRefresh) Then
                RefreshMe()
            End If

        End If

    End Function

    ''' <summary>
    ''' The setter repaints and raises TextChange, with Nothing as its event data, only when the
    ''' value differs, so setting the same text twice raises the event once.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Text = SText
        End Get
        Set(ByVal value As String)

            On Error Resume Next

            If (SText <> value) Then
                SText = value
                myPaint()
                RaiseEvent TextChange(Me, Nothing)
            End If

        End Set
    End Property

    Public Property ItemData1() As Integer
        Get
            ItemData1 = lItemData1
        End Get
        Set(ByVal Value As Integer)
            lItemData1 = Value
        End Set
    End Property

    Public Property ItemData2() As Integer
        Get
            ItemData2 = lItemData2
        End Get
        Set(ByVal Value As Integer)
            lItemData2 = Value
        End Set
    End Property

    Public Property StringData1() As String
        Get
            StringData1 = sStringData1
        End Get
        Set(ByVal value As String)
            sStringData1 = value
        End Set
    End Property

    Public Property StringData2() As String
        Get
            StringData2 = sStringData2
        End Get
        Set(ByVal value As String)
            sStringData2 = value
        End Set
    End Property

    Public Property StringData3() As String
        Get
            StringData3 = sStringData3
        End Get
        Set(ByVal Value As String)
            sStringData3 = Value
        End Set
    End Property

    Public Sub RefreshMe()

        On Error Resume Next

        myPaint()

    End Sub

    ''' <summary>
    ''' The caller data is reset silently; the repaint and TextChange happen only if there was text
    ''' to clear.
    ''' </summary>
    Public Sub Clear()

        On Error Resume Next

        lItemData1 = 0
        lItemData2 = 0
        sStringData1 = ""
        sStringData2 = ""
        sStringData3 = ""

        If (SText.Length > 0) Then
            SText = ""
            myPaint()
            RaiseEvent TextChange(Me, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Repainting right away on focus changes keeps the highlighted tile and focus rectangle in
    ''' step with mbMyFocus.
    ''' </summary>
    Private Sub rbDropButton_GotFocus(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus

        On Error Resume Next
        mbMyFocus = True
        myPaint()

    End Sub

    ''' <summary>
    ''' The KeyEventArgs is passed on as the event data, so a handler can read the key.
    ''' </summary>
    Private Sub rbDropButton_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        On Error Resume Next

        If eventArgs.KeyCode = Keys.Down Then
            RaiseEvent DownArrow(Me, eventArgs)
        End If

    End Sub

    Private Sub rbDropButton_LostFocus(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus

        On Error Resume Next
        mbMyFocus = False
        myPaint()

    End Sub

    ''' <summary>
    ''' Click is raised on mouse down, not on release, and carries the MouseEventArgs.
    ''' </summary>
    Private Sub rbDropButton_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        On Error Resume Next

        RaiseEvent Click(Me, eventArgs)

    End Sub

    ''' <summary>
    ''' The PaintEventArgs graphics is not used; myPaint draws through the inherited helpers.
    ''' </summary>
    Private Sub rbDropButton_Paint(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        myPaint()

    End Sub

    Private Sub myPaint()

        On Error Resume Next

        Dim lX As Integer
        Dim lY As Integer
        Dim lW As Integer
        Dim lH As Integer
        Dim lT As Integer
        Dim lL As Integer

        Dim lChan As Integer
        Dim lRow As Integer
        Dim lRowMax As Integer
        Dim sDisplay As String = ""
        Dim lStartY As Integer
        Dim lArrowStartX As Integer
        Dim lArrowHeight As Integer
        Dim lArrowTriH As Integer
        Dim lArrowTopY As Integer
        Dim lArrowBtmY As Integer
        Dim lArrowLeftX As Integer
        Dim lArrowFillLeft As Integer
        Dim lArrowValue As Integer

        ' draw outer raised box
        Dim cFace = SystemColors.ButtonFace
        Dim cShadow = SystemColors.ButtonShadow
        Dim cHilite = SystemColors.ButtonHighlight
        Dim cFrame = SystemColors.WindowFrame

        ' The arrow button is square, with sides 4 less than the client height, e.g. 16 for a
        ' 20-pixel-high control.
        lArrowHeight = Me.ClientRectangle.Height - 4
        lW = lArrowHeight

        lX = Me.ClientRectangle.Width - 1
        lY = Me.ClientRectangle.Height - 1

        ' draw outer rounded 3D
        DrawLine(0, 0, lX, 0, cShadow)      ' outer dark top
        DrawLine(0, 0, 0, lY, cShadow)      ' outer dark left
        DrawLine(0, lY, lX, lY, cHilite)      ' outer lite bottom
        DrawLine(lX, 0, lX, lY + 1, cHilite)      ' outer lite right

        DrawLine(1, 1, lX - 1, 1, cFrame)       ' inner frame top
        DrawLine(1, 1, 1, lY - 1, cFrame)       ' inner frame left
        DrawLine(1, lY - 1, lX - 1, lY - 1, cFace)      ' inner face bottom
        DrawLine(lX - 1, 1, lX - 1, lY, cFace)      ' inner face right

        ' Each ring of the button shrinks by one pixel on every side; for a 100x20 control the
        ' outer ring spans x 81..97, the inner one 82..96, and the face fills 83..95 with lT
        ' ending at 4.
        lT = 2
        lY = Me.ClientRectangle.Height - 3
        lX = Me.ClientRectangle.Width - 3
        lL = lX - lW

        ' draw outer 3D of button
        DrawLine(lL, lT, lX, lT, cFace)     ' outer raised button
        DrawLine(lL, lT, lL, lY, cFace)     ' outer raised button
        DrawLine(lL, lY, lX, lY, cFrame)    ' outer raised button
        DrawLine(lX, lT, lX, lY + 1, cFrame)    ' outer raised button
        lL = lL + 1
        lT = lT + 1
        lX = lX - 1
        lY = lY - 1

        ' draw inner 3D of button
        DrawLine(lL, lT, lX, lT, cHilite)       ' inner lite
        DrawLine(lL, lT, lL, lY, cHilite)       ' inner lite
        DrawLine(lL, lY, lX, lY, cShadow)   ' inner shadow
        DrawLine(lX, lT, lX, lY + 1, cShadow)   ' inner shadow
        lL = lL + 1
        lT = lT + 1
        lX = lX - 1
        lY = lY - 1

        ' fill in face
        DrawRectFilled(lL, lT, lX, lY, cFace)

        ' draw arrow ot button
        lArrowLeftX = 3
        lArrowFillLeft = 5
        ' Worked for 100x20: lArrowTopY = 16-4-3-3 = 6 (the arrow's top width), lArrowBtmY =
        ' 20-4-5-5 = 6, and lArrowValue = 6 \ 12 = 0, raised to 1 below.
        lArrowTopY = lArrowHeight - 4 - lArrowLeftX - lArrowLeftX
        ' Rounding an odd button size up to even happens after lArrowTopY is taken, so it shifts
        ' the arrow's left edge and the text widths but not the arrow width.
        If (lArrowHeight Mod 2) = 1 Then
            lArrowHeight = lArrowHeight + 1
        End If
        lArrowBtmY = Me.ClientRectangle.Height - 4 - lArrowFillLeft - lArrowFillLeft
        lArrowValue = lArrowTopY \ (lArrowBtmY + lArrowBtmY)
        If lArrowValue <= 0 Then lArrowValue = 1 ' only draw 1 if less than that

        lRowMax = lT + lArrowFillLeft
        lArrowTriH = lT + lArrowFillLeft + lArrowBtmY
        lArrowLeftX = lArrowLeftX + Me.ClientRectangle.Width - lArrowHeight
        lChan = 0
        ' Each row draws a line inset by lArrowValue more on both sides, giving a downward
        ' triangle; with the 100x20 numbers, rows 9, 10 and 11 span x 87..93, 88..92 and 89..91,
        ' then 3 < 3 fails and the loop stops.
        For lRow = lRowMax To lArrowTriH
            lArrowStartX = lChan * lArrowValue
            If (lArrowStartX < (lArrowTopY - lArrowStartX)) Then
                DrawLine(lArrowLeftX + lArrowStartX, lRow, lArrowLeftX + lArrowTopY - lArrowStartX, lRow, SystemColors.ControlText)
                lChan = lChan + 1
            Else
                Exit For ' finished
            End If
        Next lRow

        ' draw drop tile in center
        lL = 2
        lT = 2
        lW = Me.ClientRectangle.Width - 4 - lArrowHeight
        lH = Me.ClientRectangle.Height - 3
        ' With focus the text tile is filled with the system highlight colour, otherwise with the
        ' control's back colour.
        If (mbMyFocus) Then
            DrawLine(lL, lT, lW, lH, MyBase.BackColor)
            DrawRectFilled(lL + 1, lT + 1, lW - 1, lH - 1, SystemColors.Highlight)
        Else
            DrawRectFilled(lL, lT, lW, lH, MyBase.BackColor)
        End If
        lL = 4
        lT = 2
        ' Text must fit in lW - lL; for 100x20 that is 79 - 4 = 75 pixels.
        lW = Me.ClientRectangle.Width - lL - 1 - lArrowHeight
        lH = Me.ClientRectangle.Height - lT - 1

        sDisplay = SText.TrimEnd()
        If (sDisplay.Length > 0) Then
            StringSize(sDisplay, lX, lY)
            ' Trailing characters are removed one at a time and the text measured again, until the
            ' width in lX fits or the text is empty.
            Do While sDisplay.Length > 0 AndAlso lX > lW - lL
                sDisplay = sDisplay.Substring(0, sDisplay.Length - 1)
                StringSize(sDisplay, lX, lY)
            Loop
            lStartY = lL
            ' lArrowTriH and lArrowBtmY are reused here to take the measured size; the text is
            ' centred vertically, e.g. a height of 13 in a 20-pixel control gives y = 3.
            StringSize(sDisplay, lArrowTriH, lArrowBtmY)
            lArrowValue = (Me.ClientRectangle.Height - lArrowBtmY) \ 2
            If (mbMyFocus) Then
                PrintStringColor(sDisplay, lStartY, lArrowValue, SystemColors.HighlightText)
            Else
                PrintString(sDisplay, lStartY, lArrowValue)
            End If
        End If

        ' draw focus rect if has focus
        If (mbMyFocus) Then
            ' The focus rectangle is drawn on its own Graphics from CreateGraphics, disposed by
            ' Using, inset 3 pixels and stopping short of the arrow button.
            Using g As Graphics = Me.CreateGraphics
                Dim rect As New Rectangle(3, 3, Me.ClientRectangle.Width - lArrowHeight - 6, Me.ClientRectangle.Height - 5)
                ControlPaint.DrawFocusRectangle(g, rect)
            End Using
        End If

    End Sub
End Class
End Namespace
