Namespace QUAVABEX
''' <summary>
''' The entry point: the login, then the startup that creates and shows the main window, then the
''' message loop on it. Each step stops the run unless the one before it succeeded.
''' </summary>
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        StartEnableFormsAfterDialog()
        MainLogin()
        If AccLogin4.gCurrentUser Is Nothing OrElse Not AccLogin4.gCurrentUser.LoggedIn Then Return
        MainStartup()
        If gDbmainFrm IsNot Nothing AndAlso Not gDbmainFrm.IsDisposed Then
            Application.Run(gDbmainFrm)
        End If
    End Sub
End Module
End Namespace
