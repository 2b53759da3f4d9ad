Option Strict Off
Option Explicit On

Namespace QUAVABEX
Public Class rbShadedTabs
    Inherits rbControlBase

    'control event declarations

    Public Event Click(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event MouseDown(ByVal Sender As Object, ByVal e As MouseEventArgs)
    Public Event MouseMove(ByVal Sender As Object, ByVal e As MouseEventArgs)
    Public Event MouseUp(ByVal Sender As Object, ByVal e As MouseEventArgs)

    'local variables
    Private mbOKtoPaint As Boolean
    Private mbOKtoRefresh As Boolean
    Private mlTabCount As Integer = 0
    Public TabActive As Integer
    Public TabOld As Integer
    ''' <summary>
    ''' TabHeight, TabActive and TabOld are plain fields. Changing them does not repaint until
    ''' Refresh or the next Paint.
    ''' </summary>
    Public TabHeight As Integer
    Public TabDownX As Integer  'x & y when button down occured
    Public TabDownY As Integer
    Private mbExtendUp As Boolean = False
    Private mlTextAlign As Integer = 2
    Private mlTextIndent As Integer = 0
    Private mbShading As Boolean = True
    Private mlShadeTop As Integer
    Private mlShadeBottom As Integer
    Private mlTabWidth() As Integer
    Private mlTabStart() As Integer
    Private msTabText() As String

    ''' <summary>
    ''' Changing Enabled repaints straight away. None of the drawing code reads it.
    ''' </summary>
    Public Overloads Property Enabled() As Boolean
        Get
            Enabled = MyBase.Enabled
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Enabled = Value
            Call Refresh()
        End Set
    End Property

    Public Property ExtendUp() As Boolean
        Get
            ExtendUp = mbExtendUp
        End Get
        Set(ByVal Value As Boolean)
            mbExtendUp = Value
            Call Refresh()
        End Set
    End Property

    Public Property TabCount() As Integer
        Get
            TabCount = mlTabCount
        End Get
        Set(ByVal Value As Integer)
            ' Setting the same count again does nothing, so the captions are not reset.
            If mlTabCount <> Value Then
                mlTabCount = Value
                Call InitTabText()
                Call Refresh()
            End If
        End Set
    End Property

    Public Property TextAlign() As Integer
        Get
            ' 0 = left, 1 = right, 2 = center
            TextAlign = mlTextAlign
        End Get
        Set(ByVal Value As Integer)
            If mlTextAlign <> Value Then
                mlTextAlign = Value
                Call Refresh()
            End If
        End Set
    End Property

    Public Property TextIndent() As Integer
        Get
            ' chars to indent text (left align) or unindent (right align)
            TextIndent = mlTextIndent
        End Get
        Set(ByVal Value As Integer)
            If mlTextIndent <> Value Then
                mlTextIndent = Value
                Call Refresh()
            End If
        End Set
    End Property

    Public Property Shading() As Boolean
        Get
            Shading = mbShading
        End Get
        Set(ByVal Value As Boolean)
            If mbShading <> Value Then
                mbShading = Value
                Call Refresh()
            End If
        End Set
    End Property

    Default Public Property TabText(ByVal Index As Integer) As String
        Get
            ' An out-of-range index returns an empty string, and setting it is ignored.
            If Index >= 0 And Index < mlTabCount Then
                TabText = msTabText(Index)
            Else
                TabText = ""
            End If
        End Get
        Set(ByVal Value As String)
            If Index >= 0 And Index < mlTabCount Then
                ' Changing a caption does not repaint. Call Refresh afterwards.
                If msTabText(Index) <> Value Then
                    msTabText(Index) = Value
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property TabStart(ByVal Index As Integer) As Integer
        Get
            If Index >= 0 And Index < mlTabCount Then
                TabStart = mlTabStart(Index)
            Else
                TabStart = 0
            End If
        End Get
    End Property

    Public ReadOnly Property TabWidth(ByVal Index As Integer) As Integer
        Get
            If Index >= 0 And Index < mlTabCount Then
                TabWidth = mlTabWidth(Index)
            Else
                TabWidth = 0
            End If
        End Get
    End Property

    Public Overrides Sub Refresh()
        ' Errors are ignored here and in every other routine, so a bad index or a drawing failure
        ' skips that statement and painting carries on.
        On Error Resume Next

        'if ok to refresh then redraw control
        If mbOKtoRefresh Then Call myPaint()
    End Sub

    Private Sub rbShadedTabs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Click
        On Error Resume Next

        RaiseEvent Click(Me, eventArgs)
    End Sub

    Private Sub rbShadedTabs_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        On Error Resume Next

        RaiseEvent MouseDown(Me, eventArgs)
    End Sub

    Private Sub rbShadedTabs_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        On Error Resume Next

        RaiseEvent MouseMove(Me, eventArgs)
    End Sub

    Private Sub rbShadedTabs_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        On Error Resume Next

        RaiseEvent MouseUp(Me, eventArgs)
    End Sub

    Private Sub rbShadedTabs_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next

        ' No drawing happens until the first Paint event has set both flags, so property setters
        ' called during construction do not paint.
        mbOKtoPaint = True

        'needed so we don't refresh when we don't want - otherwise we would have to check every parameter in refresh property
        mbOKtoRefresh = True

        Call myPaint()
    End Sub

    Private Sub myPaint()
        On Error Resume Next

        Dim TextWidth As Integer
        Dim TextHeight As Integer
        Dim sText As String = ""
        Dim lLen As Integer
        Dim lTabWidth As Integer
        Dim lTabSurplus As Integer
        Dim lTabStrip As Integer
        Dim lStart As Integer
        Dim lStop As Integer
        Dim lLeft As Integer
        Dim lRight As Integer
        Dim lTop As Integer
        Dim lBottom As Integer
        Dim lColorNum As Integer
        Dim lMaxTextWidth As Integer
        Dim TabLeftColor As System.Drawing.Color
        Dim TabRightColor As System.Drawing.Color
        Dim TabShadedColor As System.Drawing.Color
        Dim TabBorderColor As System.Drawing.Color
        Dim TabBackColor As System.Drawing.Color
        Dim lColor() As Integer
        Dim i As Integer
        Dim j As Integer
        Dim lTextStart As Integer

        'if not ok to paint then get out
        If Not mbOKtoPaint Then Exit Sub

        'get out if no tabs
        If mlTabCount <= 0 Then
            Exit Sub
        End If

        'suspend layout
        Call Me.SuspendLayout()

        'set the colors
        'these color are not like in Access 97 but the Office shortcut bar (spec !)
        TabLeftColor = System.Drawing.SystemColors.ControlDark
        TabRightColor = System.Drawing.SystemColors.ControlLightLight
        TabBorderColor = System.Drawing.SystemColors.WindowFrame
        TabBackColor = Me.BackColor

        'reserve space for the widths and starts
        ReDim mlTabWidth(0 To mlTabCount - 1)
        ReDim mlTabStart(0 To mlTabCount - 1)

        'calculate the widths
        lTabWidth = Me.ClientRectangle.Width \ mlTabCount
        ' Leftover pixels go one each to the first tabs, so the widths add up to the full width.
        ' For example, 315 pixels and 4 tabs give 78 each with 3 left over, so the widths are 79,
        ' 79, 79, 78 and the starts are 0, 79, 158, 237.
        lTabSurplus = Me.ClientRectangle.Width - (mlTabCount * lTabWidth)

        'loop through all tabs
        For i = 0 To mlTabCount - 1
            'assign width to tab
            If i < lTabSurplus Then
                'make this one slightly bigger
                mlTabWidth(i) = lTabWidth + 1
            Else
                mlTabWidth(i) = lTabWidth
            End If
        Next

        'calculate the start
        mlTabStart(0) = 0

        For i = 1 To mlTabCount - 1
            mlTabStart(i) = mlTabStart(i - 1) + mlTabWidth(i - 1)
        Next

        '---------------------------------------------
        'do the paint here
        '---------------------------------------------

        'now paint the general background
        lLeft = 0
        lTop = 0
        lRight = Me.ClientRectangle.Width - 1
        lBottom = 3

        'strip the top of the control if necessary
        If mbExtendUp Then
            ' With ExtendUp, the top background strip leaves a 1-pixel margin on each side.
            lLeft = 1
            lRight = lRight - 1
        End If

        Call DrawRectFilled(lLeft, lTop, lRight, lBottom, TabBackColor)

        ' Everything from TabHeight down is filled with the background. The tab row between y = 4
        ' and TabHeight is left to the tab drawing.
        lTop = TabHeight
        lBottom = Me.ClientRectangle.Height - 1

        Call DrawRectFilled(lLeft, lTop, lRight, lBottom, TabBackColor)

        '---------------------------------------------
        'tab control - thin up the left surface of the tab
        '(it shows as a plateau)
        '---------------------------------------------
        If TabOld >= 0 Then
            lTabStrip = mlTabStart(TabOld)

            lStart = lTabStrip - 3
            lStop = lTabStrip + 2
            lTop = 0
            lBottom = TabHeight

            'whack the background color in first (wide)
            Call DrawRectFilled(lStart, lTop, lStop, lBottom, TabBackColor)

            lTabStrip = mlTabWidth(TabOld)

            lStart = lStart + lTabStrip
            lStop = lStop + lTabStrip

            ' then add for the overlap to the right tab
            Call DrawRectFilled(lStart, lTop, lStop, lBottom, TabBackColor)

            'now do the top line of the plateau
            lStart = lStart - lTabStrip
            lBottom = 0

            Call DrawLine(lStart, lBottom, lStop, lBottom, TabBackColor)

            lBottom = TabHeight

            Call DrawLine(lStart, lBottom, lStop, lBottom, TabBackColor)
        End If

        'now deal with active tab
        lTabStrip = mlTabStart(TabActive)

        lStart = lTabStrip - 3
        lStop = lTabStrip + 2
        lTop = 0
        lBottom = TabHeight

        'add the actual tab background color in now - thin version to match plateau
        Call DrawRectFilled(lStart, lTop, lStop, lBottom, TabBackColor)

        lTabStrip = mlTabWidth(TabActive)

        lStart = lStart + lTabStrip
        lStop = lStop + lTabStrip

        Call DrawRectFilled(lStart, lTop, lStop, lBottom, TabBackColor)

        lStart = lStart - lTabStrip
        lBottom = 2

        Call DrawLine(lStart, lBottom, lStop, lBottom, TabBackColor)

        lBottom = TabHeight

        Call DrawLine(lStart, lBottom, lStop, lBottom, TabBackColor)

        'handle shading here
        If mbShading Then

            ' The gradient covers rows 3 to TabHeight - 1, so it needs TabHeight - 3 colours,
            ' which is indexes 0 to lColorNum. If TabHeight is below 4 there is no shading.
            lColorNum = TabHeight - 4
            If lColorNum >= 0 Then

                mlShadeTop = System.Drawing.SystemColors.ButtonHighlight.ToArgb
                mlShadeBottom = System.Drawing.SystemColors.ButtonFace.ToArgb
                ReDim lColor(0 To lColorNum)

                Call CalculateGradient(lColor, lColorNum, mlShadeTop, mlShadeBottom)
            End If

            If lColorNum >= 0 Then
                'active tab
                lStart = mlTabStart(TabActive) + 2
                lStop = lStart + 2 + mlTabWidth(TabActive) - 3

                ' The active tab's face is filled with the plain background, so only the inactive
                ' tabs show the gradient.
                Call DrawRectFilled(lStart, 3, lStop, lColorNum + 3, TabBackColor)

                'to the left of this one
                If TabActive > 0 Then
                    lStart = mlTabStart(0) + 2
                    lStop = mlTabStart(TabActive - 1) + 2 + mlTabWidth(TabActive - 1) - 3

                    'only start shade at 3rd line down
                    For j = 0 To lColorNum
                        Call DrawLine(lStart, j + 3, lStop, j + 3, lColor(j), True)
                        ' From the second gradient row down, the left run starts one pixel further
                        ' left.
                        If j = 0 Then lStart = lStart - 1
                    Next j
                End If

                'to the right of this one
                If TabActive < (TabCount - 1) Then
                    lStart = mlTabStart(TabActive + 1) + 2
                    lStop = mlTabStart(TabCount - 1) + 2 + mlTabWidth(TabCount - 1) - 3

                    For j = 0 To lColorNum
                        Call DrawLine(lStart, j + 3, lStop, j + 3, lColor(j), True)
                    Next j
                End If
            End If
        End If 'end of if - then for shading

        'loop through all tabs backwards
        lBottom = TabHeight
        For i = TabCount - 1 To 0 Step -1

            'for all tabs except the active one indent by 2
            If i = 0 Then 'The very first one should start ALWAYS at the begging of the control
                ' Tab 0 always starts at x = 2, even when it is active, so its left line stays
                ' inside the control.
                lStart = 2
            ElseIf i = TabActive Then
                ' The active tab starts 2 pixels further left and, below, ends 2 pixels further
                ' right than an inactive tab. Its top is at 0 instead of 2, so it looks raised.
                lStart = mlTabStart(i)
            Else
                lStart = mlTabStart(i) + 2
            End If

            If i = TabCount - 1 Then
                lStop = mlTabStart(i) + mlTabWidth(i) - 3
            ElseIf i = TabActive Then
                'for active tab let normal
                lStop = mlTabStart(i) + mlTabWidth(i) - 1
            Else
                lStop = mlTabStart(i) + mlTabWidth(i) - 3
            End If

            If i = TabActive Then
                lTop = 0
            Else
                lTop = 2
            End If

            '---------------------------------------------
            ' Draw top line
            '---------------------------------------------
            Call DrawLine(lStart, lTop, lStop, lTop, TabRightColor)

            'paint the 1 pixel highlight next to the top line
            Call DrawPoint(lStart - 1, lTop + 1, TabRightColor)

            '---------------------------------------------
            ' Draw left line
            '---------------------------------------------
            'first tab is odd as it extends below the control
            If i = 0 Then
                ' From tab 0 onward, the left lines run to the bottom of the control rather than
                ' stopping at TabHeight.
                lBottom = Me.Height
                ' With ExtendUp, the left edge of the first tab starts 4 pixels higher than usual.
                If mbExtendUp Then lTop = -2
            End If

            Call DrawLine(lStart - 2, lTop + 2, lStart - 2, lBottom, TabRightColor)

        Next i

        '-------------------------------------------
        'do the bottom lines
        '-------------------------------------------

        'put lines from just off active upwards
        If TabActive = 0 Then 'First tab is active so print to the end of the control
            lStart = mlTabStart(1) + 2
            Call DrawLine(lStart, TabHeight, Me.ClientRectangle.Width - 1, TabHeight, TabRightColor)
        ElseIf TabActive = (TabCount - 1) Then 'last tab is active
            lStop = mlTabStart(TabActive) - 1
            Call DrawLine(0, TabHeight, lStop, TabHeight, TabRightColor)
        Else 'a tab in the mid is active
            lStop = mlTabStart(TabActive) - 1
            Call DrawLine(0, TabHeight, lStop, TabHeight, TabRightColor)
            lStart = mlTabStart(TabActive + 1) + 2
            Call DrawLine(lStart, TabHeight, Me.ClientRectangle.Width - 1, TabHeight, TabRightColor)
        End If

        'draw right lines (black & 1 white)
        lBottom = TabHeight 'Innitialize the bottom

        For i = 0 To TabCount - 1

            If i = (TabCount - 1) Then
                'last tabs special as active starts at 0 and doesn't go beyond right
                lStop = mlTabStart(i) + mlTabWidth(i) - 2
            ElseIf i = TabActive Then
                lStop = mlTabStart(i) + mlTabWidth(i)
            Else  'standard with all tabs
                lStop = mlTabStart(i) + mlTabWidth(i) - 2
            End If

            If i = TabActive Then
                lTop = 2
            Else
                lTop = 4
            End If

            If i = (TabCount - 1) Then
                'last tabs special as active starts at 0 and doesn't go beyond right
                lBottom = Me.Height
            End If

            'only draw the b&w line on left if the next tab isn't active
            If (i + 1) <> TabActive Then
                'always lBottom color on the black line so left line joing up
                If i = (TabCount - 1) Then
                    TabShadedColor = TabBorderColor
                Else
                    TabShadedColor = TabLeftColor
                End If

                Call DrawPoint(lStop, lTop - 1, TabShadedColor)

                ' With ExtendUp, the right edge of the last tab runs up to the top of the control.
                If i = (TabCount - 1) AndAlso mbExtendUp Then
                    lTop = 0
                End If

                Call DrawLine(lStop, lTop, lStop, lBottom, TabLeftColor)

                'always lBottom color on the white bit so left line joing up
                Call DrawLine(lStop + 1, lTop, lStop + 1, lBottom, TabShadedColor)
            End If
        Next i

        '-------------------------------------------
        'loop thru and print text
        '-------------------------------------------
        'get the text width
        StringSize("Ay", TextWidth, TextHeight)

        'center it vertically - use TabHeight not ClientRectangle height because
        'it stops the top moving up or down
        lTop = CInt((TabHeight - TextHeight) / 2)

        'center it horizontally within tabwidth
        For i = 0 To TabCount - 1
            ' TextIndent is subtracted here and added to positions below as pixels. For example, a
            ' 79-pixel tab with no indent allows 74 pixels of text.
            lMaxTextWidth = mlTabWidth(i) - 5 - mlTextIndent
            sText = msTabText(i)
            lLen = sText.Length

            'first try to fit it in
            For j = lLen To 2 Step -1
                StringSize(sText, TextWidth, TextHeight)

                'end this thing if it can fit
                If TextWidth <= lMaxTextWidth Then
                    Exit For
                End If

                'cut off last char and try again
                sText = sText.Substring(0, sText.Length - 1)
            Next j

            ' Any TextAlign value other than 1 or 2 is treated as left alignment.
            If mlTextAlign = 2 Then 'Align center
                ' The text is measured again because the last measurement inside the loop may have
                ' come before the final cut.
                StringSize(sText, TextWidth, TextHeight)
                lTextStart = CInt(mlTabStart(i) + (mlTabWidth(i) - TextWidth) / 2)
            ElseIf mlTextAlign = 1 Then 'Right align
                StringSize(sText, TextWidth, TextHeight)
                lTextStart = mlTabStart(i) + mlTabWidth(i) - 3 - mlTextIndent - TextWidth
            Else 'Left align
                lTextStart = mlTabStart(i) + 2 + mlTextIndent
            End If

            Call PrintString(sText, lTextStart, lTop)
        Next i

        'use if statement as in here causes unnecessary refreshing of drawing and
        'extra flicker when closing down
        Me.ResumeLayout(True)

    End Sub

    Private Sub CalculateGradient(ByRef lColor() As Integer, ByVal lColorNum As Integer, ByVal lShadeTop As Integer, ByVal lShadeBottom As Integer)
        On Error Resume Next

        Dim c1(2) As Integer
        Dim c2(2) As Integer
        Dim TempColor(2) As Integer
        Dim j As Integer
        Dim i As Integer

        'used to determine the top and bottom colors
        lColor(0) = lShadeTop
        lColor(lColorNum) = lShadeBottom

        'convert variables of shade color to RGB values for top
        c1(0) = lShadeTop And &HFFFFFF
        ' The integer is split into its low byte, its second byte, and whatever remains above
        ' them, using repeated Mod 256 and \ 256.
        c1(2) = (c1(0)) Mod 256
        c1(0) = (c1(0) - c1(2)) \ 256
        c1(1) = c1(0) Mod 256
        c1(0) = (c1(0) - c1(1)) \ 256

        If c1(0) >= 256 Then c1(0) = 255

        'convert variables of shade color to RGB values for bottom
        c2(0) = lShadeBottom And &HFFFFFF
        c2(2) = (c2(0)) Mod 256
        c2(0) = (c2(0) - c2(2)) \ 256
        c2(1) = c2(0) Mod 256
        c2(0) = (c2(0) - c2(1)) \ 256

        If c2(0) >= 256 Then c2(0) = 255

        'caluate until the end of the shades
        For i = 1 To lColorNum - 1

            For j = 0 To 2
                'calculate the middle values
                TempColor(j) = (i * (c1(j) - c2(j))) \ lColorNum
                TempColor(j) = c1(j) - TempColor(j)
            Next j

            'rebuild the color
            lColor(i) = ((TempColor(0) * 256) + TempColor(1)) * 256 + TempColor(2)
        Next i
    End Sub

    'utility functions

    Private Sub InitTabText()
        On Error Resume Next

        Dim i As Integer

        'redimension text array
        If mlTabCount > 0 Then
            ReDim msTabText(0 To mlTabCount - 1)

            For i = 0 To mlTabCount - 1
                ' Captions default to A, B, C and so on. They are reset every time the count
                ' changes, so any text set earlier is lost.
                msTabText(i) = System.Convert.ToChar(65 + i)
            Next i
        End If
    End Sub

End Class
End Namespace
