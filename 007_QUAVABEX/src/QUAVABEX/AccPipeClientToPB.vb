' Points the pipe client at "oapbserver", matching the server by visible window text and the
' oadbook.exe module while skipping the app-title check.
Namespace QUAVABEX
Public Class AccPipeClientToPB
  Inherits AccPipeClient

  Public Sub New()

    Me.ServerClientName = "oapb"

    mbCheckServerAppTitle = False
    msServerAppTitle = "Office Accelerator Phone Book"

    mbCheckServerWindowText = True
    msServerWindowText = "Office Accelerator Phone Book"

    mbServerWindowMustBeVisible = True
    msServerWindowAppModule = "oadbook.exe"

    Me.ConnectTo = "oapbserver"

  End Sub

End Class
End Namespace
