' Event-argument object that carries four ID strings, for appointment and task reminders and their
' items, together with a separator string.
Imports System.Runtime.InteropServices

Namespace QUAVABEX
''' <summary>
''' ProgId gives COM clients a fixed name for this type.
''' </summary>
<ProgId("ReminderDismissAllEventArgs_NET.ReminderDismissAllEventArgs")> _
Public NotInheritable Class ReminderDismissAllEventArgs
    Inherits System.EventArgs

    Public ApptReminderIDs As String
    Public ApptIDs As String
    Public TaskReminderIDs As String
    Public TaskIDs As String
    ''' <summary>
    ''' Delimiter string kept alongside the four ID strings.
    ''' </summary>
    Public Separator As String

    Public Sub New(sApptReminderIDs As String, sApptIDs As String, sTaskReminderIDs As String, sTaskIDs As String, sSeparator As String)
        ApptReminderIDs = sApptReminderIDs
        ApptIDs = sApptIDs
        TaskReminderIDs = sTaskReminderIDs
        TaskIDs = sTaskIDs
        Separator = sSeparator
    End Sub
End Class
End Namespace
