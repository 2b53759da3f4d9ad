Namespace My
    ''' <summary>
    ''' The start: log in, then set up the calendar window, which becomes the main form. When
    ''' either step fails (or the login is cancelled) the program ends here.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' The calendar window stays disabled while it is busy, as the program sets it.
            Global.QUAVABEX.modFormsAfterDialog.StartEnableFormsAfterDialog(
                Function(f) f Is Global.QUAVABEX.mMainCal.gCalFrm AndAlso Global.QUAVABEX.mMainCal.gCalFrm.AppStatus <> Global.QUAVABEX.mMainCal.accCalStatus_Normal)
            Global.QUAVABEX.mMainCal.MainLogin()
            If Global.QUAVABEX.AccLogin4.gCurrentUser Is Nothing OrElse Not Global.QUAVABEX.AccLogin4.gCurrentUser.LoggedIn Then
                e.Cancel = True
                Return
            End If
            Global.QUAVABEX.mMainCal.MainStartup()
            Dim frm As Global.QUAVABEX.frmAccCalMain = Global.QUAVABEX.mMainCal.gCalFrm
            If frm Is Nothing OrElse frm.IsDisposed OrElse Not frm.Enabled Then
                e.Cancel = True
            End If
        End Sub
    End Class
End Namespace
