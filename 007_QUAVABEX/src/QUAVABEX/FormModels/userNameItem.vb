' Pairs a user ID with a display name and an inactive flag, and formats the name for lists.
Imports DorvaZa

Namespace QUAVABEX.FormModels
Public Class UserNameItem
    Public Property UserID As String
    Public Property UserName As String
    Public Property IsDisabled As Boolean

    ''' <summary>
    ''' A disabled user named Desk shows as "Desk (inactive)".
    ''' </summary>
    Public Function FormatUserName() As String
        If (Me.IsDisabled = True) Then
            Return Me.UserName + " (inactive)"
        Else
            Return Me.UserName
        End If
    End Function

End Class

End Namespace
