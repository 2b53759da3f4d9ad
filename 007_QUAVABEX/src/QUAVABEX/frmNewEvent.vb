Namespace QUAVABEX
''' <summary>
''' Asks which kind of item to create (appointment, all-day event or task); at most one flag is
''' set, none when cancelled.
''' </summary>
Public Class frmNewEvent

    Public bNewAppt As Boolean
    Public bNewAllDay As Boolean
    Public bNewTask As Boolean

    Public Sub SetupForm(ByVal sCaption As String)
        lblCaption.Text = sCaption
        bNewAppt = False
        bNewAllDay = False
        bNewTask = False
    End Sub

    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNewAppt.Click, cmdNewAllDay.Click, cmdNewTask.Click
        bNewAppt = sender Is cmdNewAppt
        bNewAllDay = sender Is cmdNewAllDay
        bNewTask = sender Is cmdNewTask
        DialogResult = DialogResult.OK
        Hide()
    End Sub
End Class
End Namespace
