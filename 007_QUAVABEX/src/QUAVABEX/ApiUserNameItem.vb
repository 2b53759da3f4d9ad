' Builds display names for user records and marks disabled users as inactive.
Imports DorvaZa.UserName

Namespace QUAVABEX
    Public NotInheritable Class ApiUserNameItem

        Public Shared Function FormatName(obj As UserNameItem) As String
            FormatName = FirstAndLastName(obj)
            If obj IsNot Nothing AndAlso obj.IsDisabled Then
                FormatName &= " (inactive)"
            End If
        End Function
        ''' <summary>
        ''' Turns a null First or Last into an empty string on the item itself. It then trims each
        ''' part and the joined text, so a missing part leaves no stray space: First " A " with Last
        ''' Nothing gives "A".
        ''' </summary>
        Public Shared Function FirstAndLastName(obj As UserNameItem) As String
            If obj Is Nothing Then Return ""
            If obj.First Is Nothing Then obj.First = ""
            If obj.Last Is Nothing Then obj.Last = ""
            FirstAndLastName = obj.First.Trim & " " & obj.Last.Trim
            FirstAndLastName = FirstAndLastName.Trim
        End Function
    End Class

End Namespace
