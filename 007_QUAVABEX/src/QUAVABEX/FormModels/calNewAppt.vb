' Holds the fields of a new-appointment form as plain auto-properties with no logic: the assignee,
' the users to pick from, the appointment details, the contact link, result flags and display
' settings.
Imports DorvaZa

Namespace QUAVABEX.FormModels
Public Class CalNewAppt
    Public Property AssignedToUid As String
    ''' <summary>
    ''' Nothing creates this list, so it stays Nothing until a caller assigns one.
    ''' </summary>
    Public Property UserNames As List(Of UserNameItem)

    Public Property Subject As String
    Public Property Location As String
    Public Property Comment As String
    Public Property IsAllDay As Boolean
    Public Property StartDate As Date
    Public Property EndDate As Date
    Public Property IsPrivate As Boolean
    Public Property IsContactValid As Boolean
    Public Property ContactID As String
    Public Property ContactName As String
    Public Property IsContactLinked As Boolean
    Public Property Result_Save As Boolean
    Public Property Result_Edit As Boolean

    Public Property Setting_Show24HourClock As Boolean
    Public Property Setting_NewApptStartTimeAlert As Boolean
    Public Property Setting_DefaultDuration As Integer
End Class

End Namespace
