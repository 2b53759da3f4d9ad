' Lets the user add and delete reminders in a list owned by the caller, changing that list in
' place. SetupForm must run first to supply the list and the template used for new items. Each
' saved add or confirmed delete sets IsChanged and rebuilds the list box. OK only hides the form,
' so the caller can still read IsChanged afterwards.
Imports QUAVABEX.FormModels

Namespace QUAVABEX
Public Class CalReminderListForm

    Public IsChanged As Boolean

    Private mList As List(Of CalReminderItem)
    Private mNewModel As CalReminderItem

    Public Sub SetupForm(ReminderList As List(Of CalReminderItem), NewReminderModel As CalReminderItem)

        IsChanged = False
        mList = ReminderList
        mNewModel = NewReminderModel

        LoadList()

    End Sub

    Private Sub LoadList()

        lstReminders.Items.Clear()
        For Each ReminderModel In mList
            lstReminders.Items.Add(ReminderModel)
        Next
        ' Selecting the first entry gives Delete a current item; an empty list leaves nothing
        ' selected.
        If lstReminders.Items.Count > 0 Then
            lstReminders.SelectedIndex = 0
        End If

    End Sub

    Private Sub cmdNew_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdNew.Click
        On Error Resume Next

        Dim newModel As New CalReminderItem
        ' The fresh item is passed to the template's Copy before editing. It joins mList only if
        ' the editor reports a save, so cancelling leaves the list untouched.
        mNewModel.Copy(newModel)

        Using frm As New CalReminderItemForm
            frm.SetupForm(newModel)
            frm.ShowDialog(Me)
            If frm.IsSaved Then
                IsChanged = True
                mList.Add(newModel)
                LoadList()
            End If
        End Using
    End Sub

    Private Sub cmdDelete_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDelete.Click

        On Error Resume Next

        If lstReminders.SelectedItem IsNot Nothing Then
            Dim CalReminderModel As CalReminderItem = lstReminders.SelectedItem

            If ShowMsgBoxYesNoSmall(Me, Environment.NewLine & "Are you sure you want to delete the selected reminder?", "Delete Reminder", False, False, False, False) Then
                IsChanged = True
                mList.Remove(CalReminderModel)
                LoadList()
            End If
        End If
    End Sub

    Private Sub cmdOK_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdOK.Click
        Me.Hide()

    End Sub
End Class
End Namespace
