Namespace QUAVABEX
''' <summary>
''' Asks which kind of item to create (appointment, all-day event or task); at most one flag is
''' set, none when cancelled.
''' </summary>
Public Class frmNewEvent
    Inherits System.Windows.Forms.Form

    Public bNewAppt As Boolean
    Public bNewAllDay As Boolean
    Public bNewTask As Boolean

    Private ReadOnly lblCaption As New Label

    Public Sub New()
        MyBase.New()
        Text = "New"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 190)
        Font = New Font("Segoe UI", 9.75!)
        lblCaption.SetBounds(12, 10, 276, 24)
        Controls.Add(lblCaption)
        AddButton("New &Appointment", 40, Sub() bNewAppt = True)
        AddButton("New A&ll Day Event", 76, Sub() bNewAllDay = True)
        AddButton("New &Task", 112, Sub() bNewTask = True)
        Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        cmdCancel.SetBounds(204, 152, 84, 30)
        Controls.Add(cmdCancel)
        CancelButton = cmdCancel
    End Sub

    Public Sub SetupForm(ByVal sCaption As String)
        lblCaption.Text = sCaption
        bNewAppt = False
        bNewAllDay = False
        bNewTask = False
    End Sub

    Private Sub AddButton(ByVal sText As String, ByVal iTop As Integer, ByVal choose As Action)
        Dim cmd As New Button With {.Text = sText}
        cmd.SetBounds(12, iTop, 276, 30)
        AddHandler cmd.Click, Sub()
                                  choose()
                                  DialogResult = DialogResult.OK
                                  Hide()
                              End Sub
        Controls.Add(cmd)
    End Sub
End Class
End Namespace
