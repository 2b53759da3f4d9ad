' Collects string constants for named-pipe communication: one server window title, client tags,
' and message words grouped by the program they concern. The window title is the only value with
' spaces and capitals. The message values are lowercase, and the calendar user-setting suffixes
' are the only mixed-case values.
Namespace QUAVABEX
''' <summary>
''' The module is Friend by default. Its members share namespace QUAVABEX with AccPipeConst2, so a
''' duplicate name would make unqualified uses ambiguous.
''' </summary>
Module AccPipeConst

    'Pipe servers
    Friend Const AccPipeServer_WindowText_SyncMSO As String = "OA SyncMSO Named Pipe Server"

    'Pipe client names 
    Friend Const AccPipeClient_PhoneBook As String = "oapb"
    ''' <summary>
    ''' Client tags are short lowercase words, and "oacal" here is a different value from the server
    ''' name "oapipecal" in AccPipeConst2, so the two are not interchangeable.
    ''' </summary>
    Friend Const AccPipeClient_Calendar As String = "oacal"
    Friend Const AccPipeClient_SyncMSO As String = "oasyncmso"
    Friend Const AccPipeClient_IXRERIA As String = "oacit"
    Friend Const AccPipeClient_QUAVABEXClient2 As String = "bdsclient2"

    'Pipe messages for all programs
    Friend Const AccPipe_ShutdownRequest As String = "shutdownplease"
    ''' <summary>
    ''' The value of ShutdownRequest is "shutdownplease", not its constant name lowercased, unlike
    ''' ShutdownNow, whose value is "shutdownnow".
    ''' </summary>
    Friend Const AccPipe_ShutdownNow As String = "shutdownnow"

    'Pipe messages for SyncMSO
    Friend Const AccPipe_SyncMSOLogout As String = "syncmsologout"
    Friend Const AccPipe_SyncMSOShowOptions As String = "syncmsoshowoptions"

    'Pipe messages for calendar
    Friend Const AccPipe_CalCatNew As String = "calcatnew"
    ''' <summary>
    ''' Each calendar message value is the constant name after "AccPipe_" in lowercase; for example,
    ''' AccPipe_DayColorKeyNew gives "daycolorkeynew". Contact, task and appointment messages each
    ''' come as a New, Edit and Changed trio.
    ''' </summary>
    Friend Const AccPipe_CalCatEdit As String = "calcatedit"
    Friend Const AccPipe_DayColorKeyNew As String = "daycolorkeynew"
    Friend Const AccPipe_DayColorKeyEdit As String = "daycolorkeyedit"
    Friend Const AccPipe_DayColorLinkEdit As String = "daycolorlinkedit"
    Friend Const AccPipe_RemindersEdit As String = "remindersedit"
    Friend Const AccPipe_ContactNew As String = "contactnew"
    Friend Const AccPipe_ContactEdit As String = "contactedit"
    Friend Const AccPipe_ContactChanged As String = "contactchanged"
    Friend Const AccPipe_TaskNew As String = "tasknew"
    Friend Const AccPipe_TaskEdit As String = "taskedit"
    Friend Const AccPipe_TaskChanged As String = "taskchanged"
    Friend Const AccPipe_ApptNew As String = "apptnew"
    Friend Const AccPipe_ApptEdit As String = "apptedit"
    Friend Const AccPipe_ApptChanged As String = "apptchanged"
    ''' <summary>
    ''' The suffix constants below are mixed case, unlike this lowercase value.
    ''' </summary>
    Friend Const AccPipe_CalUserSetting As String = "calusersetting"
    Friend Const AccPipe_ShowToday As String = "showtoday"
    Friend Const AccPipe_ShowDate As String = "showdate"

    'Pipe message suffixes for calendar usersettings
    Friend Const AccPipe_CalUserSetting_ShowDaysFromToday As String = "ShowDaysFromToday"
    ''' <summary>
    ''' Suffix values keep the casing of their constant names. Under VB's default Option Compare
    ''' Binary, an equality test would therefore treat "showdaysfromtoday" as different from
    ''' "ShowDaysFromToday".
    ''' </summary>
    Friend Const AccPipe_CalUserSetting_ShowDaysFromJan1 As String = "ShowDaysFromJan1"
    Friend Const AccPipe_CalUserSetting_ApptDuration As String = "ApptDuration"
    Friend Const AccPipe_CalUserSetting_ScheduleStartHour As String = "ScheduleStartHour"
    Friend Const AccPipe_CalUserSetting_ScheduleEndHour As String = "ScheduleEndHour"
    Friend Const AccPipe_CalUserSetting_ScheduleTimeInterval As String = "ScheduleTimeInterval"
    Friend Const AccPipe_CalUserSetting_ShowMediumPriority As String = "ShowMediumPriority"
    Friend Const AccPipe_CalUserSetting_ShowSubPriority As String = "ShowSubPriority"
    Friend Const AccPipe_CalUserSetting_StartOnMonday As String = "StartOnMonday"
    Friend Const AccPipe_CalUserSetting_ShowAssignedEvents As String = "ShowAssignedEvents"
    ''' <summary>
    ''' Mode, path and file are three separate keys, and each has its own string.
    ''' </summary>
    Friend Const AccPipe_CalUserSetting_ReminderSoundMode As String = "ReminderSoundMode"
    Friend Const AccPipe_CalUserSetting_ReminderSoundPath As String = "ReminderSoundPath"
    Friend Const AccPipe_CalUserSetting_ReminderSoundFile As String = "ReminderSoundFile"

End Module
End Namespace
