Option Strict On
Option Explicit On

''' <summary>
''' Strings sent over the named pipes. The AccPipeClient_ values say which program a message is
''' for, and the AccPipe_ values name the command. Any parameters travel as TxtA and TxtB, as
''' each remark lists; a command with no remark takes none. Receivers can tell commands apart
''' only by their text, so every value must stay unique. Sender and receiver must also be built
''' with the same value, or the command is no longer recognised.
''' </summary>
Module AccPipeConst
    ''' <summary>
    ''' Window text, not a pipe identifier: unlike the lower-case values here it holds spaces
    ''' and capitals. It is separate from AccPipeServer_SyncMSO in AccPipeConst2, so changing
    ''' one leaves the other unchanged.
    ''' </summary>
    Friend Const AccPipeServer_WindowText_SyncMSO As String = "OA SyncMSO Named Pipe Server"

    ''' <summary>
    ''' Indicates the named pipe is being used to send a Phone Book command.
    ''' </summary>
    Friend Const AccPipeClient_PhoneBook As String = "oapb"
    ''' <summary>
    ''' Indicates the named pipe is being used to send a Calendar command.
    ''' </summary>
    Friend Const AccPipeClient_Calendar As String = "oacal"
    ''' <summary>
    ''' Indicates the named pipe is being used to send a SyncMSO command.
    ''' </summary>
    Friend Const AccPipeClient_SyncMSO As String = "oasyncmso"

    ''' <summary>
    ''' Indicates the named pipe is being used to send a IXRERIA command.
    ''' </summary>
    Friend Const AccPipeClient_IXRERIA As String = "oacit"
    ''' <summary>
    ''' Indicates the named pipe is being used to send a QUAVABEXClient command.
    ''' </summary>
    Friend Const AccPipeClient_QUAVABEXClient2 As String = "bdsclient2"

    ''' <summary>
    ''' Sent to the server to request that the server shutdown.
    ''' </summary>
    Friend Const AccPipe_ShutdownRequest As String = "shutdownplease"
    ''' <summary>
    ''' Sent from the server to notify a client that the server is closing.
    ''' </summary>
    Friend Const AccPipe_ShutdownNow As String = "shutdownnow"

    ''' <summary>
    ''' Indicates that SyncMSO is logging out
    ''' </summary>
    ''' <remarks>
    '''  TxtA: Account to logout of
    ''' </remarks>
    Friend Const AccPipe_SyncMSOLogout As String = "syncmsologout"
    ''' <summary>
    ''' Indicates that SyncMSO is to show its options
    ''' </summary>
    ''' <remarks>
    '''  No additional parameters
    ''' </remarks>
    Friend Const AccPipe_SyncMSOShowOptions As String = "syncmsoshowoptions"

    ''' <summary>
    ''' Indicates that a category is to be created in the Calendar.
    ''' </summary>
    ''' <remarks>
    '''  No additional parameters
    ''' </remarks>
    Friend Const AccPipe_CalCatNew As String = "calcatnew"
    ''' <summary>
    ''' Indicates that a category is to be (re-)edited in the Calendar.
    ''' </summary>
    ''' <remarks>
    '''  TxtA: C - Calendar ID of the category to (re-)edit
    ''' </remarks>
    Friend Const AccPipe_CalCatEdit As String = "calcatedit"
    ''' <summary>
    ''' Indicates that a Day Color Key should be created in the Calendar.
    ''' </summary>
    ''' <remarks>
    '''  TxtA: G - ID of the associated calendar group
    '''</remarks>
    Friend Const AccPipe_DayColorKeyNew As String = "daycolorkeynew"
    ''' <summary>
    ''' Indicates that a Day Color Key should be edited in the Calendar.
    ''' </summary>
    ''' <remarks>
    '''  TxtA: K - Calendar ID of the DayColorKey to edit
    ''' </remarks>
    Friend Const AccPipe_DayColorKeyEdit As String = "daycolorkeyedit"
    ''' <summary>
    ''' Indicates that DayColorKey Links are to be edited in the Calendar.
    ''' </summary>
    ''' <remarks>
    '''  TxtA: Category to link to a DayColorKey
    ''' </remarks>
    Friend Const AccPipe_DayColorLinkEdit As String = "daycolorlinkedit"

    ''' <summary>
    ''' Indicates that the Calendar Reminders need to be (re-)edited.
    ''' </summary>
    ''' <remarks>
    '''  No additional parameters
    ''' </remarks>
    Friend Const AccPipe_RemindersEdit As String = "remindersedit"

    ''' <summary>
    ''' Indicates that the Phonebook is to add a new Contact.
    ''' </summary>
    ''' <remarks>
    '''  No additional parameters
    ''' </remarks>
    Friend Const AccPipe_ContactNew As String = "contactnew"
    ''' <summary>
    ''' Indicates that the Phonebook is to (re-)edit a Contact.
    ''' </summary>
    ''' <remarks>
    '''  TxtA: P - EID of the Contact to (re-)edit
    ''' </remarks>
    Friend Const AccPipe_ContactEdit As String = "contactedit"
    ''' <summary>
    ''' Indicates that a field in a Contact changed.
    ''' </summary>
    ''' <remarks>
    '''  TxtA: P - EID of the Contact changed
    '''  TxtB: F - Field changed
    ''' </remarks>
    Friend Const AccPipe_ContactChanged As String = "contactchanged"

    ''' <summary>
    ''' Indicates that the Calendar is to add a new Task.
    ''' </summary>
    ''' <remarks>
    '''  No additional parameters
    ''' </remarks>
    Friend Const AccPipe_TaskNew As String = "tasknew"
    ''' <summary>
    ''' Indicates that the Calendar is to (re-)edit a Task.
    ''' </summary>
    ''' <remarks>
    ''' TxtA: L - Lid of the Task to (re-)edit
    ''' </remarks>
    Friend Const AccPipe_TaskEdit As String = "taskedit"
    ''' <summary>
    ''' Indicates that a field in a Task changed.
    ''' </summary>
    ''' <remarks>
    '''  TxtA: L - Lid of the Task changed
    '''  TxtB: F - Field changed
    ''' </remarks>
    Friend Const AccPipe_TaskChanged As String = "taskchanged"

    ''' <summary>
    ''' Indicates that the Calendar is to add a new Appointment.
    ''' </summary>
    ''' <remarks>
    '''  No additional parameters
    ''' </remarks>
    Friend Const AccPipe_ApptNew As String = "apptnew"
    ''' <summary>
    ''' Indicates that the Calendar is to (re-)edit an Appointment.
    ''' </summary>
    ''' <remarks>
    '''  TxtA: L - Lid of the Appointment to (re-)edit
    ''' </remarks>
    Friend Const AccPipe_ApptEdit As String = "apptedit"
    ''' <summary>
    ''' Indicates that a field in an Appointment changed.
    ''' </summary>
    ''' <remarks>
    '''  TxtA: L - Lid of the Appointment changed
    '''  TxtB: F - Field changed
    ''' </remarks>
    Friend Const AccPipe_ApptChanged As String = "apptchanged"

    ''' <summary>
    ''' Indicates that some user setting in the Calendar was changed.
    ''' </summary>
    ''' <remarks>
    '''  TxtA: N - Name of the setting
    '''  TxtB: V - Value of the setting
    ''' </remarks>
    Friend Const AccPipe_CalUserSetting As String = "calusersetting"

    ''' <summary>
    ''' Indicates that the Calendar should show today.
    ''' </summary>
    Friend Const AccPipe_ShowToday As String = "showtoday"
    ''' <summary>
    ''' Indicates that the Calendar should show a certain date.
    ''' </summary>
    ''' <remarks>
    '''  TxtA: D - Serial Date to show
    ''' </remarks>
    Friend Const AccPipe_ShowDate As String = "showdate"

    ''' <summary>
    ''' Setting names sent in TxtA of an AccPipe_CalUserSetting message, with the value in TxtB.
    ''' Unlike the lower-case command strings above, these are mixed case, so a case-sensitive
    ''' comparison needs them sent exactly as written. Each name must stay unique within this
    ''' list, or two settings would be read as one.
    ''' </summary>
    Friend Const AccPipe_CalUserSetting_ShowDaysFromToday As String = "ShowDaysFromToday"
    ''' <summary>
    ''' ShowDaysFromJan1 and ShowDaysFromToday share the ShowDaysFrom stem. Compare whole names,
    ''' never a shared prefix, or one setting would be taken for the other.
    ''' </summary>
    Friend Const AccPipe_CalUserSetting_ShowDaysFromJan1 As String = "ShowDaysFromJan1"
    Friend Const AccPipe_CalUserSetting_ApptDuration As String = "ApptDuration"
    ''' <summary>
    ''' ScheduleStartHour, ScheduleEndHour and ScheduleTimeInterval are three separate names, so
    ''' each change needs its own message.
    ''' </summary>
    Friend Const AccPipe_CalUserSetting_ScheduleStartHour As String = "ScheduleStartHour"
    Friend Const AccPipe_CalUserSetting_ScheduleEndHour As String = "ScheduleEndHour"
    Friend Const AccPipe_CalUserSetting_ScheduleTimeInterval As String = "ScheduleTimeInterval"
    Friend Const AccPipe_CalUserSetting_ShowMediumPriority As String = "ShowMediumPriority"
    Friend Const AccPipe_CalUserSetting_ShowSubPriority As String = "ShowSubPriority"
    Friend Const AccPipe_CalUserSetting_StartOnMonday As String = "StartOnMonday"
    Friend Const AccPipe_CalUserSetting_ShowAssignedEvents As String = "ShowAssignedEvents"
    ''' <summary>
    ''' The three ReminderSound names share a stem but are separate settings. Matching them by
    ''' prefix would confuse them.
    ''' </summary>
    Friend Const AccPipe_CalUserSetting_ReminderSoundMode As String = "ReminderSoundMode"
    Friend Const AccPipe_CalUserSetting_ReminderSoundPath As String = "ReminderSoundPath"
    Friend Const AccPipe_CalUserSetting_ReminderSoundFile As String = "ReminderSoundFile"
End Module
