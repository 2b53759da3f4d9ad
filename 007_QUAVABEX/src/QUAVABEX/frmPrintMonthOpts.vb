' Holds a dialog of checkboxes for month calendar print options. SetupForm copies an
' AccCalMonthPrintOpts object into the checkboxes and clears bSaved. Save or Cancel then hides the
' form and sets bSaved to show which was pressed. SaveForm writes the checkboxes back into an
' options object. Each routine uses On Error Resume Next, so failing steps are skipped silently.
Option Strict Off
Option Explicit On
Namespace QUAVABEX
Partial Public Class frmPrintMonthOpts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only by Save. SetupForm and Cancel both set it back to False.
    ''' </summary>
    Public bSaved As Boolean


    Public Function SetupForm(ByRef uOpts As AccCalMonthPrintOpts) As Integer
        '--------------------------------------------
        ' populate form using opts object passed in
        '--------------------------------------------
        On Error Resume Next
        ' Resetting here means a reused form instance starts out unsaved.
        bSaved = False
        Icon = My.Resources.ico101


        With uOpts
            chkBlankPages.Checked = .BlankPages
            ' The day and item frames are set here directly because the CheckStateChanged handler
            ' only acts while the form is visible.
            fraDay.Visible = Not (chkBlankPages.Checked)
            fraItem.Visible = Not (chkBlankPages.Checked)

            chkAllDayEvents.Checked = .AllDayEvents
            chkAppts.Checked = .Appts
            chkComments.Checked = .Comments
            chkLocation.Checked = .Location
            chkCompletedTasks.Checked = .CompletedTasks
            ' With the contact feature disabled, the box is unchecked and hidden, so SaveForm then
            ' writes False to ContactLinks.
            If AccLogin4.gFeatureStatus.IsCalContactDisabled Then
                chkContactLinks.Checked = False
                chkContactLinks.Visible = False
            Else
                chkContactLinks.Checked = .ContactLinks
            End If
            chkDayColorDesc.Checked = .DayColorDescriptions
            chkEndTime.Checked = .EndTime
            chkDueDate.Checked = .DueDate
            chkPriority.Checked = .Priority
            chkStartTime.Checked = .StartTime
            chkSubject.Checked = .Subject
            chkTasks.Checked = .Tasks
        End With
    End Function

    Public Function SaveForm(ByRef uOpts As AccCalMonthPrintOpts) As Integer
        On Error Resume Next
        With uOpts
            .BlankPages = chkBlankPages.Checked
            ' No control maps to NoWeekends, so it is written False on every save.
            .NoWeekends = False
            .AllDayEvents = chkAllDayEvents.Checked
            .Appts = chkAppts.Checked

            .Comments = chkComments.Checked
            .Location = chkLocation.Checked

            .CompletedTasks = chkCompletedTasks.Checked
            .ContactLinks = chkContactLinks.Checked
            .DayColorDescriptions = chkDayColorDesc.Checked
            .EndTime = chkEndTime.Checked
            .DueDate = chkDueDate.Checked
            .Priority = chkPriority.Checked
            .StartTime = chkStartTime.Checked
            .Subject = chkSubject.Checked
            .Tasks = chkTasks.Checked
        End With

    End Function

    Private Sub chkBlankPages_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkBlankPages.CheckStateChanged
        On Error Resume Next
        'Hide all options for day and item if the user wants to print a blank calendar
        If Visible Then
            fraDay.Visible = Not (chkBlankPages.Checked)
            fraItem.Visible = Not (chkBlankPages.Checked)
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        bSaved = False
        ' Hide rather than Close keeps the instance alive, so bSaved and the checkboxes can still
        ' be read.
        Me.Hide()

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdSave.Click
        On Error Resume Next

        bSaved = True
        Me.Hide()

    End Sub

End Class
End Namespace
