' Lets the user choose a text size level from 0 to 3 on a trackbar, previews it on Label1 and
' reports the level through the OK event. SetupForm applies the starting level and an optional
' auto-close delay in seconds. Each scroll restarts the countdown, so the form closes once that
' many seconds pass without movement. Only the OK button raises OK. Escape or the timer closes the
' form without reporting, and FormClosed disposes the timer.
Namespace QUAVABEX
Public Class frmTextSize
    ''' <summary>
    ''' The handler receives the trackbar level, not a point size.
    ''' </summary>
    Public Delegate Sub OKEventHandler(ByVal iTextSize As Integer)
    Public Event OK As OKEventHandler

    Public Sub SetupForm(ByVal iTextSize As Integer, ByVal iTimerIntervalSeconds As Integer)
        miTimerIntervalSeconds = iTimerIntervalSeconds

        Me.SetSize(iTextSize)

        Me.myStartTimer()
    End Sub
    Private WithEvents mTimer As Timer
    Private miTimerIntervalSeconds As Integer
    Private Sub myStartTimer()
        ' A delay of zero or less never creates or starts the timer.
        If miTimerIntervalSeconds > 0 Then
            If mTimer Is Nothing Then
                mTimer = New Timer
            End If

            ' Turning the timer off and on restarts the full interval. For example, 5 seconds
            ' becomes 5000 ms, counted from the latest scroll.
            mTimer.Enabled = False
            mTimer.Interval = miTimerIntervalSeconds * 1000
            mTimer.Enabled = True
        End If
    End Sub
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        SetSize(TrackBar1.Value)
        myStartTimer()
    End Sub

    Private Sub SetSize(ByVal iTextSize As Integer)
        Try
            ' Out-of-range levels are clamped, so 7 becomes 3 and gives 14.25 points.
            If iTextSize < 0 Then
                iTextSize = 0
            ElseIf iTextSize > 3 Then
                iTextSize = 3
            End If

            Dim sngTextSize As Single
            Select Case iTextSize
            Case 1
                sngTextSize = 11.25
            Case 2
                sngTextSize = 12.75
            Case 3
                sngTextSize = 14.25
            Case Else
                sngTextSize = 9.75
            End Select

            ' A new Font is built only when the size actually changes.
            If Label1.Font.SizeInPoints <> sngTextSize Then
                Label1.Font = New Font(Label1.Font.FontFamily, sngTextSize)
            End If

            ' This syncs the trackbar when the call comes from SetupForm. After a scroll the
            ' values already match.
            If TrackBar1.Value <> iTextSize Then
                TrackBar1.Value = iTextSize
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        RaiseEvent OK(TrackBar1.Value)
        Me.Close()
    End Sub

    Private Sub frmTextSize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mTimer.Tick
        ' Stopping the timer first prevents a second tick while the form is closing.
        mTimer.Enabled = False

        Me.Close()
    End Sub

    Private Sub frmTextSize_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The timer exists only if a positive delay was given.
        If mTimer IsNot Nothing Then
            mTimer.Enabled = False
            mTimer.Dispose()
            mTimer = Nothing
        End If
    End Sub
End Class
End Namespace
