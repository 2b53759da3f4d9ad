Namespace QUAVABEX
''' <summary>
''' Mono leaves the window under a dialog disabled when the dialog ends with Hide, not Close, as
''' most dialogs of the calendar and the phone book do (the login form among them). Once no dialog
''' is active, the topmost dialog still shown (or, with none, every window) is enabled again, as
''' Windows does. Both programs start it before their login.
''' </summary>
Module modFormsAfterDialog
    Private mKeepDisabled As Func(Of Form, Boolean)

    ''' <summary>
    ''' keepDisabled names a window the program keeps disabled itself (the calendar's while busy).
    ''' </summary>
    Public Sub StartEnableFormsAfterDialog(Optional ByVal keepDisabled As Func(Of Form, Boolean) = Nothing)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then Return
        mKeepDisabled = keepDisabled
        AddHandler Application.Idle, AddressOf EnableFormsAfterDialog
    End Sub

    ''' <summary>
    ''' Mono raises Idle on every thread that runs a message loop (the reminders' too), and each
    ''' enables its own windows. A form another thread opens or closes meanwhile ends the walk
    ''' over the open forms; the next Idle walks them again, so the loop of this thread runs on.
    ''' </summary>
    Private Sub EnableFormsAfterDialog(sender As Object, e As EventArgs)
        Dim shown As List(Of Form)
        Try
            shown = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso Not f.InvokeRequired).ToList()
        Catch ex As InvalidOperationException
            Return
        End Try
        If shown.Any(Function(f) f.Modal AndAlso f.Enabled) Then Return
        Dim top As Form = shown.LastOrDefault(Function(f) f.Modal)
        For Each f As Form In shown.Where(Function(x) Not x.Enabled AndAlso (top Is Nothing OrElse x Is top))
            If mKeepDisabled IsNot Nothing AndAlso mKeepDisabled(f) Then Continue For
            f.Enabled = True
        Next
    End Sub
End Module
End Namespace
