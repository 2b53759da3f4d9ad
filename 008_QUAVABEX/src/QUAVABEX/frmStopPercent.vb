' Shows a progress window with a stop button that acts like a modal dialog while the caller's
' long-running loop keeps going. StartModalSim disables the optional parent and shows the window.
' The caller then moves the bar with SetPercent and polls Stopped, and ends with StopModalSim,
' which re-enables the parent and closes the window. The public bStop flag is shared state: the
' stop button, FormClosing and StopModalSim all set it. Nearly every call pumps messages with
' DoEvents so the window repaints and takes clicks while the caller works on the UI thread.
Namespace QUAVABEX
Public Class frmStopPercent
    Public bStop As Boolean
    ''' <summary>
    ''' Time of the last bar redraw, used by SetPercent to limit redraws to about one per second
    ''' unless forced.
    ''' </summary>
    Dim dLastUpdate As Date
    Private mParentForm As Form = Nothing

    Public Sub SetStopButton(ByVal bVisible As Boolean, ByVal bEnabled As Boolean)
        On Error Resume Next

        cmdStop.Visible = bVisible

        cmdStop.Enabled = bEnabled
        System.Windows.Forms.Application.DoEvents()

    End Sub
    Public Sub SetMessage(ByVal sMsg As String)
        On Error Resume Next

        lblMessage.Text = sMsg
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Example: fValue 30, fScale 120 and a scale label 204 wide give fPercent 0.25 and a bar width
    ''' of CInt(0.25 * 200) = 50. The 4 pixels are the 2-pixel inset on each side set by ResetBar.
    ''' </summary>
    Public Sub SetPercent(ByVal fValue As Double, ByVal fScale As Double, ByVal bUpdateNow As Boolean)
        Dim fPercent As Double
        On Error Resume Next
        If bUpdateNow = False Then
            ' The field starts at the default Date, so the first call passes this test and
            ' redraws.
            If System.Math.Abs(DateDiff(DateInterval.Second, dLastUpdate, Now)) >= 1 Then
                bUpdateNow = True
            End If
        End If
        If bUpdateNow Then
            If fValue > fScale Then
                lblBar.Width = lblScale.Width - 4
            ElseIf fValue <= 0 Then
                lblBar.Width = 0
            Else
                fPercent = (fValue / fScale)
                lblBar.Width = CInt(fPercent * (lblScale.Width - 4))
            End If
            dLastUpdate = Now
            System.Windows.Forms.Application.DoEvents()

        End If

    End Sub
    Public Sub SetPercentToZero()
        Dim bHolding As Boolean
        On Error Resume Next
        ' The bar is hidden while it is reset so the move and resize are not drawn, then its
        ' earlier visibility is restored.
        bHolding = lblBar.Visible
        lblBar.Visible = False
        ResetBar()
        lblBar.Visible = bHolding
        System.Windows.Forms.Application.DoEvents()

    End Sub
    Private Sub ResetBar()
        Dim c As Label
        On Error Resume Next
        c = lblBar
        ' Sits the bar 2 pixels inside the scale label on every side, which matches the width
        ' minus 4 used in SetPercent.
        c.Left = lblScale.Left + 2
        c.Top = lblScale.Top + 2
        c.Height = lblScale.Height - 4
        c.Width = 1
        c.Width = 0
        c = Nothing

    End Sub
    Public Sub PercentOn()
        On Error Resume Next

        lblBar.Visible = False

        ResetBar()

        lblScale.Visible = True

        lblBar.Visible = True
        System.Windows.Forms.Application.DoEvents()

    End Sub
    Public Sub PercentOff()
        On Error Resume Next

        lblScale.Visible = False

        lblBar.Visible = False
        System.Windows.Forms.Application.DoEvents()

    End Sub
    Public Function Stopped() As Boolean
        On Error Resume Next

        ' Repeated pumping lets a pending stop click be handled before bStop is read.
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        Stopped = bStop

    End Function
    Public Sub StartModalSim(ByVal frmParent As Form)
        On Error Resume Next
        Icon = My.Resources.ico101
        bStop = False
        mParentForm = frmParent
        ' Without the control box, the window ends only through the stop button or StopModalSim.
        ControlBox = False
        If mParentForm Is Nothing Then
            Show()
        Else
            ' Disabling the parent and showing as its owner blocks input to it, yet Show returns
            ' at once so the caller's loop continues.
            mParentForm.Enabled = False
            Show(mParentForm)
        End If

    End Sub
    Public Sub StopModalSim()
        On Error Resume Next
        bStop = True
        Hide()
        If mParentForm Is Nothing Then
            Close()
        Else
            mParentForm.Enabled = True
            ' Toggling TopMost brings the re-enabled parent to the front.
            mParentForm.TopMost = True
            mParentForm.Show()
            mParentForm.TopMost = False
            Close()
            mParentForm = Nothing
        End If

    End Sub

    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        On Error Resume Next

        bStop = True
        ' Hides instead of closing, so the caller sees bStop through Stopped and then calls
        ' StopModalSim.
        Me.Hide()

    End Sub

    Private Sub frmStopPercent_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ResetBar()

    End Sub

    Private Sub frmStopPercent_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        ' Any close of the window also counts as a stop request.
        bStop = True

    End Sub
End Class
End Namespace
