Imports System.Security.AccessControl


Namespace QUAVABEX.Api.ModelsEx

  ''' <summary> Prepare the Message from Permissions </summary>
  Public NotInheritable Class PermissionDeniedEx

    Private Sub New()
    End Sub

    ''' <summary> Prepare the Message from Permissions </summary>
    Public Shared Function Message(pm As DorvaZa.PermissionDeniedBase) As String
      ' pm must not be Nothing. Not found takes precedence over already deleted, and an empty
      ' string means nothing was denied.
      If pm.PermissionDenied Then
        If pm.NotFound Then
          Return "The item is not found."
        ElseIf pm.AlreadyDeleted Then
          Return "The item is already deleted."
        Else
          Return "You do not have permission for the requested operation."
        End If
      Else
        Return ""
      End If
    End Function


  End Class

End Namespace
