' Draws a raised border around a bar, keeps two labels centred side by side, and re-raises clicks
' on any of its three labels as its own Click. Resizing sets the height to the first label's
' height plus eight, insets lblBar by two pixels, recentres the labels, and then refreshes so
' Paint redraws the border.
Namespace QUAVABEX
Public Class rbBar
#Region "Events"
    Public Event Resize(ByVal Sender As System.Object, ByVal e As System.EventArgs)
    Public Event Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)
#End Region

#Region "Form Event Handlers"
    ''' <summary>
    ''' Each label handler raises Click with Me as the sender, so listeners see the bar rather than
    ''' the label.
    ''' </summary>
    Private Sub Label1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label1.Click
        On Error Resume Next
        RaiseEvent Click(Me, eventArgs)
    End Sub

    Private Sub Label2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label2.Click
        On Error Resume Next
        RaiseEvent Click(Me, eventArgs)
    End Sub

    Private Sub lblBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblBar.Click
        On Error Resume Next
        RaiseEvent Click(Me, eventArgs)
    End Sub

    Private Sub rbBar_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        myPaint()
    End Sub
#End Region

    ''' <summary>
    ''' Light lines on the top and left edges and dark lines on the bottom and right edges give the
    ''' bar a raised look.
    ''' </summary>
    Private Sub myPaint()
        On Error Resume Next
        Dim lHT As Integer
        Dim lWD As Integer
        lHT = Me.ClientRectangle.Height
        lWD = Me.ClientRectangle.Width

        DrawLine(0, 0, 0, lHT, System.Drawing.SystemColors.ControlLightLight)
        DrawLine(0, 0, lWD, 0, System.Drawing.SystemColors.ControlLightLight)
        DrawLine(0, lHT - 1, lWD, lHT - 1, System.Drawing.SystemColors.ControlDark)
        DrawLine(lWD - 1, 0, lWD - 1, lHT, System.Drawing.SystemColors.ControlDark)
    End Sub

    Private Sub rbBar_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next
        Me.Height = Label1.Height + 8
        Me.lblBar.SetBounds(2, 2, Me.ClientRectangle.Width - 4, Me.ClientRectangle.Height - 4)
        ' With a client width of 100 and labels 30 and 20 wide, lLeft is (100 - 50) \ 2 = 25, so
        ' Label2 starts at 55.
        Dim lLeft As Integer = (Me.ClientRectangle.Width - (Label1.Width + Label2.Width)) \ 2
        Label1.Left = lLeft
        Label2.Left = lLeft + Label1.Width
        MyBase.Refresh()
    End Sub
End Class
End Namespace
