Namespace QUAVABEX
''' <summary>
''' Asks what to do with the series of a repeating appointment: change its end, delete it all, or
''' undo the repeat and keep this one appointment. Cancel leaves all three flags False.
''' </summary>
Public Class CalRepeatOpenForm
    Inherits System.Windows.Forms.Form

    Public Property DoEditEndDate As Boolean
    Public Property DoDelete As Boolean
    Public Property DoUndoRepeat As Boolean

    Public Sub New()
        MyBase.New()
        Text = "Repeating Appointment"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(340, 190)
        Font = New Font("Segoe UI", 9.75!)
        Dim lbl As New Label With {.Text = "This appointment repeats. What would you like to do?"}
        lbl.SetBounds(12, 2, 316, 38)
        Controls.Add(lbl)
        AddButton("Change the &End of the Repeats", 40, Sub() DoEditEndDate = True)
        AddButton("&Delete All the Repeats", 76, Sub() DoDelete = True)
        AddButton("&Undo the Repeat (keep this one)", 112, Sub() DoUndoRepeat = True)
        Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        cmdCancel.SetBounds(244, 152, 84, 30)
        Controls.Add(cmdCancel)
        CancelButton = cmdCancel
    End Sub

    Private Sub AddButton(ByVal sText As String, ByVal iTop As Integer, ByVal choose As Action)
        Dim cmd As New Button With {.Text = sText}
        cmd.SetBounds(12, iTop, 316, 30)
        AddHandler cmd.Click, Sub()
                                  choose()
                                  DialogResult = DialogResult.OK
                                  Close()
                              End Sub
        Controls.Add(cmd)
    End Sub
End Class
End Namespace
