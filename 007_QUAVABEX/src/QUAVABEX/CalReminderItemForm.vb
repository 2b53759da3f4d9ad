Namespace QUAVABEX
''' <summary>
''' Edits the alarm time of one reminder. An appointment's reminder may be set relative to its
''' start ("15 minutes before"); a task's reminder, or any other, at a date and time. The model is
''' changed only on OK, which also sets IsSaved.
''' </summary>
Public Class CalReminderItemForm

    Public Property IsSaved As Boolean

    Private mModel As FormModels.CalReminderItem

    ''' <summary>
    ''' Minutes in one unit of cboUnit, in list order.
    ''' </summary>
    Private ReadOnly miUnitMinutes() As Integer = {1, 60, 1440}

    Public Function SetupForm(ByVal model As FormModels.CalReminderItem) As Integer
        mModel = model
        IsSaved = False
        Dim bCanBeRelative As Boolean = model.IsAppt AndAlso model.ApptStartDate.Year >= 1900 AndAlso model.ApptStartDate.Year <= 2099
        optRelative.Enabled = bCanBeRelative
        ' The relative amount is shown in the largest unit that divides it evenly.
        Dim lMinutes As Long = 15
        If bCanBeRelative Then lMinutes = Math.Max(0, DateDiff(DateInterval.Minute, model.AlarmDate, model.ApptStartDate))
        Dim iUnit As Integer = 0
        For i As Integer = miUnitMinutes.Length - 1 To 1 Step -1
            If lMinutes > 0 AndAlso lMinutes Mod miUnitMinutes(i) = 0 Then iUnit = i : Exit For
        Next
        cboUnit.SelectedIndex = iUnit
        numAmount.Value = Math.Min(numAmount.Maximum, lMinutes \ miUnitMinutes(iUnit))
        Dim dAlarm As Date = If(model.AlarmDate.Year >= 1900, model.AlarmDate, Date.Now)
        dtpDate.Value = dAlarm.Date
        dtpTime.Value = dAlarm
        optRelative.Checked = bCanBeRelative AndAlso (model.IsDisplayRelative OrElse model.IsNew)
        optAbsolute.Checked = Not optRelative.Checked
        optRelative_CheckedChanged(Nothing, Nothing)
        Return 0
    End Function

    ''' <summary>
    ''' The alarm the controls describe.
    ''' </summary>
    Public Function SelectedAlarmDate() As Date
        If optRelative.Checked Then
            Return mModel.ApptStartDate.AddMinutes(-CDbl(numAmount.Value) * miUnitMinutes(Math.Max(0, cboUnit.SelectedIndex)))
        End If
        Return dtpDate.Value.Date.AddHours(dtpTime.Value.Hour).AddMinutes(dtpTime.Value.Minute)
    End Function

    Private Sub optRelative_CheckedChanged(sender As Object, e As EventArgs) Handles optRelative.CheckedChanged
        numAmount.Enabled = optRelative.Checked
        cboUnit.Enabled = optRelative.Checked
        dtpDate.Enabled = Not optRelative.Checked
        dtpTime.Enabled = Not optRelative.Checked
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        mModel.AlarmDate = SelectedAlarmDate()
        mModel.IsDisplayRelative = optRelative.Checked
        IsSaved = True
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
End Namespace
