' Data holder for a past search: its key, description, folder, date and criteria.
Namespace QUAVABEX
Public Class AccPBHistorySearchItem
    Public Property Key As String
    Public Property Description As String
    Public Property FolderID As String
    Public Property FolderName As String
    Public Property SearchDate As Date
    Public Property Criteria As AccItemIDs
End Class
End Namespace
