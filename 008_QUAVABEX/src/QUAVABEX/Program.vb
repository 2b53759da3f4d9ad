Namespace QUAVABEX
''' <summary>
''' The entry point: the login, then the startup that creates and shows the main window, then the
''' message loop on it. Each step stops the run unless the one before it succeeded.
''' </summary>
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        MainLogin()
        If AccLogin4.gCurrentUser Is Nothing OrElse Not AccLogin4.gCurrentUser.LoggedIn Then Return
        MainStartup()
        If gDbmainFrm IsNot Nothing AndAlso Not gDbmainFrm.IsDisposed Then
            If Environment.OSVersion.Platform <> PlatformID.Win32NT Then AddHandler Application.Idle, AddressOf EnableFormsAfterDialog
            Application.Run(gDbmainFrm)
        End If
    End Sub

    ''' <summary>
    ''' Mono leaves the window under a dialog disabled when the dialog ends with Hide, not Close, as
    ''' most of this program's dialogs do. Once no dialog is active, the topmost dialog still shown
    ''' (or, with none, every window) is enabled again, as Windows does.
    ''' </summary>
    Private Sub EnableFormsAfterDialog(sender As Object, e As EventArgs)
        Dim shown As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso Not f.InvokeRequired).ToList()
        If shown.Any(Function(f) f.Modal AndAlso f.Enabled) Then Return
        Dim top As Form = shown.LastOrDefault(Function(f) f.Modal)
        For Each f As Form In shown.Where(Function(x) Not x.Enabled AndAlso (top Is Nothing OrElse x Is top))
            f.Enabled = True
        Next
    End Sub
End Module
End Namespace
