Namespace My
    ''' <summary>
    ''' The start: log in, then set up the calendar window, which becomes the main form. When
    ''' either step fails (or the login is cancelled) the program ends here.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Global.QUAVABEX.mMainCal.MainLogin()
            If Global.QUAVABEX.AccLogin4.gCurrentUser Is Nothing OrElse Not Global.QUAVABEX.AccLogin4.gCurrentUser.LoggedIn Then
                e.Cancel = True
                Return
            End If
            Global.QUAVABEX.mMainCal.MainStartup()
            Dim frm As Global.QUAVABEX.frmAccCalMain = Global.QUAVABEX.mMainCal.gCalFrm
            If frm Is Nothing OrElse frm.IsDisposed OrElse Not frm.Enabled Then
                e.Cancel = True
            ElseIf Environment.OSVersion.Platform <> PlatformID.Win32NT Then
                AddHandler System.Windows.Forms.Application.Idle, AddressOf EnableFormsAfterDialog
            End If
        End Sub

        ''' <summary>
        ''' Mono disables the other windows while a dialog is shown and enables them again only when
        ''' the dialog is closed, not when it is hidden, which is how this program's dialogs end.
        ''' Once no dialog is open, the windows are enabled again, as Windows does; the calendar
        ''' window stays disabled while it is busy, as the program sets it.
        ''' </summary>
        Private Sub EnableFormsAfterDialog(sender As Object, e As EventArgs)
            Try
                Dim forms As New List(Of Form)(System.Windows.Forms.Application.OpenForms.Cast(Of Form)())
                If forms.Exists(Function(f) f.Modal AndAlso f.Visible) Then Return
                For Each f As Form In forms
                    If f.InvokeRequired OrElse f.Enabled Then Continue For
                    If f Is Global.QUAVABEX.mMainCal.gCalFrm AndAlso
                       Global.QUAVABEX.mMainCal.gCalFrm.AppStatus <> Global.QUAVABEX.mMainCal.accCalStatus_Normal Then Continue For
                    f.Enabled = True
                Next
            Catch
            End Try
        End Sub
    End Class
End Namespace
