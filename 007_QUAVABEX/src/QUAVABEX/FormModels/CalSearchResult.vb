' Tells the caller what to do after a search: go to a day, edit one task or appointment, or delete
' the listed ids, each signaled by its Do flag.
Namespace QUAVABEX.FormModels
Public Class CalSearchResult

    Public Property DoGoToDay As Boolean
    Public Property GoToDate As Date

    Public Property DoEditTask As Boolean
    Public Property EditTaskID As String

    Public Property DoEditAppt As Boolean
    Public Property EditApptID As String

    Public Property DoDelete As Boolean
    Public Property DeleteTaskIDs As List(Of String)
    Public Property DeleteApptIDs As List(Of String)

End Class
End Namespace
