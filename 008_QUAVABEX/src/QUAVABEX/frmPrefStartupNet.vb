' Startup preferences dialog. SetupForm stores the settings object and shows its values as radio
' button choices, hiding the calendar and IXRERIA frames when gFeatureStatus turns those features
' off. Save copies the choices back into that same stored object through its Set methods, then
' hides the form. Cancel only hides it. SetupForm must run before Save, which writes to whatever
' it stored.
Option Strict Off
Option Explicit On

Imports QUAVABEX.AccPBUserSettingsNet


Namespace QUAVABEX
Partial Public Class frmPrefStartupNet
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Set by SetupForm and written to by myCopyFromForm when Save is clicked.
	''' </summary>
	Private mUserSettings As AccPBUserSettingsNet


    Public Sub SetupForm(ByVal uUserSettings As AccPBUserSettingsNet)

        ' With On Error Resume Next, a failing step, such as loading the icon resource, is skipped
        ' and the remaining controls are still set.
        On Error Resume Next

        Me.Icon = My.Resources.ico101
        mUserSettings = uUserSettings
        With mUserSettings
            If (gFeatureStatus.IsDisableStartCalendar) Then
                Me.FrameCalendar.Visible = False
            Else
                ' AlwaysNormal is tested before AlwaysMin, so if both flags are true optCal1 is
                ' chosen; if neither is true, optCal0 (never) is chosen.
                If .IsStartCalendar_AlwaysNormal = True Then
                    optCal1.Checked = True
                ElseIf .IsStartCalendar_AlwaysMin = True Then
                    optCal2.Checked = True
                Else
                    optCal0.Checked = True
                End If

                lblReminders.Visible = Not gFeatureStatus.IsReminderDisabled

            End If

            If (gFeatureStatus.IsDisableStartIXRERIA) Then
                Me.FrameIxreria.Visible = False
            Else
                If (.IsStartIXRERIA_Always = True) Then optToolBar1.Checked = True Else optToolBar0.Checked = True
            End If

            If (.IsUpdates_Every2Weeks = True) Then
                Me.optAccAuto1.Checked = True
            Else
                Me.optAccAuto0.Checked = True
            End If

        End With

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error Resume Next
        myCopyFromForm(mUserSettings)
        Hide()
    End Sub

    Private Sub myCopyFromForm(ByVal uUserSettings As AccPBUserSettingsNet)
        With uUserSettings
            ' A disabled section is not written, so its stored setting keeps its earlier value.
            If (gFeatureStatus.IsDisableStartCalendar = False) Then
                If optCal2.Checked = True Then
                    .SetStartCalendar_AlwaysMin()
                ElseIf optCal1.Checked = True Then
                    .SetStartCalendar_AlwaysNormal()
                Else
                    .SetStartCalendar_Never()
                End If
            End If

            If (gFeatureStatus.IsDisableStartIXRERIA = False) Then
                If optToolBar1.Checked Then
                    .SetStartIXRERIA_Always()
                Else
                    .SetStartIXRERIA_Never()
                End If
            End If

            ' The update choice has no feature switch, so it is written on every save.
            If (optAccAuto1.Checked) Then
                .SetUpdates_Every2Weeks()
            Else
                .SetUpdates_Never()
            End If
        End With

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        ' Closing without saving leaves the settings object unchanged.
        Hide()
    End Sub

End Class

End Namespace
