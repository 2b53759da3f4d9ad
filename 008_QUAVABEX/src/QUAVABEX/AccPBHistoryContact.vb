' Data holder that pairs an entry ID and description with an access date and a new-entry flag.
Namespace QUAVABEX
Public Class AccPBHistoryContact
    Public Property Description As String
    Public Property EntryID As String
    Public Property AccessDate As Date
    Public Property IsNew As Boolean
End Class
End Namespace
