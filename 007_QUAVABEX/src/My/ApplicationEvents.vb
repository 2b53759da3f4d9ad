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
        ''' Mono leaves the window under a dialog disabled when the dialog ends with Hide, not Close, as
        ''' this program's dialogs do. Once no dialog is active, the topmost dialog still shown (or,
        ''' with none, every window) is enabled again, as Windows does; the calendar window stays
        ''' disabled while it is busy, as the program sets it.
        ''' </summary>
        Private Sub EnableFormsAfterDialog(sender As Object, e As EventArgs)
            Dim shown As List(Of Form) = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso Not f.InvokeRequired).ToList()
            If shown.Any(Function(f) f.Modal AndAlso f.Enabled) Then Return
            Dim top As Form = shown.LastOrDefault(Function(f) f.Modal)
            For Each f As Form In shown.Where(Function(x) Not x.Enabled AndAlso (top Is Nothing OrElse x Is top))
                If f Is Global.QUAVABEX.mMainCal.gCalFrm AndAlso
                   Global.QUAVABEX.mMainCal.gCalFrm.AppStatus <> Global.QUAVABEX.mMainCal.accCalStatus_Normal Then Continue For
                f.Enabled = True
            Next
        End Sub
    End Class
End Namespace
