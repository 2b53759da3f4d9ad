' Decides whether the application should run as DPI-friendly by running a helper executable next
' to it and then reading a current-user registry value. Only a trimmed value of "1" counts as
' True.
Namespace QUAVABEX
Public NotInheritable Class ContactEditForm_DpiTest
  Private Sub New()
  End Sub

  Public Shared Function DpiFriendly() As Boolean
    Try
      Const kExeName = "dpitest.exe"
      Const kValueDefault = "1"
      Const kValueName = "IsDpiFriendly"

      Dim exePath = System.IO.Path.Combine(My.Application.Info.DirectoryPath, kExeName)
      If (System.IO.File.Exists(exePath)) Then
        Dim process As New clsShellExec3
        ' The helper runs to completion, with a limit of 30, before the registry is read.
        process.StartProcessAndWait(30, exePath, "", "")

        Dim value = kValueDefault
        Dim reg2 As New clsRegistry2()
        reg2.SetKeyRootToCurrentUser()
        reg2.GetKeyValue("Software\Contoso Works\Office Accelerator\IsDpiFriendly", kValueName, value, kValueDefault)

        Return value.Trim.Equals("1")
      End If
    Catch
    End Try
    ' Reached when the helper is missing or any step throws.
    Return False
  End Function

End Class
End Namespace
