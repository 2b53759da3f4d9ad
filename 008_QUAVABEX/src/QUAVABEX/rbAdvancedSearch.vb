' A search-options panel with an OR-searching checkbox, a multi-category checkbox that enables
' three category option buttons, and a close button. The properties read and write the child
' controls directly. The change handlers turn user edits into events for the host. The
' OR-searching and multi-category events are raised only while the panel is visible, so setting
' those properties on a hidden panel changes state silently. Painting draws a two-pixel bevelled
' border, and resizing keeps the close button in the top-right corner, with every method and
' accessor swallowing errors through On Error Resume Next.
Namespace QUAVABEX
Public Class rbAdvancedSearch
    Inherits rbControlBase

    Public Event CloseWindow(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event ChangeOrSearching(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event ChangeMultiCats(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event ChangeOnAllCats(ByVal Sender As Object, ByVal e As System.EventArgs)

    Public Property EnableOrSearching() As Boolean
        Get
            On Error Resume Next
            EnableOrSearching = chkOrSearching.Checked
        End Get
        Set(ByVal value As Boolean)
            On Error Resume Next
            chkOrSearching.Checked = value
        End Set
    End Property
    Public Property EnableMultiCats() As Boolean
        Get
            On Error Resume Next
            EnableMultiCats = chkMultiCats.Checked
        End Get
        Set(ByVal value As Boolean)
            On Error Resume Next
            ' The setter enables or disables the option buttons itself because the change handler
            ' only does so while the panel is visible.
            chkMultiCats.Checked = value
            optCats0.Enabled = chkMultiCats.Checked
            optCats1.Enabled = chkMultiCats.Checked
            optCats2.Enabled = chkMultiCats.Checked
        End Set
    End Property
    ''' <summary>
    ''' Maps the three option buttons to 0, 1 or 2, and optCats2 wins if more than one reads as
    ''' checked.
    ''' </summary>
    Public Property OnAllCats() As Integer
        Get
            On Error Resume Next
            If optCats2.Checked Then
                OnAllCats = 2
            ElseIf optCats1.Checked Then
                OnAllCats = 1
            Else
                OnAllCats = 0
            End If
        End Get
        Set(ByVal value As Integer)
            On Error Resume Next
            ' Any value other than 1 or 2 selects optCats0, so setting 5 reads back as 0. Each
            ' branch sets all three buttons explicitly so exactly one stays checked.
            If value = 2 Then
                optCats0.Checked = False
                optCats1.Checked = False
                optCats2.Checked = True
            ElseIf value = 1 Then
                optCats0.Checked = False
                optCats1.Checked = True
                optCats2.Checked = False
            Else
                optCats0.Checked = True
                optCats1.Checked = False
                optCats2.Checked = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Also runs when the EnableMultiCats setter changes the box, so a visible panel raises
    ''' ChangeMultiCats for programmatic changes too.
    ''' </summary>
    Private Sub chkMultiCats_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMultiCats.CheckStateChanged
        On Error Resume Next
        If Me.Visible Then
            optCats0.Enabled = chkMultiCats.Checked
            optCats1.Enabled = chkMultiCats.Checked
            optCats2.Enabled = chkMultiCats.Checked
            RaiseEvent ChangeMultiCats(Me, e)
        End If
    End Sub

    Private Sub chkOrSearching_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOrSearching.CheckStateChanged
        On Error Resume Next
        If Me.Visible Then
            RaiseEvent ChangeOrSearching(Me, e)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        On Error Resume Next
        RaiseEvent CloseWindow(Me, e)
    End Sub
    Private Sub rbAdvancedSearch_Paint(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next
        myPaint()
    End Sub

    Private Sub optCats0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCats0.CheckedChanged
        On Error Resume Next
        ' CheckedChanged fires on both the button losing and the button gaining the check, so
        ' testing Checked raises ChangeOnAllCats once per selection change.
        If optCats0.Checked Then RaiseEvent ChangeOnAllCats(Me, e)
    End Sub

    Private Sub optCats1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCats1.CheckedChanged
        On Error Resume Next
        If optCats1.Checked Then RaiseEvent ChangeOnAllCats(Me, e)
    End Sub

    Private Sub optCats2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCats2.CheckedChanged
        On Error Resume Next
        If optCats2.Checked Then RaiseEvent ChangeOnAllCats(Me, e)
    End Sub
    ''' <summary>
    ''' Outer ring is Control on top and left and WindowFrame on bottom and right. The inner ring,
    ''' one pixel in, uses ControlLightLight and ControlDark, giving a raised look.
    ''' </summary>
    Private Sub myPaint()
        On Error Resume Next
        Dim vrc1 As Color = SystemColors.Control
        Dim vrc2 As Color = SystemColors.ControlLightLight
        Dim vrc3 As Color = SystemColors.ControlDark
        Dim vrc4 As Color = SystemColors.WindowFrame

        'Draw the border
        Dim x1, x2, y1, y2 As Integer
        ' For a 100-pixel-wide client area the outer right edge is at x = 99 and the inner one at
        ' x = 98.
        x1 = 0 : y1 = 0 : x2 = Me.ClientRectangle.Width - 1 : y2 = Me.ClientRectangle.Height - 1
        DrawLine(x1, y1, x2, y1, vrc1) 'TOP
        DrawLine(x1, y1, x1, y2, vrc1) 'LEFT
        DrawLine(x1, y2, x2, y2, vrc4) 'BOTTOM
        ' Extends to y2 + 1 so the bottom-right corner pixel is also covered.
        DrawLine(x2, y1, x2, y2 + 1, vrc4) 'RIGHT

        x1 = x1 + 1 : y1 = y1 + 1 : x2 = x2 - 1 : y2 = y2 - 1
        DrawLine(x1, y1, x2, y1, vrc2) 'TOP
        DrawLine(x1, y1, x1, y2, vrc2) 'LEFT
        DrawLine(x1, y2, x2, y2, vrc3) 'BOTTOM
        DrawLine(x2, y1, x2, y2 + 1, vrc3) 'RIGHT

    End Sub

    Private Sub rbAdvancedSearch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next
        ' With a 200-pixel width and a 20-pixel button, x = 178 and y = 2, inside the two-pixel
        ' border. BoundsSpecified.Location makes the zero size arguments ignored.
        cmdClose.SetBounds(Me.ClientRectangle.Width - cmdClose.Width - 2, 2, 0, 0, BoundsSpecified.Location)
    End Sub

End Class
End Namespace
