' Draws a flat button by hand. Its two-tone edges swap when it is pressed, it can show inset
' highlight rectangles, and its caption can span several lines split at "<cr>", where the first
' "&" of a line underlines the character after it. The mouse handlers keep the pressed state and
' call RefreshMe, which clears and repaints through myPaint into ButtonDrawDown or ButtonDrawUp;
' both finish with DrawText. Nothing is drawn until the first Paint event sets the two permission
' flags, so property setters called before then only store values. MinWidth and CanDrawText
' measure captions with the same line splitting, so callers can size the button.
Namespace QUAVABEX
Partial Public Class rbButtonThin

    Inherits rbControlBase

    ''' <summary>
    ''' These are raised by the handlers below with Me as sender; Click is raised only while
    ''' enabled, the mouse events always.
    ''' </summary>
    Public Event Click(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    'state of button
    Private mbButtonDown As Boolean
    ''' <summary>
    ''' True from MouseDown until MouseUp, and only then does MouseMove track whether the pointer is
    ''' still over the button.
    ''' </summary>
    Private mbMouseMove As Boolean

    'whether or not can paint
    Private mbOKtoPaint As Boolean
    ''' <summary>
    ''' Both flags stay False until the first Paint event, so myPaint and RefreshMe draw nothing
    ''' before the control has been painted once.
    ''' </summary>
    Private mbOKtoRefresh As Boolean

    'caption
    Private msCaption As String = "Caption"

    'caption alignment
    '0 == centered
    '1 == left aligned
    '2 == right aligned
    Private mlAlignment As Integer = 0

    ''' <summary>
    ''' Names for the Alignment values that the designers set.
    ''' </summary>
    Public Enum AlignConstants
        ''' <summary>
        ''' Only center has a name here; left and right are passed as the plain integers 1 and 2.
        ''' </summary>
        rbCenter = 0
    End Enum

    'width of highlighted rectangle
    Private mlHighlightWidth As Integer = 0

    'color of highlighted rectangle
    Private mHighlightColor As Color = Color.FromArgb(&HFFDC0000)

    Public Property Caption() As String
        Get
            Caption = msCaption
        End Get
        Set(ByVal myValue As String)
            On Error Resume Next
            ' Setting the same caption again does nothing, so no repaint happens.
            If msCaption <> myValue Then
                msCaption = myValue
                RefreshMe(True)
            End If

        End Set
    End Property

    ''' <summary>
    ''' Any value other than 1 or 2 draws centered, because DrawText treats every other value as
    ''' center.
    ''' </summary>
    Public Property Alignment() As Integer
        Get
            Alignment = mlAlignment
        End Get
        Set(ByVal myValue As Integer)
            On Error Resume Next
            If mlAlignment <> myValue Then
                mlAlignment = myValue
                ClearGraphics()
                RefreshMe(True)
            End If

        End Set
    End Property

    ''' <summary>
    ''' This is the number of one-pixel highlight rectangles drawn inside the edges; zero or less
    ''' draws none.
    ''' </summary>
    Public Property HighlightWidth() As Integer
        Get
            HighlightWidth = mlHighlightWidth
        End Get
        Set(ByVal myValue As Integer)
            On Error Resume Next
            If mlHighlightWidth <> myValue Then
                mlHighlightWidth = myValue
                ClearGraphics()
                RefreshMe(True)
            End If

        End Set
    End Property

    Public Property HighlightColor() As Color
        Get
            HighlightColor = mHighlightColor
        End Get
        Set(ByVal myValue As Color)
            On Error Resume Next
            If mHighlightColor <> myValue Then
                mHighlightColor = myValue
                ClearGraphics()
                RefreshMe(True)
            End If

        End Set
    End Property

    ''' <summary>
    ''' Returns the result of mySetFontTo. The repaint happens only when that call succeeds and
    ''' bDoRefresh is True, so a caller making several changes can pass False and refresh once at
    ''' the end.
    ''' </summary>
    Public Function SetFont(ByVal iPointSize As Single, ByVal bIsBold As Boolean, Optional ByVal bDoRefresh As Boolean = True) As Boolean
        On Error Resume Next
        Dim bResult As Boolean

        bResult = mySetFontTo(iPointSize, bIsBold)

        If bResult Then
            If bDoRefresh Then
                RefreshMe(True)
            End If
        End If

        SetFont = bResult

    End Function

    ''' <summary>
    ''' Routes the standard refresh through RefreshMe, always clearing first.
    ''' </summary>
    Public Overrides Sub Refresh()
        On Error Resume Next
        RefreshMe(True)

    End Sub

    ''' <summary>
    ''' Draws at once instead of invalidating, and does nothing until the first Paint event has set
    ''' mbOKtoRefresh.
    ''' </summary>
    Public Sub RefreshMe(ByVal bClearFirst As Boolean)
        On Error Resume Next
        If mbOKtoRefresh Then

            If bClearFirst Then
                ClearGraphics()
            End If

            myPaint()

        End If

    End Sub

    ''' <summary>
    ''' Returns the widest line's measured text width plus 4, ignoring height. For example,
    ''' "&amp;Open&lt;cr&gt;Save as" measures "Open" and "Save as" and returns the larger width plus
    ''' 4.
    ''' </summary>
    Public Function MinWidth() As Integer
        On Error Resume Next
        Dim w As Integer
        Dim h As Integer
        Dim lIndex As Integer
        Dim lw As Integer
        Dim sCaption As String
        Dim saParts() As String
        Dim i As Integer

        ' w starts at zero, so an empty caption returns 0 without the padding.
        If msCaption.Length > 0 Then

            ' Only the first "&" of each line is dropped, as only that one is printed as an access key.
            saParts = Split(msCaption, "<cr>")
            For i = 0 To UBound(saParts)
                sCaption = saParts(i)
                If sCaption.Length > 0 Then
                    lw = 0
                    lIndex = sCaption.IndexOf("&"c)
                    If lIndex >= 0 Then
                        StringSize(sCaption.Substring(0, lIndex) & sCaption.Substring(lIndex + 1), lw, h)
                    Else
                        StringSize(sCaption, lw, h)
                    End If
                    If lw > w Then
                        w = lw
                    End If
                End If
            Next i

            w = w + 4

        End If

        MinWidth = w

    End Function

    ''' <summary>
    ''' Dark top and left edges with light right and bottom edges give the sunken look; ButtonDrawUp
    ''' swaps the two colors.
    ''' </summary>
    Private Sub ButtonDrawDown()
        On Error Resume Next
        Dim X1 As Integer
        Dim Y1 As Integer
        Dim X2 As Integer
        Dim Y2 As Integer
        Dim i As Integer

        X1 = 0
        Y1 = 0
        X2 = Me.ClientRectangle.Width - 1
        Y2 = Me.ClientRectangle.Height - 1

        DrawLine(X1, Y1, X1, Y2, SystemColors.ControlDark)
        DrawLine(X1, Y1, X2, Y1, SystemColors.ControlDark)

        DrawLine(X2, Y1, X2, Y2, SystemColors.ControlLightLight)
        ' The bottom line runs to X2 + 1 so that it also covers the last column.
        DrawLine(X1, Y2, X2 + 1, Y2, SystemColors.ControlLightLight)

        'draw rectangle if have a highlight width
        If mlHighlightWidth > 0 Then
            ' This first inset leaves one pixel between the edge and the highlight. For a 20 by 10
            ' button with width 2, the corners go from 0,0,19,9 to 1,1,18,8, and the rectangles
            ' are drawn at 2,2,17,7 and 3,3,16,6.
            X1 = X1 + 1
            Y1 = Y1 + 1
            X2 = X2 - 1
            Y2 = Y2 - 1
            For i = 1 To mlHighlightWidth
                X1 = X1 + 1
                Y1 = Y1 + 1
                X2 = X2 - 1
                Y2 = Y2 - 1
                DrawRectNoFill(X1, Y1, X2, Y2, mHighlightColor)

            Next i
        End If

        DrawText()

    End Sub

    ''' <summary>
    ''' Raised look: light top and left edges, dark right and bottom edges.
    ''' </summary>
    Private Sub ButtonDrawUp()
        On Error Resume Next
        Dim X1 As Integer
        Dim Y1 As Integer
        Dim X2 As Integer
        Dim Y2 As Integer
        Dim i As Integer

        X1 = 0
        Y1 = 0
        X2 = Me.ClientRectangle.Width - 1
        Y2 = Me.ClientRectangle.Height - 1

        DrawLine(X1, Y1, X1, Y2, SystemColors.ControlLightLight)
        DrawLine(X1, Y1, X2, Y1, SystemColors.ControlLightLight)

        DrawLine(X2, Y1, X2, Y2, SystemColors.ControlDark)
        DrawLine(X1, Y2, X2 + 1, Y2, SystemColors.ControlDark)

        'draw rectangle if have a highlight width
        If mlHighlightWidth > 0 Then
            X1 = X1 + 1
            Y1 = Y1 + 1
            X2 = X2 - 1
            Y2 = Y2 - 1
            For i = 1 To mlHighlightWidth
                X1 = X1 + 1
                Y1 = Y1 + 1
                X2 = X2 - 1
                Y2 = Y2 - 1
                DrawRectNoFill(X1, Y1, X2, Y2, mHighlightColor)

            Next i
        End If

        DrawText()

    End Sub


    Private Sub DrawText()
        On Error Resume Next
        Dim X1 As Integer
        Dim Y1 As Integer,
        w As Integer
        Dim h As Integer
        Dim H2 As Integer
        Dim lIndex As Integer
        Dim sCaption As String
        Dim sText1 As String
        Dim sUline As String
        Dim sText2 As String
        Dim saParts() As String
        Dim lPartCount As Integer
        Dim i As Integer

        sCaption = ""
        sText1 = ""
        sUline = ""
        sText2 = ""
        saParts = Nothing

        If msCaption.Length <= 0 Then

            Exit Sub

        End If

        saParts = Split(msCaption, "<cr>")

        lPartCount = UBound(saParts) + 1

        ' h is measured from the whole caption, and every line, an empty one included, advances by
        ' it.
        StringSize(msCaption, w, h)

        ' Centers the block of lines vertically. For example, height 30 with h 12 and two lines
        ' puts the first line's top at (30 - 24) \ 2 = 3.
        Y1 = (Me.ClientRectangle.Height - (h * lPartCount)) \ 2

        For i = 0 To UBound(saParts)

            sCaption = saParts(i)

            If sCaption.Length > 0 Then

                ' The color is stored in ForeColor so that the accelerator underline drawn later
                ' uses the same color.
                If Me.Enabled Then
                    Me.ForeColor = SystemColors.ControlText
                Else
                    Me.ForeColor = SystemColors.GrayText
                End If

                lIndex = sCaption.IndexOf("&"c)

                If lIndex < 0 Then

                    If mlAlignment = 1 Then
                        'left aligned
                        X1 = 2
                    ElseIf mlAlignment = 2 Then
                        'right aligned
                        StringSize(sCaption, w, H2)
                        ' For example, a width of 100 and text 60 wide gives X1 = 38, a two-pixel
                        ' margin that matches the X1 = 2 used for left alignment.
                        X1 = Me.ClientRectangle.Width - w - 2
                    Else
                        'center aligned
                        StringSize(sCaption, w, H2)
                        X1 = (Me.ClientRectangle.Width - w) \ 2
                    End If

                    PrintString(sCaption, X1, Y1)

                Else

                    ' Splits the line around its first "&": the "&" itself is dropped and the
                    ' single character after it becomes sUline, the one to underline.
                    sText1 = sCaption.Substring(0, lIndex)
                    sUline = sCaption.Substring(lIndex + 1, 1)

                    If sCaption.Length > lIndex + 2 Then
                        sText2 = sCaption.Substring(lIndex + 2)
                    Else
                        sText2 = ""
                    End If

                    sCaption = sText1 & sUline & sText2
                    ' sText1 now ends with the underlined character, so its width reaches that
                    ' character's right edge.
                    sText1 = sText1 & sUline
                    StringSize(sCaption, w, H2)

                    If mlAlignment = 1 Then
                        X1 = 2
                    ElseIf mlAlignment = 2 Then
                        X1 = Me.ClientRectangle.Width - w - 2
                    Else
                        X1 = (Me.ClientRectangle.Width - w) \ 2
                    End If

                    PrintString(sCaption, X1, Y1)

                    ' X1 plus the width of sText1, minus the width of sUline, gives the underlined
                    ' character's left edge; the line is drawn on the bottom row of that
                    ' character's height.
                    StringSize(sText1, w, H2)
                    X1 = X1 + w

                    StringSize(sUline, w, H2)
                    X1 = X1 - w
                    DrawLine(X1, Y1 + H2 - 1, X1 + w, Y1 + H2 - 1, Me.ForeColor)

                End If

            End If
            ' Advances even past an empty line, so blank lines keep their space.
            Y1 = Y1 + h

        Next i

    End Sub

    ''' <summary>
    ''' Returns False as soon as a line's width reaches the client width or the running total of
    ''' line heights reaches the client height; an empty caption returns True. Lines are trimmed
    ''' here, unlike in DrawText, and the "&amp;" is removed only from the first non-empty line.
    ''' </summary>
    Public Function CanDrawText(ByVal sNewCaption As String) As Boolean
        On Error Resume Next
        Dim bResult As Boolean
        Dim w As Integer
        Dim h As Integer
        Dim sCaption As String
        Dim saParts() As String
        Dim lPartCount As Integer
        Dim i As Integer
        Dim lNextTop As Integer
        Dim lAccelLoc As Integer

        bResult = True
        sCaption = ""

        saParts = Nothing

        If sNewCaption.Length > 0 Then

            lAccelLoc = -1

            saParts = Split(sNewCaption, "<cr>")
            lPartCount = UBound(saParts) + 1
            lNextTop = 0
            For i = 0 To lPartCount - 1

                sCaption = saParts(i).Trim

                If sCaption.Length > 0 Then

                    'only get access location on first part
                    If lAccelLoc < 0 Then
                        lAccelLoc = sCaption.IndexOf("&"c)

                        If lAccelLoc >= 0 Then
                            sCaption = (sCaption.Substring(0, lAccelLoc) & sCaption.Substring(lAccelLoc + 1)).Trim()
                        End If

                    End If

                    StringSize(sCaption, w, h)

                    If w >= Me.ClientRectangle.Width Then
                        bResult = False
                        Exit For

                    End If

                End If
                ' An empty line adds the height measured last, or zero if nothing has been
                ' measured yet.
                lNextTop = lNextTop + h

                If lNextTop >= Me.ClientRectangle.Height Then
                    bResult = False
                    Exit For
                End If

            Next i

        End If


        CanDrawText = bResult

    End Function

    Private Sub rbButtonThin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Click
        On Error Resume Next
        If Me.Enabled Then
            RaiseEvent Click(Me, eventArgs)
        End If

    End Sub


    ''' <summary>
    ''' Setting mbMouseMove starts tracking, so MouseMove can switch between the raised and pressed
    ''' looks as the pointer leaves and returns.
    ''' </summary>
    Private Sub rbButtonThin_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        On Error Resume Next
        mbButtonDown = True
        mbMouseMove = True

        If Me.Enabled Then
            RefreshMe(True)
        End If

        RaiseEvent MouseDown(Me, eventArgs)

    End Sub


    Private Sub rbButtonThin_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        On Error Resume Next
        Dim X As Integer
        Dim Y As Integer

        X = eventArgs.X
        Y = eventArgs.Y

        If mbMouseMove Then
            ' Outside the client rectangle the button shows raised, and back inside it shows
            ' pressed; it repaints only when the state changes.
            If X < 0 OrElse Y < 0 OrElse X >= Me.ClientRectangle.Width OrElse Y >= Me.ClientRectangle.Height Then
                'mouse is off button
                If mbButtonDown Then
                    mbButtonDown = False

                    If Me.Enabled Then
                        RefreshMe(True)
                    End If

                End If

            Else
                'mouse is ON button
                If Not mbButtonDown Then
                    mbButtonDown = True

                    If Me.Enabled Then
                        RefreshMe(True)
                    End If

                End If

            End If

        End If

        RaiseEvent MouseMove(Me, eventArgs)

    End Sub


    ''' <summary>
    ''' Stops tracking and repaints raised, even while disabled.
    ''' </summary>
    Private Sub rbButtonThin_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        On Error Resume Next
        mbButtonDown = False
        mbMouseMove = False

        RefreshMe(True)

        RaiseEvent MouseUp(Me, eventArgs)

    End Sub


    ''' <summary>
    ''' The first paint turns on both drawing flags, after which myPaint and RefreshMe can draw.
    ''' </summary>
    Private Sub rbButtonThin_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        mbOKtoPaint = True
        mbOKtoRefresh = True
        myPaint()

    End Sub

    ''' <summary>
    ''' Picks the pressed or raised look from mbButtonDown.
    ''' </summary>
    Private Sub myPaint()
        On Error Resume Next
        If mbOKtoPaint Then
            If mbButtonDown Then
                ButtonDrawDown()
            Else
                ButtonDrawUp()
            End If

        End If

    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
End Namespace
