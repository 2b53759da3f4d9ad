Option Explicit On

Namespace QUAVABEX
''' <summary>
''' Shows a progress bar and a message that other threads may update. Each public setter checks
''' InvokeRequired and, off the UI thread, queues itself onto the form's thread through BeginInvoke
''' with a matching delegate, so the caller returns without waiting. The Stop button disables itself
''' and raises StopClicked for the owner to handle.
''' </summary>
Public Class AccProgressForm
    ''' <summary>
    ''' These delegate signatures match the setters so that BeginInvoke can re-enter the same method
    ''' on the UI thread.
    ''' </summary>
    Delegate Sub InvokeSetupProgress(ByVal iMaximum As Integer, ByVal iMinimum As Integer, ByVal iValue As Integer)
    Delegate Sub InvokeSetProgressValue(ByVal iValue As Integer)
    Delegate Sub InvokeSetMessage(ByVal sMsg As String)

    Public Event StopClicked()

    Public Sub SetupProgress(ByVal iMaximum As Integer, ByVal iMinimum As Integer, ByVal iValue As Integer)
        On Error Resume Next

        ' This may be called from a different (non-GUI) thread.
        If Me.InvokeRequired Then
            ' Once re-entered on the UI thread, InvokeRequired is false and the call takes the
            ' Else branch.
            Me.BeginInvoke(New InvokeSetupProgress(AddressOf SetupProgress), _
                                                                New Object() {iMaximum, iMinimum, iValue})

        Else
            ' With On Error Resume Next, a Value outside the new range raises an error that is
            ' skipped silently.
            ProgressBar1.Minimum = iMinimum
            ProgressBar1.Maximum = iMaximum
            ProgressBar1.Value = iValue
        End If
    End Sub
    Public Sub SetProgressValue(ByVal iValue As Integer)
        On Error Resume Next

        ' This may be called from a different (non-GUI) thread.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New InvokeSetProgressValue(AddressOf SetProgressValue), _
                                                                New Object() {iValue})

        Else
            ProgressBar1.Value = iValue
            ' Refresh repaints at once instead of waiting for the message loop.
            ProgressBar1.Refresh()
        End If
    End Sub
    Public Sub SetMessage(ByVal sMsg As String)
        On Error Resume Next

        ' This may be called from a different (non-GUI) thread.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New InvokeSetMessage(AddressOf SetMessage), _
                                                                New Object() {sMsg})

        Else
            lblMessage.Text = sMsg
            lblMessage.Refresh()
        End If
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        On Error Resume Next
        ' Disabling first stops repeated clicks from raising StopClicked again.
        cmdStop.Enabled = False
        cmdStop.Refresh()
        RaiseEvent StopClicked()

    End Sub

End Class
End Namespace
