' Lets the user add and delete reminders in a list the caller passes in. SetupForm keeps a
' reference to that list, so additions and removals change the caller's list directly. LoadList
' refills the list box after each change and selects the first entry, and IsChanged records
' whether anything was added or removed.
Imports QUAVABEX

Namespace QUAVABEX
Public Class CalReminderListForm
    Public IsChanged As Boolean = False
    Dim mList As List(Of FormModels.CalReminderItem)
    Dim mNewModel As FormModels.CalReminderItem
    Public Sub SetupForm(ByVal ReminderList As List(Of FormModels.CalReminderItem), ByVal NewReminderModel As FormModels.CalReminderItem)
        Me.IsChanged = False
        mList = ReminderList
        mNewModel = NewReminderModel
        LoadList()
    End Sub
    Private Sub LoadList()
        lstReminders.Items.Clear()
        For Each m As FormModels.CalReminderItem In mList
            lstReminders.Items.Add(m)
        Next
        If lstReminders.Items.Count > 0 Then
            lstReminders.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmdNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNew.Click
        On Error Resume Next
        Dim R As FormModels.CalReminderItem = New FormModels.CalReminderItem
        ' The new reminder is prepared through the template's Copy method. It is added only if the
        ' item dialog reports it saved, so a cancelled dialog leaves the list untouched.
        mNewModel.Copy(R)
        Dim f As CalReminderItemForm = New CalReminderItemForm
        f.SetupForm(R)
        f.ShowDialog(Me)
        If f.IsSaved = True Then
            Me.IsChanged = True
            mList.Add(R)
            LoadList()
        End If
        f.Dispose()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        On Error Resume Next
        Dim R As FormModels.CalReminderItem
        If lstReminders.SelectedItem Is Nothing Then Return
        R = DirectCast(lstReminders.SelectedItem, FormModels.CalReminderItem)
        If ShowMsgBoxYesNoSmall(Me, vbNewLine & "Are you sure you want to delete the selected reminder?", "Delete Reminder", False, False, False, False, False) = True Then
            Me.IsChanged = True
            mList.Remove(R)
            LoadList()
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' Hides rather than disposes the form, so IsChanged stays readable.
        Me.Hide()
    End Sub
End Class
End Namespace
