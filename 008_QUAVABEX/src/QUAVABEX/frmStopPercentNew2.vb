Namespace QUAVABEX
Public Class frmStopPercentNew2

    Public bStop As Boolean

    Public Event StopClicked As EventHandler(Of EventArgs)

    ' Notice 2008-11-27: Kludge to stop reentrant calls to ShowForm
    Private mShowing As Boolean
    Private mdLastUpdate As Date

    Protected Overridable Sub OnStopClicked(ByVal e As EventArgs)
        RaiseEvent StopClicked(Me, e)
    End Sub

    Public Sub ShowForm(ByVal fParent As Form)
        ' Repeat calls are ignored. mShowing is never cleared, so an instance is shown at most
        ' once through here.
        If mShowing = False Then
            ' 2008-08-29: Need this before showing in case SetProgress is called fast
            mdLastUpdate = DateTime.Now.AddDays(-1)
            ' 2008-11-27: Frees up problem stuff noted below.
            mShowing = True
            ' 2008-04-08: Default modal behavior deemed confusing for user
            ControlBox = False
            If Not fParent Is Nothing Then
                ' Notice 2008-11-27: A site apparently has multiple simulators where
                ' they stomp on each other.  Setting mShowing to true temporarily may
                ' have done the trick, thus the comments above.
                ' Notice 2008-03-28: Something very slow happens in bug 33218 in the
                ' Show method, invoked solely from the Windows GUI.  Supposedly Microsoft
                ' fixed this problem in the 3.5 incarnation of Framework.
                Show(fParent)
            Else
                Show()
            End If
            ' Paints now rather than waiting for the message loop.
            Refresh()
        End If
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStop.Click
        ' Leave the form open
        bStop = True
        ' The form stays open and only the flag and event change; the caller decides when to close
        ' it.
        lblStopping.Visible = True
        OnStopClicked(e)
    End Sub

    Public Sub SetProgress(ByVal iCount As Integer, ByVal iMax As Integer)
        ' Clamped so Value always lies within 0 to Maximum. SetProgress(150, 100) shows a full bar
        ' with Maximum 150.
        If iCount < 0 Then iCount = 0
        If iMax < 1 Then iMax = 1
        If iCount > iMax Then iMax = iCount
        ' 2008-08-29: Make GUI more responsive
        If (DateTime.Compare(mdLastUpdate.AddMilliseconds(500), DateTime.Now) < 0 OrElse
            iCount = 0 OrElse iCount = iMax) Then
            mdLastUpdate = DateTime.Now
            ' Assume bounds are okay.
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = iMax
            ProgressBar1.Value = iCount
        End If
    End Sub

End Class
End Namespace
