Namespace QUAVABEX
''' <summary>
''' Asks what to do with the series of a repeating appointment: change its end, delete it all, or
''' undo the repeat and keep this one appointment. Cancel leaves all three flags False.
''' </summary>
Public Class CalRepeatOpenForm

    Public Property DoEditEndDate As Boolean
    Public Property DoDelete As Boolean
    Public Property DoUndoRepeat As Boolean

    Private Sub cmdChoice_Click(sender As Object, e As EventArgs) Handles cmdEditEndDate.Click, cmdDelete.Click, cmdUndoRepeat.Click
        DoEditEndDate = sender Is cmdEditEndDate
        DoDelete = sender Is cmdDelete
        DoUndoRepeat = sender Is cmdUndoRepeat
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
End Namespace
