Namespace QUAVABEX
''' <summary>
''' Edits the alarm time of one reminder. An appointment's reminder may be set relative to its
''' start ("15 minutes before"); a task's reminder, or any other, at a date and time. The model is
''' changed only on OK, which also sets IsSaved.
''' </summary>
Public Class CalReminderItemForm
    Inherits System.Windows.Forms.Form

    Public Property IsSaved As Boolean

    Private mModel As FormModels.CalReminderItem
    Private ReadOnly optRelative As New RadioButton
    Private ReadOnly optAbsolute As New RadioButton
    Private ReadOnly numAmount As New NumericUpDown
    Private ReadOnly cboUnit As New ComboBox
    Private ReadOnly lblBefore As New Label
    Private ReadOnly dtpDate As New DateTimePicker
    Private ReadOnly dtpTime As New DateTimePicker
    Private ReadOnly cmdOK As New Button
    Private ReadOnly cmdCancel As New Button

    ''' <summary>
    ''' Minutes in one unit of cboUnit, in list order.
    ''' </summary>
    Private ReadOnly miUnitMinutes() As Integer = {1, 60, 1440}

    Public Sub New()
        MyBase.New()
        Text = "Reminder"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(380, 150)
        Font = New Font("Segoe UI", 9.75!)

        optRelative.SetBounds(12, 14, 20, 24)
        numAmount.SetBounds(36, 14, 70, 24)
        numAmount.Maximum = 9999
        cboUnit.SetBounds(112, 14, 100, 24)
        cboUnit.DropDownStyle = ComboBoxStyle.DropDownList
        cboUnit.Items.AddRange(New Object() {"minutes", "hours", "days"})
        lblBefore.SetBounds(218, 17, 150, 24)
        lblBefore.Text = "before the start"
        optAbsolute.SetBounds(12, 54, 20, 24)
        dtpDate.SetBounds(36, 54, 176, 24)
        dtpDate.Format = DateTimePickerFormat.Short
        dtpTime.SetBounds(218, 54, 110, 24)
        dtpTime.Format = DateTimePickerFormat.Time
        dtpTime.ShowUpDown = True
        cmdOK.SetBounds(194, 108, 84, 30)
        cmdOK.Text = "OK"
        cmdCancel.SetBounds(284, 108, 84, 30)
        cmdCancel.Text = "Cancel"
        cmdCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {optRelative, numAmount, cboUnit, lblBefore, optAbsolute, dtpDate, dtpTime, cmdOK, cmdCancel})
        AcceptButton = cmdOK
        CancelButton = cmdCancel
        AddHandler cmdOK.Click, AddressOf cmdOK_Click
        AddHandler optRelative.CheckedChanged, AddressOf optRelative_CheckedChanged
    End Sub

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

    Private Sub optRelative_CheckedChanged(sender As Object, e As EventArgs)
        numAmount.Enabled = optRelative.Checked
        cboUnit.Enabled = optRelative.Checked
        dtpDate.Enabled = Not optRelative.Checked
        dtpTime.Enabled = Not optRelative.Checked
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs)
        mModel.AlarmDate = SelectedAlarmDate()
        mModel.IsDisplayRelative = optRelative.Checked
        IsSaved = True
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
End Namespace
