' Holds an item's current assignee and assigner, the chosen replacements, the users to pick from
' and result flags, and reports whether anything changed.
Imports System.Collections.Generic
Imports DorvaZa

Namespace QUAVABEX.FormModels
Public Class CalReassign
    Public Property ItemID As String

    Public Property AssignedToUid As String
    Public Property AssignedByUid As String
    Public Property NewAssignedToUid As String
    Public Property NewAssignedByUid As String
    Public Property UserNames As List(Of UserNameItem)

    Public Property Result_Save As Boolean
    Public Property Result_Copy As Boolean
    Public Property Result_Edit As Boolean

    ''' <summary>
    ''' True when either ID differs from its New counterpart; VB string comparison treats Nothing
    ''' and an empty string as equal, so that pair counts as unchanged.
    ''' </summary>
    Public Function IsChanged() As Boolean
        Return Me.AssignedToUid <> Me.NewAssignedToUid OrElse _
            Me.AssignedByUid <> Me.NewAssignedByUid
    End Function
End Class

End Namespace
