' Search criteria with defaults of empty text and a one-day range starting on today's date, taken
' when the object is created. Setting_StartOnMonday is supplied by the caller, not entered on the
' form.
Namespace QUAVABEX.FormModels
Public Class CalSearchOptions

#Region "Public Properties"

    Public Property SearchFor As String = ""
    Public Property SubjectOnly As Boolean
    Public Property CommentOnly As Boolean
    Public Property SearchExact As Boolean

    Public Property StartDate As Date = Date.Now.Date
    Public Property TotalDays As Integer = 1

    Public Property ContactFirstName As String = ""
    Public Property ContactLastName As String = ""
    Public Property ContactCompany As String = ""


    'Items not set on the form
    Public Property Setting_StartOnMonday As Boolean

#End Region

End Class
End Namespace
