' Keeps one user's calendar preferences in memory and syncs them with a remote settings store,
' where each preference is one string item under the topic "uCal" and its own key. Every setting
' has a current field and a baseline field ending in Old. Setters check their input, update the
' current field and raise IsChanged. GetSettings resets everything to defaults, reads the user's
' items into both fields and clears IsChanged. SaveSettings sends only the settings whose current
' value differs from its baseline, one request each through SaveSettingString, and moves each
' baseline forward once its save succeeds.
Imports OaApiClient.HeaderSetting
Imports DorvaZa
Imports DorvaZa.HeaderSetting

Namespace QUAVABEX

  ''' <summary>
  ''' A setting counts as unsaved when its current field differs from its Old field; IsChanged only
  ''' decides whether SaveSettings runs at all. The enum-typed properties are Protected because
  ''' their enums are Protected, and a Public member may not expose a less accessible type, so
  ''' public callers use the Is... and Set... helpers instead. Methods return 0 on success or a
  ''' negative code, with the text in ErrorDescription: -133 for a rejected UserID, -101 for an HTTP
  ''' failure, -102 for permission denied and -199 for an exception.
  ''' </summary>
  Public Class AccCalUserSettingsNet

    '***********************************************************************************************************
    '  settings properties/methods
    '***********************************************************************************************************

    ' object properties
    Public Property ErrorDescription As String
    ''' <summary>
    ''' Set by any setter that stores a new value. SaveSettings does nothing while it is False.
    ''' GetSettings clears it when it finishes, and SaveSettings when every save succeeds.
    ''' </summary>
    Public Property IsChanged As Boolean

    ''' <summary>
    ''' Every item loaded and saved carries this topic together with the UserID, so changing it
    ''' points the class at a different set of stored items.
    ''' </summary>
    Private Const accCalUserTopic_Settings As String = "uCal"

    ''' <summary>
    ''' These strings are the keys held in the store and matched in GetSettings. Several differ from
    ''' their property names, for example "SmallFont" and "SRPrintOpts". Renaming a key means values
    ''' already stored under the old key are no longer read.
    ''' </summary>
    Private Const ITEMKEY_ShowDaysFromToday As String = "ShowDaysFromToday"
    Private Const ITEMKEY_ShowDaysFromJan1 As String = "ShowDaysFromJan1"
    Private Const ITEMKEY_Show24HourClock As String = "Show24HourClock"
    Private Const ITEMKEY_NewApptStartTimeAlert As String = "NewApptStartTimeAlert"
    Private Const ITEMKEY_ApptDuration As String = "ApptDuration"
    Private Const ITEMKEY_UseSmallFont As String = "SmallFont"
    Private Const ITEMKEY_ScheduleStartHour As String = "ScheduleStartHour"
    Private Const ITEMKEY_ScheduleEndHour As String = "ScheduleEndHour"
    Private Const ITEMKEY_ScheduleTimeInterval As String = "ScheduleTimeInterval"
    Private Const ITEMKEY_AddMinutesStart As String = "AddMinutesStart"
    Private Const ITEMKEY_AddMinutesEnd As String = "AddMinutesEnd"
    Private Const ITEMKEY_ShowMediumPriority As String = "ShowMediumPriority"
    Private Const ITEMKEY_ShowSubPriority As String = "ShowSubPriority"
    Private Const ITEMKEY_StartOnMonday As String = "StartOnMonday"
    Private Const ITEMKEY_ShowAssignedEvents As String = "ShowAssignedEvents"
    Private Const ITEMKEY_ShowAssignedBy As String = "ShowAssignedBy"
    Private Const ITEMKEY_ShowCreatedBy As String = "ShowCreatedBy"
    Private Const ITEMKEY_ShowContactsSeparateDay As String = "ShowContactsSeparateDay"
    Private Const ITEMKEY_ShowContactsSeparateWeek As String = "ShowContactsSeparateWeek"
    Private Const ITEMKEY_ShowContactsSeparateColumn As String = "ShowContactsSeparateColumn"
    Private Const ITEMKEY_ShowCatsDay As String = "ShowCatsDay"
    Private Const ITEMKEY_ShowCatsWeek As String = "ShowCatsWeek"
    Private Const ITEMKEY_ShowCatsColumn As String = "ShowCatsColumn"
    Private Const ITEMKEY_ShowCommentDay As String = "ShowCommentDay"
    Private Const ITEMKEY_ShowCommentWeek As String = "ShowCommentWeek"
    Private Const ITEMKEY_ShowCommentColumn As String = "ShowCommentColumn"
    Private Const ITEMKEY_ShowMiniCalPrev As String = "ShowMiniCalPrev"
    Private Const ITEMKEY_ShowMiniCalNext As String = "ShowMiniCalNext"
    Private Const ITEMKEY_NewReminderRelative As String = "NewReminderRelative"
    Private Const ITEMKEY_NewReminderTime As String = "NewReminderTime"
    Private Const ITEMKEY_ReminderSoundMode As String = "ReminderSoundMode"
    Private Const ITEMKEY_ReminderSoundPath As String = "ReminderSoundPath"
    Private Const ITEMKEY_ReminderSoundFile As String = "ReminderSoundFile"
    Private Const ITEMKEY_DefaultCalValue As String = "DefaultCalValue"
    Private Const ITEMKEY_DefaultCalUid As String = "DefaultCalUid"
    Private Const ITEMKEY_DefaultCalMRUUid As String = "DefaultCalMRUUid"
    Private Const ITEMKEY_DefaultViewValue As String = "DefaultViewValue"
    Private Const ITEMKEY_DefaultViewMRU As String = "DefaultViewMRU"
    Private Const ITEMKEY_MonthPrintOpts As String = "MonthPrintOpts"
    Private Const ITEMKEY_EventPrintOpts As String = "EventPrintOpts"
    Private Const ITEMKEY_SearchResultPrintOpts As String = "SRPrintOpts"
    Private Const ITEMKEY_DayCalcMoves As String = "DayCalcMoves"
    ''' <summary>
    ''' The two column keys below hold space-separated lists covering all column slots. The count
    ''' key holds a single number.
    ''' </summary>
    Private Const ITEMKEY_ShowColumnMRUApptStatus As String = "ColMRUApptStatus"
    Private Const ITEMKEY_ShowColumnMRUUserID As String = "ColMRUUid"
    Private Const ITEMKEY_ShowColumnMRUUserCount As String = "ColMRUCount"
    Private Const ITEMKEY_ShowTaskSortOrder As String = "ShowTaskSortOrder"
    Private Const ITEMKEY_ShowTodayTaskDaysBack As String = "ShowTodayTaskDaysBack"
    Private Const ITEMKEY_ShowTodayTaskDaysAhead As String = "ShowTodayTaskDaysAhead"
    Private Const ITEMKEY_TodayTaskDaysBackCount As String = "TodayTaskDaysBackCount"
    Private Const ITEMKEY_TodayTaskDaysAheadCount As String = "TodayTaskDaysAheadCount"

    Private Const mcDelimiter As String = " "
    ''' <summary>
    ''' Wraps a number before it is searched for in ApptDurationList or ScheduleTimeIntervalList.
    ''' For example, 5 is looked up as "|5|" and so cannot match inside "|15|".
    ''' </summary>
    Private Const mcListSeparator As String = "|"
    Private Const mcTaskInbox_Prefix As String = "00"
    Private Const mcTaskInbox_Sep As String = ";"

    ''' <summary>
    ''' Stores only values that AccGuidHelper.IsValidGuid accepts with format "B"; any other value
    ''' is ignored and the old ID stays. Changing the ID neither reloads settings nor resets
    ''' baselines. A later SaveSettings therefore writes, under the new ID, only the settings that
    ''' differ from what was last loaded or saved. No item is stored for the ID itself; raising
    ''' IsChanged here only lets SaveSettings proceed.
    ''' </summary>
    Public Property UserID As String
      Get
        Return msUserID
      End Get
      Set(ByVal Value As String)
        ' The comparison ignores case, so switching the same GUID between upper and lower case is
        ' neither stored nor flagged as a change.
        If (Not (String.Equals(msUserID, Value, StringComparison.OrdinalIgnoreCase))) AndAlso
           AccGuidHelper.IsValidGuid(Value, "B") Then
          msUserID = Value
          IsChanged = True
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to False. It is stored as "1" for True and as an empty string for False, and it
    ''' reads back as True only for exactly "1".
    ''' </summary>
    Public Property ShowDaysFromToday As Boolean
      Get
        Return mbShowDaysFromToday
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowDaysFromToday <> bValue Then
          IsChanged = True
          mbShowDaysFromToday = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to False. As with every Boolean setting here, assigning the value it already holds
    ''' leaves IsChanged untouched.
    ''' </summary>
    Public Property ShowDaysFromJan1 As Boolean
      Get
        Return mbShowDaysFromJan1
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowDaysFromJan1 <> bValue Then
          IsChanged = True
          mbShowDaysFromJan1 = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to False and is written through SaveSettingBoolean under its own key.
    ''' </summary>
    Public Property Show24HourClock As Boolean
      Get
        Return mbShow24HourClock
      End Get
      Set(ByVal bValue As Boolean)
        If mbShow24HourClock <> bValue Then
          IsChanged = True
          mbShow24HourClock = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to False.
    ''' </summary>
    Public Property NewApptStartTimeAlert As Boolean
      Get
        Return mbNewApptStartTimeAlert
      End Get
      Set(ByVal bValue As Boolean)
        If mbNewApptStartTimeAlert <> bValue Then
          IsChanged = True
          mbNewApptStartTimeAlert = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to False. It is persisted under the key "SmallFont" rather than the property name.
    ''' </summary>
    Public Property UseSmallFont As Boolean
      Get
        Return mbUseSmallFont
      End Get
      Set(ByVal bValue As Boolean)
        If mbUseSmallFont <> bValue Then
          IsChanged = True
          mbUseSmallFont = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Accepts only values listed in ApptDurationList. For example, 15 becomes "|15|", is found and
    ''' is stored, while 45 becomes "|45|", is not found and is ignored without error. The default
    ''' is 30. Zero is valid; SaveSettingLongPos writes it as an empty string, which reads back as 0
    ''' through Val.
    ''' </summary>
    Public Property ApptDuration As Integer
      Get
        Return mlApptDuration
      End Get
      Set(ByVal lValue As Integer)
        If (mlApptDuration <> lValue) AndAlso
            (lValue >= 0) AndAlso
            ApptDurationList.Contains(mcListSeparator + lValue.ToString + mcListSeparator) Then
          IsChanged = True
          mlApptDuration = lValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' The list starts and ends with the separator so that every entry can be matched as "|n|".
    ''' Splitting it on ListSeparator yields an empty first part and an empty last part around the
    ''' numbers.
    ''' </summary>
    Public ReadOnly Property ApptDurationList As String
      Get
        Return "|0|15|30|60|120|"
      End Get
    End Property

    ''' <summary>
    ''' Holds the same character as mcListSeparator, exposed for callers that split the two list
    ''' properties.
    ''' </summary>
    Public ReadOnly Property ListSeparator As String
      Get
        Return "|"
      End Get
    End Property

    ''' <summary>
    ''' Accepts 0 to 120 inclusive; other values are ignored. The default is 30.
    ''' </summary>
    Public Property AddMinutesStart As Integer
      Get
        Return mlAddMinutesStart
      End Get
      Set(ByVal value As Integer)
        If (mlAddMinutesStart <> value) AndAlso (value >= 0) AndAlso (value <= 120) Then
          IsChanged = True
          mlAddMinutesStart = value
        End If
      End Set
    End Property

    ''' <summary>
    ''' Uses the same 0 to 120 range as AddMinutesStart but is checked independently. The default is
    ''' 30.
    ''' </summary>
    Public Property AddMinutesEnd As Integer
      Get
        Return mlAddMinutesEnd
      End Get
      Set(ByVal value As Integer)
        If (mlAddMinutesEnd <> value) AndAlso (value >= 0) AndAlso (value <= 120) Then
          IsChanged = True
          mlAddMinutesEnd = value
        End If
      End Set
    End Property

    ''' <summary>
    ''' Accepts 0 to 22, because the value must be below 23. The default is 8. The start and end
    ''' hours are validated separately, so nothing here keeps the start hour below the end hour.
    ''' </summary>
    Public Property ScheduleStartHour As Integer
      Get
        Return miScheduleStartHour
      End Get
      Set(ByVal value As Integer)
        If (miScheduleStartHour <> value) AndAlso (value >= 0) AndAlso (value < 23) Then
          IsChanged = True
          miScheduleStartHour = value
        End If
      End Set
    End Property

    ''' <summary>
    ''' Accepts 1 to 24, and the default is 20. A stored empty value or "0" parses to 0, is
    ''' rejected, and leaves the default in place.
    ''' </summary>
    Public Property ScheduleEndHour As Integer
      Get
        Return miScheduleEndHour
      End Get
      Set(ByVal value As Integer)
        If (miScheduleEndHour <> value) AndAlso (value >= 1) AndAlso (value <= 24) Then
          IsChanged = True
          miScheduleEndHour = value
        End If
      End Set
    End Property

    ''' <summary>
    ''' The value must appear in ScheduleTimeIntervalList. For example, 20 is accepted, but 45 and 0
    ''' are not, because "|0|" does not occur in "|15|20|30|60|". A stored empty value therefore
    ''' leaves the default of 30.
    ''' </summary>
    Public Property ScheduleTimeInterval As Integer
      Get
        Return miScheduleTimeInterval
      End Get
      Set(ByVal lValue As Integer)
        If (miScheduleTimeInterval <> lValue) AndAlso
            (lValue >= 0) AndAlso
            ScheduleTimeIntervalList.Contains(mcListSeparator + lValue.ToString + mcListSeparator) Then
          IsChanged = True
          miScheduleTimeInterval = lValue
        End If
      End Set
    End Property

    Public ReadOnly Property ScheduleTimeIntervalList As String
      Get
        Return "|15|20|30|60|"
      End Get
    End Property

    ''' <summary>
    ''' Accepts any count of zero or more, with no upper limit. The default is 7.
    ''' </summary>
    Public Property TodayTaskDaysBackCount As Integer
      Get
        Return mlTodayTaskDaysBackCount
      End Get
      Set(ByVal value As Integer)
        If (mlTodayTaskDaysBackCount <> value) AndAlso (value >= 0) Then
          IsChanged = True
          mlTodayTaskDaysBackCount = value
        End If
      End Set
    End Property

    ''' <summary>
    ''' Negative counts are ignored. The default is 7.
    ''' </summary>
    Public Property TodayTaskDaysAheadCount As Integer
      Get
        Return mlTodayTaskDaysAheadCount
      End Get
      Set(ByVal value As Integer)
        If (mlTodayTaskDaysAheadCount <> value) AndAlso (value >= 0) Then
          IsChanged = True
          mlTodayTaskDaysAheadCount = value
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to False.
    ''' </summary>
    Public Property ShowMediumPriority As Boolean
      Get
        Return mbShowMediumPriority
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowMediumPriority <> bValue Then
          IsChanged = True
          mbShowMediumPriority = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to False.
    ''' </summary>
    Public Property ShowSubPriority As Boolean
      Get
        Return mbShowSubPriority
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowSubPriority <> bValue Then
          IsChanged = True
          mbShowSubPriority = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to False.
    ''' </summary>
    Public Property StartOnMonday As Boolean
      Get
        Return mbStartOnMonday
      End Get
      Set(ByVal bValue As Boolean)
        If mbStartOnMonday <> bValue Then
          IsChanged = True
          mbStartOnMonday = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to True. False is stored as an empty string, and any value except "1" loads as
    ''' False. A stored empty value therefore turns this setting off instead of falling back to the
    ''' default. The same holds for every Boolean here whose default is True.
    ''' </summary>
    Public Property ShowAssignedEvents As Boolean
      Get
        Return mbShowAssignedEvents
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowAssignedEvents <> bValue Then
          IsChanged = True
          mbShowAssignedEvents = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Public Property ShowAssignedBy As Boolean
      Get
        Return mbShowAssignedBy
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowAssignedBy <> bValue Then
          IsChanged = True
          mbShowAssignedBy = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Public Property ShowCreatedBy As Boolean
      Get
        Return mbShowCreatedBy
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowCreatedBy <> bValue Then
          IsChanged = True
          mbShowCreatedBy = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Public Property ShowTodayTaskDaysBack As Boolean
      Get
        Return mbShowTodayTaskDaysBack
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowTodayTaskDaysBack <> bValue Then
          IsChanged = True
          mbShowTodayTaskDaysBack = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Public Property ShowTodayTaskDaysAhead As Boolean
      Get
        Return mbShowTodayTaskDaysAhead
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowTodayTaskDaysAhead <> bValue Then
          IsChanged = True
          mbShowTodayTaskDaysAhead = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Public Property ShowContactsSeparateDay As Boolean
      Get
        Return mbShowContactsSeparateDay
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowContactsSeparateDay <> bValue Then
          IsChanged = True
          mbShowContactsSeparateDay = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Public Property ShowContactsSeparateWeek As Boolean
      Get
        Return mbShowContactsSeparateWeek
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowContactsSeparateWeek <> bValue Then
          IsChanged = True
          mbShowContactsSeparateWeek = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to False, unlike the Day and Week variants above it.
    ''' </summary>
    Public Property ShowContactsSeparateColumn As Boolean
      Get
        Return mbShowContactsSeparateColumn
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowContactsSeparateColumn <> bValue Then
          IsChanged = True
          mbShowContactsSeparateColumn = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to True, as do the Week and Column variants.
    ''' </summary>
    Public Property ShowCatsDay As Boolean
      Get
        Return mbShowCatsDay
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowCatsDay <> bValue Then
          IsChanged = True
          mbShowCatsDay = bValue
        End If
      End Set
    End Property

    Public Property ShowCatsWeek As Boolean
      Get
        Return mbShowCatsWeek
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowCatsWeek <> bValue Then
          IsChanged = True
          mbShowCatsWeek = bValue
        End If
      End Set
    End Property

    Public Property ShowCatsColumn As Boolean
      Get
        Return mbShowCatsColumn
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowCatsColumn <> bValue Then
          IsChanged = True
          mbShowCatsColumn = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to False, as do the Week and Column variants.
    ''' </summary>
    Public Property ShowCommentDay As Boolean
      Get
        Return mbShowCommentDay
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowCommentDay <> bValue Then
          IsChanged = True
          mbShowCommentDay = bValue
        End If
      End Set
    End Property

    Public Property ShowCommentWeek As Boolean
      Get
        Return mbShowCommentWeek
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowCommentWeek <> bValue Then
          IsChanged = True
          mbShowCommentWeek = bValue
        End If
      End Set
    End Property

    Public Property ShowCommentColumn As Boolean
      Get
        Return mbShowCommentColumn
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowCommentColumn <> bValue Then
          IsChanged = True
          mbShowCommentColumn = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to False, while ShowMiniCalNext defaults to True.
    ''' </summary>
    Public Property ShowMiniCalPrev As Boolean
      Get
        Return mbShowMiniCalPrev
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowMiniCalPrev <> bValue Then
          IsChanged = True
          mbShowMiniCalPrev = bValue
        End If
      End Set
    End Property

    Public Property ShowMiniCalNext As Boolean
      Get
        Return mbShowMiniCalNext
      End Get
      Set(ByVal bValue As Boolean)
        If mbShowMiniCalNext <> bValue Then
          IsChanged = True
          mbShowMiniCalNext = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Public Property NewReminderRelative As Boolean
      Get
        Return mbNewReminderRelative
      End Get
      Set(ByVal bValue As Boolean)
        If mbNewReminderRelative <> bValue Then
          IsChanged = True
          mbNewReminderRelative = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' No range check is applied, so any integer is kept, including negative ones. The default is
    ''' -15. This is why it is saved with SaveSettingLong rather than SaveSettingLongPos: the latter
    ''' would write -15 as an empty string, which would load back as 0.
    ''' </summary>
    Public Property NewReminderTime As Integer
      Get
        Return mlNewReminderTime
      End Get
      Set(ByVal lValue As Integer)
        On Error Resume Next
        If mlNewReminderTime <> lValue Then
          IsChanged = True
          mlNewReminderTime = lValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Accepts 0 to 2 (None, Beep, File); values outside that range are ignored. The default is
    ''' Beep.
    ''' </summary>
    Protected Property ReminderSoundMode As ReminderSoundMode_Enum
      Get
        Return mlReminderSoundMode
      End Get
      Set(ByVal lValue As ReminderSoundMode_Enum)
        On Error Resume Next
        If mlReminderSoundMode <> lValue Then
          If (lValue >= ReminderSoundMode_Enum.None) AndAlso (lValue <= accPBReminderSoundMode_Max) Then
            IsChanged = True
            mlReminderSoundMode = lValue
          End If
        End If
      End Set
    End Property

    ''' <summary>
    ''' Parses the text with Val and passes the number through the range-checked setter. For
    ''' example, "2" selects File and "1" selects Beep. "7" is ignored, and "abc" reads as 0 and so
    ''' selects None. The Catch swallows the overflow that CInt raises for numbers beyond Integer
    ''' range.
    ''' </summary>
    Public WriteOnly Property ReminderSoundModeAsString As String
      Set(ByVal sValue As String)
        Try
          ReminderSoundMode = CInt(Val(sValue))
        Catch
        End Try
      End Set
    End Property

    ''' <summary>
    ''' Public callers test and set the mode through these helpers, because the enum is visible only
    ''' inside this class and its subclasses.
    ''' </summary>
    Public Function IsReminderSoundMode_None() As Boolean
      Return (mlReminderSoundMode = ReminderSoundMode_Enum.None)
    End Function

    Public Function IsReminderSoundMode_Beep() As Boolean
      Return (mlReminderSoundMode = ReminderSoundMode_Enum.Beep)
    End Function

    Public Function IsReminderSoundMode_File() As Boolean
      Return (mlReminderSoundMode = ReminderSoundMode_Enum.File)
    End Function

    ''' <summary>
    ''' Each Set helper goes through the ReminderSoundMode setter, so IsChanged is raised only when
    ''' the mode actually changes.
    ''' </summary>
    Public Sub SetReminderSoundMode_None()
      ReminderSoundMode = ReminderSoundMode_Enum.None
    End Sub

    Public Sub SetReminderSoundMode_Beep()
      ReminderSoundMode = ReminderSoundMode_Enum.Beep
    End Sub

    Public Sub SetReminderSoundMode_File()
      ReminderSoundMode = ReminderSoundMode_Enum.File
    End Sub

    ''' <summary>
    ''' No validation is applied. GetSettings trims the value on load, so leading or trailing spaces
    ''' set here are saved but do not survive a reload. VB string inequality treats Nothing and ""
    ''' as equal, so switching between them is not a change.
    ''' </summary>
    Public Property ReminderSoundFile As String
      Get
        Return msReminderSoundFile
      End Get
      Set(ByVal sValue As String)
        If msReminderSoundFile <> sValue Then
          IsChanged = True
          msReminderSoundFile = sValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Unlike ReminderSoundFile, this value is loaded without trimming and so round-trips exactly.
    ''' </summary>
    Public Property ReminderSoundPath As String
      Get
        Return msReminderSoundPath
      End Get
      Set(ByVal sValue As String)
        If msReminderSoundPath <> sValue Then
          IsChanged = True
          msReminderSoundPath = sValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Accepts 0 (MRU) or 1 (UseCalUid). The default is MRU.
    ''' </summary>
    Protected Property DefaultCalValue As DefaultCalValue_Enum
      Get
        Return mlDefaultCalValue
      End Get
      Set(ByVal lValue As DefaultCalValue_Enum)
        If (mlDefaultCalValue <> lValue) AndAlso
            (lValue >= 0) AndAlso
            (lValue <= accDefaultCalValue_Max) Then
          IsChanged = True
          mlDefaultCalValue = lValue
        End If
      End Set
    End Property

    Public Function IsDefaultCalValue_UseCalUid() As Boolean
      Return (mlDefaultCalValue = DefaultCalValue_Enum.UseCalUid)
    End Function

    Public Sub SetDefaultCalValue_MRU()
      DefaultCalValue = DefaultCalValue_Enum.MRU
    End Sub

    Public Sub SetDefaultCalValue_UseCalUid()
      DefaultCalValue = DefaultCalValue_Enum.UseCalUid
    End Sub

    ''' <summary>
    ''' No format check is applied. The value is trimmed when loaded, and the default is an empty
    ''' string.
    ''' </summary>
    Public Property DefaultCalUid As String
      Get
        Return msDefaultCalUid
      End Get
      Set(ByVal bValue As String)
        If msDefaultCalUid <> bValue Then
          IsChanged = True
          msDefaultCalUid = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Like DefaultCalUid, this value is not checked, is trimmed on load and defaults to an empty
    ''' string.
    ''' </summary>
    Public Property DefaultCalMRUUid As String
      Get
        Return msDefaultCalMRUUid
      End Get
      Set(ByVal bValue As String)
        If msDefaultCalMRUUid <> bValue Then
          IsChanged = True
          msDefaultCalMRUUid = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Accepts 0 to 7, from MRU through DayApptOnly. The default is MRU. Column (5) is accepted
    ''' here and from storage, but no Is or Set helper exists for it.
    ''' </summary>
    Protected Property DefaultViewValue As DefaultCalView_Enum
      Get
        Return mlDefaultViewValue
      End Get
      Set(ByVal lValue As DefaultCalView_Enum)
        If (mlDefaultViewValue <> lValue) AndAlso
            (lValue >= 0) AndAlso
            (lValue <= accDefaultCalView_Max) Then
          IsChanged = True
          mlDefaultViewValue = lValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' All six of these checks return False when the value is MRU or Column. Those two cases are
    ''' recognised only by every helper failing.
    ''' </summary>
    Public Function IsDefaultViewValue_Day() As Boolean
      Return (mlDefaultViewValue = DefaultCalView_Enum.Day)
    End Function

    Public Function IsDefaultViewValue_Week() As Boolean
      Return (mlDefaultViewValue = DefaultCalView_Enum.Week)
    End Function

    Public Function IsDefaultViewValue_Month() As Boolean
      Return (mlDefaultViewValue = DefaultCalView_Enum.Month)
    End Function

    Public Function IsDefaultViewValue_Year() As Boolean
      Return (mlDefaultViewValue = DefaultCalView_Enum.Year)
    End Function

    Public Function IsDefaultViewValue_DayTaskOnly() As Boolean
      Return (mlDefaultViewValue = DefaultCalView_Enum.DayTaskOnly)
    End Function

    Public Function IsDefaultViewValue_DayApptOnly() As Boolean
      Return (mlDefaultViewValue = DefaultCalView_Enum.DayApptOnly)
    End Function

    Public Sub SetDefaultViewValue_MRU()
      DefaultViewValue = DefaultCalView_Enum.MRU
    End Sub

    Public Sub SetDefaultViewValue_Day()
      DefaultViewValue = DefaultCalView_Enum.Day
    End Sub

    Public Sub SetDefaultViewValue_Week()
      DefaultViewValue = DefaultCalView_Enum.Week
    End Sub

    Public Sub SetDefaultViewValue_Month()
      DefaultViewValue = DefaultCalView_Enum.Month
    End Sub

    Public Sub SetDefaultViewValue_Year()
      DefaultViewValue = DefaultCalView_Enum.Year
    End Sub

    Public Sub SetDefaultViewValue_DayTaskOnly()
      DefaultViewValue = DefaultCalView_Enum.DayTaskOnly
    End Sub

    Public Sub SetDefaultViewValue_DayApptOnly()
      DefaultViewValue = DefaultCalView_Enum.DayApptOnly
    End Sub

    ''' <summary>
    ''' Uses the same 0 to 7 range as DefaultViewValue, with a default of Day. The setter accepts
    ''' MRU (0), but GetSettings maps a stored 0 to Day. An MRU value saved from here is written as
    ''' an empty string and comes back as Day.
    ''' </summary>
    Protected Property DefaultViewMRU As DefaultCalView_Enum
      Get
        Return mlDefaultViewMRU
      End Get
      Set(ByVal lValue As DefaultCalView_Enum)
        If (mlDefaultViewMRU <> lValue) AndAlso
            (lValue >= 0) AndAlso
            (lValue <= accDefaultCalView_Max) Then
          IsChanged = True
          mlDefaultViewMRU = lValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' No Day helper exists. When the value is Day, MRU or Column, every one of these checks
    ''' returns False.
    ''' </summary>
    Public Function IsDefaultViewMRU_Week() As Boolean
      Return (mlDefaultViewMRU = DefaultCalView_Enum.Week)
    End Function

    Public Function IsDefaultViewMRU_Month() As Boolean
      Return (mlDefaultViewMRU = DefaultCalView_Enum.Month)
    End Function

    Public Function IsDefaultViewMRU_Year() As Boolean
      Return (mlDefaultViewMRU = DefaultCalView_Enum.Year)
    End Function

    Public Function IsDefaultViewMRU_DayTaskOnly() As Boolean
      Return (mlDefaultViewMRU = DefaultCalView_Enum.DayTaskOnly)
    End Function

    Public Function IsDefaultViewMRU_DayApptOnly() As Boolean
      Return (mlDefaultViewMRU = DefaultCalView_Enum.DayApptOnly)
    End Function

    ''' <summary>
    ''' Set helpers cover Day through DayApptOnly, except Column. None exists for MRU.
    ''' </summary>
    Public Sub SetDefaultViewMRU_Day()
      DefaultViewMRU = DefaultCalView_Enum.Day
    End Sub

    Public Sub SetDefaultViewMRU_Week()
      DefaultViewMRU = DefaultCalView_Enum.Week
    End Sub

    Public Sub SetDefaultViewMRU_Month()
      DefaultViewMRU = DefaultCalView_Enum.Month
    End Sub

    Public Sub SetDefaultViewMRU_Year()
      DefaultViewMRU = DefaultCalView_Enum.Year
    End Sub

    Public Sub SetDefaultViewMRU_DayTaskOnly()
      DefaultViewMRU = DefaultCalView_Enum.DayTaskOnly
    End Sub

    Public Sub SetDefaultViewMRU_DayApptOnly()
      DefaultViewMRU = DefaultCalView_Enum.DayApptOnly
    End Sub

    ''' <summary>
    ''' The class does not parse this value. It is stored as given and trimmed on load, as are
    ''' EventPrintOpts, SearchResultPrintOpts and DayCalcMoves.
    ''' </summary>
    Public Property MonthPrintOpts As String
      Get
        Return msMonthPrintOpts
      End Get
      Set(ByVal bValue As String)
        If msMonthPrintOpts <> bValue Then
          IsChanged = True
          msMonthPrintOpts = bValue
        End If
      End Set
    End Property

    Public Property EventPrintOpts As String
      Get
        Return msEventPrintOpts
      End Get
      Set(ByVal bValue As String)
        If msEventPrintOpts <> bValue Then
          IsChanged = True
          msEventPrintOpts = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Persisted under the shorter key "SRPrintOpts".
    ''' </summary>
    Public Property SearchResultPrintOpts As String
      Get
        Return msSearchResultPrintOpts
      End Get
      Set(ByVal bValue As String)
        If msSearchResultPrintOpts <> bValue Then
          IsChanged = True
          msSearchResultPrintOpts = bValue
        End If
      End Set
    End Property

    Public Property DayCalcMoves As String
      Get
        Return msDayCalcMoves
      End Get
      Set(ByVal bValue As String)
        If msDayCalcMoves <> bValue Then
          IsChanged = True
          msDayCalcMoves = bValue
        End If
      End Set
    End Property

    ''' <summary>
    ''' Indexed over slots 0 to ShowColumnMRUMax - 1. Reading an index outside that range returns
    ''' None instead of raising an error, so IsShowColumnMRUApptStatus_None(9) is True. Writing to
    ''' such an index is ignored. Because the property is declared Default, code in this class or a
    ''' subclass can write obj(i) for obj.ShowColumnMRUApptStatus(i).
    ''' </summary>
    Default Protected Property ShowColumnMRUApptStatus(ByVal index As Integer) As ShowColumnApptStatus_Enum
      Get
        If (index >= 0) AndAlso (index < mcShowColumnMRUMax) Then
          Return mlShowColumnMRUApptStatus(index)
        End If
        Return ShowColumnApptStatus_Enum.None
      End Get
      Set(ByVal lValue As ShowColumnApptStatus_Enum)
        If (index >= 0) AndAlso (index < mcShowColumnMRUMax) Then
          If mlShowColumnMRUApptStatus(index) <> lValue Then
            mlShowColumnMRUApptStatus(index) = lValue
            IsChanged = True
          End If
        End If
      End Set
    End Property

    Public Function IsShowColumnMRUApptStatus_None(index As Integer) As Boolean
      Return (ShowColumnMRUApptStatus(index) = ShowColumnApptStatus_Enum.None)
    End Function

    Public Function IsShowColumnMRUApptStatus_All(index As Integer) As Boolean
      Return (ShowColumnMRUApptStatus(index) = ShowColumnApptStatus_Enum.All)
    End Function

    Public Function IsShowColumnMRUApptStatus_Used(index As Integer) As Boolean
      Return (ShowColumnMRUApptStatus(index) = ShowColumnApptStatus_Enum.Used)
    End Function

    ''' <summary>
    ''' Each of these goes through the indexed setter, so an out-of-range index is a silent no-op.
    ''' </summary>
    Public Sub SetShowColumnMRUApptStatus_None(index As Integer)
      ShowColumnMRUApptStatus(index) = ShowColumnApptStatus_Enum.None
    End Sub

    Public Sub SetShowColumnMRUApptStatus_All(index As Integer)
      ShowColumnMRUApptStatus(index) = ShowColumnApptStatus_Enum.All
    End Sub

    Public Sub SetShowColumnMRUApptStatus_Used(index As Integer)
      ShowColumnMRUApptStatus(index) = ShowColumnApptStatus_Enum.Used
    End Sub

    ''' <summary>
    ''' The getter indexes the array directly, so callers must pass 0 to ShowColumnMRUMax - 1; other
    ''' indexes raise the array's out-of-range exception. The setter ignores such indexes.
    ''' </summary>
    Public Property ShowColumnMRUUserID(ByVal lIndex As Integer) As String
      Get
        Return msShowColumnMRUUserID(lIndex)
      End Get
      Set(ByVal Value As String)
        If (lIndex >= 0) AndAlso (lIndex < mcShowColumnMRUMax) Then
          If (msShowColumnMRUUserID(lIndex) <> Value) Then
            msShowColumnMRUUserID(lIndex) = Value
            IsChanged = True
          End If
        End If
      End Set
    End Property

    ''' <summary>
    ''' Accepts 1 to ShowColumnMRUMax. Zero and negative values are ignored, so once the count is
    ''' above 0 this setter cannot return it to 0. Unlike the other setters, it raises IsChanged
    ''' even when the value is the same, which lets SaveSettings run although nothing differs from
    ''' the baselines.
    ''' </summary>
    Public Property ShowColumnMRUUserCount() As Integer
      Get
        Return mlShowColumnMRUUserCount
      End Get
      Set(ByVal Value As Integer)
        If Value > 0 AndAlso Value <= mcShowColumnMRUMax Then
          mlShowColumnMRUUserCount = Value
          IsChanged = True
        End If
      End Set
    End Property

    ''' <summary>
    ''' The number of slots in the two per-column arrays. The loops use it minus 1 as their upper
    ''' bound.
    ''' </summary>
    Public ReadOnly Property ShowColumnMRUMax() As Integer
      Get
        Return mcShowColumnMRUMax
      End Get
    End Property

    ''' <summary>
    ''' Accepts 0 or more; the default is 0. GetSettings assigns the field directly, so a stored
    ''' value bypasses this check.
    ''' </summary>
    Public Property ShowTaskSortOrder() As Integer
      Get
        Return miShowTaskSortOrder
      End Get
      Set(ByVal lValue As Integer)
        If (lValue >= 0) Then
          If (lValue <> miShowTaskSortOrder) Then
            miShowTaskSortOrder = lValue
            IsChanged = True
          End If
        End If
      End Set
    End Property

    ''' <summary>
    ''' Serialises the slot statuses as their numbers joined by single spaces, always one number per
    ''' slot. The defaults give "0 0 0 0", and Used in the second slot gives "0 1 0 0". The result
    ''' is also the baseline text that SaveSettings compares against, so it must come out the same
    ''' for the same array.
    ''' </summary>
    Private Function SaveShowColumnMRUApptStatus() As String
      ' returns the string to be saved
      On Error Resume Next
      Dim i As Integer
      Dim sSave As String
      Dim sDel As String
      sSave = ""
      sDel = ""
      For i = 0 To ShowColumnMRUMax - 1
        sSave = sSave & sDel & CInt(mlShowColumnMRUApptStatus(i)).ToString
        sDel = " "
      Next i
      Return sSave.Trim
    End Function

    ''' <summary>
    ''' Joins the IDs with single spaces and trims the end of the result, so empty trailing slots disappear:
    ''' "A", "", "", "" gives "A". An ID containing a space would be split into two slots on load.
    ''' </summary>
    Private Function SaveShowColumnMRUUserID() As String
      ' returns the string to be saved
      On Error Resume Next
      Dim i As Integer
      Dim sSave As String
      Dim sDel As String
      sSave = ""
      sDel = ""
      For i = 0 To ShowColumnMRUMax - 1
        sSave = sSave & sDel & msShowColumnMRUUserID(i)
        sDel = " "
      Next i
      ' Only the end is trimmed, so an empty first slot keeps its leading space. For example, "",
      ' "B", "", "" gives " B", and GetSettings splits that back into the same positions.
      Return sSave.TrimEnd
    End Function

    ' service properties
    Private msUserID As String

    ''' <summary>
    ''' Starts with an empty UserID. GetSettings and SaveSettings both check the ID with
    ''' AccGuidHelper before sending any request. The defaults are in place at once, with IsChanged
    ''' False.
    ''' </summary>
    Public Sub New()
      ErrorDescription = ""
      IsChanged = False
      msUserID = ""
      SetDefaultSettings()
    End Sub

    ''' <summary>
    ''' Sets every current field and its baseline to the same default, so right afterwards no
    ''' setting counts as unsaved. It leaves UserID, IsChanged and ErrorDescription alone.
    ''' GetSettings calls it before parsing, so keys missing from the store end up with these
    ''' defaults rather than with earlier values.
    ''' </summary>
    Private Sub SetDefaultSettings()
      ' set default values for settings
      On Error Resume Next
      mbShowDaysFromToday = False
      mbShowDaysFromTodayOld = mbShowDaysFromToday
      mbShowDaysFromJan1 = False
      mbShowDaysFromJan1Old = mbShowDaysFromJan1
      mbShow24HourClock = False
      mbShow24HourClockOld = mbShow24HourClock
      mbNewApptStartTimeAlert = False
      mbNewApptStartTimeAlertOld = mbNewApptStartTimeAlert
      mbUseSmallFont = False
      mbUseSmallFontOld = mbUseSmallFont
      mlApptDuration = 30
      mlApptDurationOld = mlApptDuration
      mlAddMinutesStart = 30
      mlAddMinutesStartOld = mlAddMinutesStart
      mlAddMinutesEnd = 30
      mlAddMinutesEndOld = mlAddMinutesEnd
      miScheduleStartHour = 8
      mlScheduleStartHourOld = miScheduleStartHour
      miScheduleEndHour = 20
      mlScheduleEndHourOld = miScheduleEndHour
      miScheduleTimeInterval = 30
      mlScheduleTimeIntervalOld = miScheduleTimeInterval
      mlTodayTaskDaysBackCount = 7
      mlTodayTaskDaysBackCountOld = mlTodayTaskDaysBackCount
      mlTodayTaskDaysAheadCount = 7
      mlTodayTaskDaysAheadCountOld = mlTodayTaskDaysAheadCount
      mbShowMediumPriority = False
      mbShowMediumPriorityOld = mbShowMediumPriority
      mbShowSubPriority = False
      mbShowSubPriorityOld = mbShowSubPriority
      mbStartOnMonday = False
      mbStartOnMondayOld = mbStartOnMonday
      mbShowAssignedEvents = True
      mbShowAssignedEventsOld = mbShowAssignedEvents
      mbShowAssignedBy = True
      mbShowAssignedByOld = mbShowAssignedBy
      mbShowCreatedBy = True
      mbShowCreatedByOld = mbShowCreatedBy
      mbShowTodayTaskDaysBack = True
      mbShowTodayTaskDaysBackOld = mbShowTodayTaskDaysBack
      mbShowTodayTaskDaysAhead = True
      mbShowTodayTaskDaysAheadOld = mbShowTodayTaskDaysAhead
      mbShowContactsSeparateDay = True
      mbShowContactsSeparateDayOld = mbShowContactsSeparateDay
      mbShowContactsSeparateWeek = True
      mbShowContactsSeparateWeekOld = mbShowContactsSeparateWeek
      mbShowContactsSeparateColumn = False
      mbShowContactsSeparateColumnOld = mbShowContactsSeparateColumn
      mbShowCatsDay = True
      mbShowCatsDayOld = mbShowCatsDay
      mbShowCatsWeek = True
      mbShowCatsWeekOld = mbShowCatsWeek
      mbShowCatsColumn = True
      mbShowCatsColumnOld = mbShowCatsColumn
      mbShowCommentDay = False
      mbShowCommentDayOld = mbShowCommentDay
      mbShowCommentWeek = False
      mbShowCommentWeekOld = mbShowCommentWeek
      mbShowCommentColumn = False
      mbShowCommentColumnOld = mbShowCommentColumn
      mbShowMiniCalPrev = False
      mbShowMiniCalPrevOld = mbShowMiniCalPrev
      mbShowMiniCalNext = True
      mbShowMiniCalNextOld = mbShowMiniCalNext
      mbNewReminderRelative = True
      mbNewReminderRelativeOld = mbNewReminderRelative
      ' A negative default; NewReminderTime explains why it is saved with SaveSettingLong.
      mlNewReminderTime = -(15)
      mlNewReminderTimeOld = mlNewReminderTime
      mlReminderSoundMode = ReminderSoundMode_Enum.Beep
      mlReminderSoundModeOld = mlReminderSoundMode
      msReminderSoundFile = ""
      msReminderSoundFileOld = msReminderSoundFile
      msReminderSoundPath = ""
      msReminderSoundPathOld = msReminderSoundPath
      mlDefaultCalValue = DefaultCalValue_Enum.MRU
      mlDefaultCalValueOld = mlDefaultCalValue
      msDefaultCalUid = ""
      msDefaultCalUidOld = msDefaultCalUid
      msDefaultCalMRUUid = ""
      msDefaultCalMRUUidOld = msDefaultCalMRUUid
      mlDefaultViewValue = DefaultCalView_Enum.MRU
      mlDefaultViewValueOld = mlDefaultViewValue
      mlDefaultViewMRU = DefaultCalView_Enum.Day
      mlDefaultViewMRUOld = mlDefaultViewMRU
      msMonthPrintOpts = ""
      msMonthPrintOptsOld = msMonthPrintOpts
      msEventPrintOpts = ""
      msEventPrintOptsOld = msEventPrintOpts
      msSearchResultPrintOpts = ""
      msSearchResultPrintOptsOld = msSearchResultPrintOpts
      msDayCalcMoves = ""
      msDayCalcMovesOld = msDayCalcMoves
      ' All slots start as All with empty IDs. The count starts at 0, a value the count setter
      ' itself refuses.
      Dim i As Integer
      mlShowColumnMRUUserCount = 0
      mlShowColumnMRUUserCountOld = 0
      For i = 0 To mcShowColumnMRUMax - 1
        mlShowColumnMRUApptStatus(i) = ShowColumnApptStatus_Enum.All
        msShowColumnMRUUserID(i) = ""
      Next i
      ' The array baselines are kept as serialised text built from the arrays just set: "0 0 0 0"
      ' for the statuses, and an empty string for the IDs once TrimEnd removes the three joining
      ' spaces.
      msShowColumnMRUApptStatusOld = SaveShowColumnMRUApptStatus()
      msShowColumnMRUUserIDOld = SaveShowColumnMRUUserID()
      miShowTaskSortOrder = 0
      mlShowTaskSortOrderOld = 0
    End Sub

    ''' <summary>
    ''' Pushes this object's values into obj through obj's setters, so obj's own validation applies
    ''' and any value it rejects is skipped, such as a column user count of 0. obj's baselines are
    ''' not touched, so what obj later saves depends on its own last load. Finally, obj.IsChanged is
    ''' overwritten with this object's flag, replacing whatever the setters raised. On Error Resume
    ''' Next skips any failing assignment, and the result is always 0.
    ''' </summary>
    Public Function Copy(ByVal obj As AccCalUserSettingsNet) As Integer
      On Error Resume Next
      With obj
        .UserID = msUserID
        .ShowDaysFromToday = mbShowDaysFromToday
        .ShowDaysFromJan1 = mbShowDaysFromJan1
        .Show24HourClock = mbShow24HourClock
        .NewApptStartTimeAlert = mbNewApptStartTimeAlert
        .UseSmallFont = mbUseSmallFont
        .ApptDuration = mlApptDuration
        .ScheduleStartHour = miScheduleStartHour
        .ScheduleEndHour = miScheduleEndHour
        .ScheduleTimeInterval = miScheduleTimeInterval
        .TodayTaskDaysBackCount = mlTodayTaskDaysBackCount
        .TodayTaskDaysAheadCount = mlTodayTaskDaysAheadCount
        .AddMinutesStart = mlAddMinutesStart
        .AddMinutesEnd = mlAddMinutesEnd
        .ShowMediumPriority = mbShowMediumPriority
        .ShowSubPriority = mbShowSubPriority
        .StartOnMonday = mbStartOnMonday
        .ShowAssignedEvents = mbShowAssignedEvents
        .ShowAssignedBy = mbShowAssignedBy
        .ShowCreatedBy = mbShowCreatedBy
        .ShowTodayTaskDaysBack = mbShowTodayTaskDaysBack
        .ShowTodayTaskDaysAhead = mbShowTodayTaskDaysAhead
        .ShowContactsSeparateDay = mbShowContactsSeparateDay
        .ShowContactsSeparateWeek = mbShowContactsSeparateWeek
        .ShowContactsSeparateColumn = mbShowContactsSeparateColumn
        .ShowCatsDay = mbShowCatsDay
        .ShowCatsWeek = mbShowCatsWeek
        .ShowCatsColumn = mbShowCatsColumn
        .ShowCommentDay = mbShowCommentDay
        .ShowCommentWeek = mbShowCommentWeek
        .ShowCommentColumn = mbShowCommentColumn
        .ShowMiniCalPrev = mbShowMiniCalPrev
        .ShowMiniCalNext = mbShowMiniCalNext
        .NewReminderRelative = mbNewReminderRelative
        .NewReminderTime = mlNewReminderTime
        .ReminderSoundMode = mlReminderSoundMode
        .ReminderSoundPath = msReminderSoundPath
        .ReminderSoundFile = msReminderSoundFile
        .DefaultCalValue = mlDefaultCalValue
        .DefaultCalUid = msDefaultCalUid
        .DefaultCalMRUUid = msDefaultCalMRUUid
        .DefaultViewValue = mlDefaultViewValue
        .DefaultViewMRU = mlDefaultViewMRU
        .MonthPrintOpts = msMonthPrintOpts
        .EventPrintOpts = msEventPrintOpts
        .SearchResultPrintOpts = msSearchResultPrintOpts
        .DayCalcMoves = msDayCalcMoves
        For i As Integer = 0 To mcShowColumnMRUMax - 1
          ' The Protected indexed members of another instance are reachable here because Copy is
          ' declared in the same class.
          .ShowColumnMRUApptStatus(i) = mlShowColumnMRUApptStatus(i)
          .ShowColumnMRUUserID(i) = msShowColumnMRUUserID(i)
        Next i
        .ShowColumnMRUUserCount = mlShowColumnMRUUserCount
        .ShowTaskSortOrder = miShowTaskSortOrder
        .IsChanged = IsChanged
      End With
      Return 0
    End Function

    ''' <summary>
    ''' Each setting is a pair: the current value and an Old baseline holding the value last
    ''' defaulted, loaded or successfully saved. SaveSettings writes a key only when the two differ,
    ''' and GetSettings and SetDefaultSettings make them equal.
    ''' </summary>
    Private mbShowDaysFromToday As Boolean
    Private mbShowDaysFromTodayOld As Boolean
    Private mbShowDaysFromJan1 As Boolean
    Private mbShowDaysFromJan1Old As Boolean
    Private mbShow24HourClock As Boolean
    Private mbShow24HourClockOld As Boolean
    Private mbNewApptStartTimeAlert As Boolean
    Private mbNewApptStartTimeAlertOld As Boolean
    Private mbUseSmallFont As Boolean
    Private mbUseSmallFontOld As Boolean
    Private mlApptDuration As Integer
    Private mlApptDurationOld As Integer
    Private mlAddMinutesStart As Integer
    Private mlAddMinutesStartOld As Integer
    Private mlAddMinutesEnd As Integer
    Private mlAddMinutesEndOld As Integer
    Private miScheduleStartHour As Integer
    Private mlScheduleStartHourOld As Integer
    Private miScheduleEndHour As Integer
    Private mlScheduleEndHourOld As Integer
    Private miScheduleTimeInterval As Integer
    Private mlScheduleTimeIntervalOld As Integer
    Private mlTodayTaskDaysBackCount As Integer
    Private mlTodayTaskDaysBackCountOld As Integer
    Private mlTodayTaskDaysAheadCount As Integer
    Private mlTodayTaskDaysAheadCountOld As Integer
    Private mbShowMediumPriority As Boolean
    Private mbShowMediumPriorityOld As Boolean
    Private mbShowSubPriority As Boolean
    Private mbShowSubPriorityOld As Boolean
    Private mbStartOnMonday As Boolean
    Private mbStartOnMondayOld As Boolean
    Private mbShowAssignedEvents As Boolean
    Private mbShowAssignedEventsOld As Boolean
    Private mbShowAssignedBy As Boolean
    Private mbShowAssignedByOld As Boolean
    Private mbShowCreatedBy As Boolean
    Private mbShowCreatedByOld As Boolean
    Private mbShowTodayTaskDaysBack As Boolean
    Private mbShowTodayTaskDaysBackOld As Boolean
    Private mbShowTodayTaskDaysAhead As Boolean
    Private mbShowTodayTaskDaysAheadOld As Boolean
    Private mbShowContactsSeparateDay As Boolean
    Private mbShowContactsSeparateDayOld As Boolean
    Private mbShowContactsSeparateWeek As Boolean
    Private mbShowContactsSeparateWeekOld As Boolean
    Private mbShowContactsSeparateColumn As Boolean
    Private mbShowContactsSeparateColumnOld As Boolean
    Private mbShowCatsDay As Boolean
    Private mbShowCatsDayOld As Boolean
    Private mbShowCatsWeek As Boolean
    Private mbShowCatsWeekOld As Boolean
    Private mbShowCatsColumn As Boolean
    Private mbShowCatsColumnOld As Boolean
    Private mbShowCommentDay As Boolean
    Private mbShowCommentDayOld As Boolean
    Private mbShowCommentWeek As Boolean
    Private mbShowCommentWeekOld As Boolean
    Private mbShowCommentColumn As Boolean
    Private mbShowCommentColumnOld As Boolean
    Private mbShowMiniCalPrev As Boolean
    Private mbShowMiniCalPrevOld As Boolean
    Private mbShowMiniCalNext As Boolean
    Private mbShowMiniCalNextOld As Boolean
    Private mbNewReminderRelative As Boolean
    Private mbNewReminderRelativeOld As Boolean
    Private mlNewReminderTime As Integer
    Private mlNewReminderTimeOld As Integer

    ''' <summary>
    ''' The highest ReminderSoundMode value, File (2). Range checks pair it with None (0) as the
    ''' lower bound.
    ''' </summary>
    Private Const accPBReminderSoundMode_Max As Short = 2
    Private mlReminderSoundMode As ReminderSoundMode_Enum
    Private mlReminderSoundModeOld As ReminderSoundMode_Enum
    Private msReminderSoundPath As String
    Private msReminderSoundPathOld As String
    Private msReminderSoundFile As String
    Private msReminderSoundFileOld As String

    ''' <summary>
    ''' The highest DefaultCalValue value, UseCalUid (1).
    ''' </summary>
    Private Const accDefaultCalValue_Max As Short = 1
    Private mlDefaultCalValue As DefaultCalValue_Enum
    Private mlDefaultCalValueOld As DefaultCalValue_Enum
    Private msDefaultCalUid As String
    Private msDefaultCalUidOld As String
    Private msDefaultCalMRUUid As String
    Private msDefaultCalMRUUidOld As String

    ''' <summary>
    ''' The highest DefaultCalView value, DayApptOnly (7).
    ''' </summary>
    Private Const accDefaultCalView_Max As Short = 7
    Private mlDefaultViewValue As DefaultCalView_Enum
    Private mlDefaultViewValueOld As DefaultCalView_Enum
    Private mlDefaultViewMRU As DefaultCalView_Enum
    Private mlDefaultViewMRUOld As DefaultCalView_Enum
    Private msMonthPrintOpts As String
    Private msMonthPrintOptsOld As String
    Private msEventPrintOpts As String
    Private msEventPrintOptsOld As String
    Private msSearchResultPrintOpts As String
    Private msSearchResultPrintOptsOld As String
    Private msDayCalcMoves As String
    Private msDayCalcMovesOld As String
    ''' <summary>
    ''' The number of column slots. The arrays below are declared with upper bound 3, which gives 4
    ''' elements each.
    ''' </summary>
    Private Const mcShowColumnMRUMax As Integer = 4
    Private mlShowColumnMRUUserCountOld As Integer
    Private mlShowColumnMRUUserCount As Integer
    ''' <summary>
    ''' Held as serialised text and compared in SaveSettings with fresh output of
    ''' SaveShowColumnMRUApptStatus. The user ID baseline below works the same way.
    ''' </summary>
    Private msShowColumnMRUApptStatusOld As String
    Private mlShowColumnMRUApptStatus(mcShowColumnMRUMax - 1) As ShowColumnApptStatus_Enum
    Private msShowColumnMRUUserIDOld As String
    Private msShowColumnMRUUserID(mcShowColumnMRUMax - 1) As String
    Private mlShowTaskSortOrderOld As Integer
    Private miShowTaskSortOrder As Integer

    ''' <summary>
    ''' Returns -133 at once if AccGuidHelper rejects UserID, keeping the current values. Otherwise
    ''' it resets to defaults, requests the user's items for topic uCal, and parses each known key
    ''' into its current field and baseline. Unknown keys are skipped, and a key that appears twice
    ''' is applied again, so the last one wins. After a transport failure (-101) or a permission
    ''' denial (-102) the defaults remain. IsChanged is cleared on every path that does not throw,
    ''' and ErrorDescription always receives the outcome text, which is empty on success.
    ''' </summary>
    Public Function GetSettings() As Integer

      Dim iRC As Integer
      Dim sErrorText As String
      iRC = 0
      sErrorText = ""
      Try
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(msUserID, "B") Then
          iRC = -133
          sErrorText = "Invalid UserID"
        Else
          SetDefaultSettings()
        End If

        Dim lNum As Integer
        Dim sRes As String = Nothing
        Dim headerSettings As List(Of HeaderSetting.HeaderSettingItem) = Nothing
        If iRC = 0 Then
          ' The credentials come from the shared ApiCredentials globals, and the time zone is the
          ' machine's local zone id.
          Dim request = New GetListRequest
          request.aid = ApiCredentials.gApiAid
          request.sid = ApiCredentials.gApiSid
          request.tzid = TimeZoneInfo.Local.Id
          request.UserID = msUserID
          request.Topic = accCalUserTopic_Settings

          Dim Result = New OaApiClient.HeaderSetting.GetList(ApiHttpClient.gApiHttpClient)
          ' DoAction reports failure with a non-zero return, and the message comes from HttpError.
          If Result.DoAction(request) <> 0 Then
            sErrorText = Result.HttpError.Message
            iRC = -101
          Else
            With Result.ResultObject
              ' A denial that comes with NotFound is treated as success, and whatever
              ' HeaderSettings holds is parsed. If there is nothing to parse, the defaults stay
              ' and 0 is returned.
              If .PermissionDenied AndAlso Not .NotFound Then
                sErrorText = "Permission denied"
                iRC = -102
              Else
                headerSettings = .HeaderSettings
              End If
            End With
          End If
        End If


        If iRC = 0 Then
          ' The null-conditional Count yields Nothing for a missing list. Comparing Nothing with 0
          ' gives Nothing, which If treats as False, so a null list leaves every default in place.
          If ((headerSettings?.Count) > 0) Then
            For Each settingItem In headerSettings
              sRes = settingItem.ItemValue
              ' Nothing is replaced with "" so that Trim, TrimEnd and Val below never receive
              ' Nothing.
              If String.IsNullOrEmpty(sRes) Then sRes = ""
              Select Case settingItem.ItemKey
                Case ITEMKEY_ShowDaysFromToday
                  ' Only exactly "1" loads as True; "true", "True" and " 1" all load as False.
                  If sRes = "1" Then mbShowDaysFromToday = True Else mbShowDaysFromToday = False
                  mbShowDaysFromTodayOld = mbShowDaysFromToday
                Case ITEMKEY_ShowDaysFromJan1
                  If sRes = "1" Then mbShowDaysFromJan1 = True Else mbShowDaysFromJan1 = False
                  mbShowDaysFromJan1Old = mbShowDaysFromJan1
                Case ITEMKEY_Show24HourClock
                  If sRes = "1" Then mbShow24HourClock = True Else mbShow24HourClock = False
                  mbShow24HourClockOld = mbShow24HourClock
                Case ITEMKEY_NewApptStartTimeAlert
                  If sRes = "1" Then mbNewApptStartTimeAlert = True Else mbNewApptStartTimeAlert = False
                  mbNewApptStartTimeAlertOld = mbNewApptStartTimeAlert
                Case ITEMKEY_UseSmallFont
                  If sRes = "1" Then mbUseSmallFont = True Else mbUseSmallFont = False
                  mbUseSmallFontOld = mbUseSmallFont
                Case ITEMKEY_ApptDuration
                  ' Val reads the leading number, so "30" gives 30, "30min" gives 30 and "" gives
                  ' 0. CInt rounds fractions to the nearest even integer, so "2.5" gives 2. It
                  ' throws OverflowException for numbers beyond Integer range, which aborts the
                  ' whole load with -199.
                  lNum = CInt(Val(sRes))
                  ' The value is assigned through the property so that the list check applies; an
                  ' invalid value leaves the default. The setter may raise IsChanged, which is
                  ' cleared after the loop. The baseline then copies whatever the field actually
                  ' holds.
                  ApptDuration = lNum
                  mlApptDurationOld = mlApptDuration
                Case ITEMKEY_AddMinutesStart
                  lNum = CInt(Val(sRes))
                  AddMinutesStart = lNum
                  mlAddMinutesStartOld = mlAddMinutesStart
                Case ITEMKEY_AddMinutesEnd
                  lNum = CInt(Val(sRes))
                  AddMinutesEnd = lNum
                  mlAddMinutesEndOld = mlAddMinutesEnd
                Case ITEMKEY_ScheduleStartHour
                  lNum = CInt(Val(sRes))
                  ' For example, a stored "23" fails the below-23 check, so the field keeps 8 and
                  ' the baseline is also set to 8.
                  ScheduleStartHour = lNum
                  mlScheduleStartHourOld = miScheduleStartHour
                Case ITEMKEY_ScheduleEndHour
                  lNum = CInt(Val(sRes))
                  ScheduleEndHour = lNum
                  mlScheduleEndHourOld = miScheduleEndHour
                Case ITEMKEY_ScheduleTimeInterval
                  lNum = CInt(Val(sRes))
                  ' An empty stored interval gives 0, which is not in the list, so 30 stays.
                  ScheduleTimeInterval = lNum
                  mlScheduleTimeIntervalOld = miScheduleTimeInterval
                Case ITEMKEY_TodayTaskDaysBackCount
                  lNum = CInt(Val(sRes))
                  TodayTaskDaysBackCount = lNum
                  mlTodayTaskDaysBackCountOld = mlTodayTaskDaysBackCount
                Case ITEMKEY_TodayTaskDaysAheadCount
                  lNum = CInt(Val(sRes))
                  TodayTaskDaysAheadCount = lNum
                  mlTodayTaskDaysAheadCountOld = mlTodayTaskDaysAheadCount
                Case ITEMKEY_ShowMediumPriority
                  If sRes = "1" Then mbShowMediumPriority = True Else mbShowMediumPriority = False
                  mbShowMediumPriorityOld = mbShowMediumPriority
                Case ITEMKEY_ShowSubPriority
                  If sRes = "1" Then mbShowSubPriority = True Else mbShowSubPriority = False
                  mbShowSubPriorityOld = mbShowSubPriority
                Case ITEMKEY_StartOnMonday
                  If sRes = "1" Then mbStartOnMonday = True Else mbStartOnMonday = False
                  mbStartOnMondayOld = mbStartOnMonday
                Case ITEMKEY_ShowAssignedEvents
                  If sRes = "1" Then mbShowAssignedEvents = True Else mbShowAssignedEvents = False
                  mbShowAssignedEventsOld = mbShowAssignedEvents
                Case ITEMKEY_ShowAssignedBy
                  If sRes = "1" Then mbShowAssignedBy = True Else mbShowAssignedBy = False
                  mbShowAssignedByOld = mbShowAssignedBy
                Case ITEMKEY_ShowCreatedBy
                  If sRes = "1" Then mbShowCreatedBy = True Else mbShowCreatedBy = False
                  mbShowCreatedByOld = mbShowCreatedBy
                Case ITEMKEY_ShowTodayTaskDaysBack
                  If sRes = "1" Then mbShowTodayTaskDaysBack = True Else mbShowTodayTaskDaysBack = False
                  mbShowTodayTaskDaysBackOld = mbShowTodayTaskDaysBack
                Case ITEMKEY_ShowTodayTaskDaysAhead
                  If sRes = "1" Then mbShowTodayTaskDaysAhead = True Else mbShowTodayTaskDaysAhead = False
                  mbShowTodayTaskDaysAheadOld = mbShowTodayTaskDaysAhead
                Case ITEMKEY_ShowContactsSeparateDay
                  If sRes = "1" Then mbShowContactsSeparateDay = True Else mbShowContactsSeparateDay = False
                  mbShowContactsSeparateDayOld = mbShowContactsSeparateDay
                Case ITEMKEY_ShowContactsSeparateWeek
                  If sRes = "1" Then mbShowContactsSeparateWeek = True Else mbShowContactsSeparateWeek = False
                  mbShowContactsSeparateWeekOld = mbShowContactsSeparateWeek
                Case ITEMKEY_ShowContactsSeparateColumn
                  If sRes = "1" Then mbShowContactsSeparateColumn = True Else mbShowContactsSeparateColumn = False
                  mbShowContactsSeparateColumnOld = mbShowContactsSeparateColumn
                Case ITEMKEY_ShowCatsDay
                  If sRes = "1" Then mbShowCatsDay = True Else mbShowCatsDay = False
                  mbShowCatsDayOld = mbShowCatsDay
                Case ITEMKEY_ShowCatsWeek
                  If sRes = "1" Then mbShowCatsWeek = True Else mbShowCatsWeek = False
                  mbShowCatsWeekOld = mbShowCatsWeek
                Case ITEMKEY_ShowCatsColumn
                  If sRes = "1" Then mbShowCatsColumn = True Else mbShowCatsColumn = False
                  mbShowCatsColumnOld = mbShowCatsColumn
                Case ITEMKEY_ShowCommentDay
                  If sRes = "1" Then mbShowCommentDay = True Else mbShowCommentDay = False
                  mbShowCommentDayOld = mbShowCommentDay
                Case ITEMKEY_ShowCommentWeek
                  If sRes = "1" Then mbShowCommentWeek = True Else mbShowCommentWeek = False
                  mbShowCommentWeekOld = mbShowCommentWeek
                Case ITEMKEY_ShowCommentColumn
                  If sRes = "1" Then mbShowCommentColumn = True Else mbShowCommentColumn = False
                  mbShowCommentColumnOld = mbShowCommentColumn
                Case ITEMKEY_ShowMiniCalPrev
                  If sRes = "1" Then mbShowMiniCalPrev = True Else mbShowMiniCalPrev = False
                  mbShowMiniCalPrevOld = mbShowMiniCalPrev
                Case ITEMKEY_ShowMiniCalNext
                  If sRes = "1" Then mbShowMiniCalNext = True Else mbShowMiniCalNext = False
                  mbShowMiniCalNextOld = mbShowMiniCalNext
                Case ITEMKEY_NewReminderRelative
                  If sRes = "1" Then mbNewReminderRelative = True Else mbNewReminderRelative = False
                  mbNewReminderRelativeOld = mbNewReminderRelative
                Case ITEMKEY_NewReminderTime
                  lNum = CInt(Val(sRes))
                  ' Assigned straight to the field without any check, so "-15" loads as -15.
                  mlNewReminderTime = lNum
                  mlNewReminderTimeOld = mlNewReminderTime
                Case ITEMKEY_ReminderSoundMode
                  lNum = CInt(Val(sRes))
                  ' Values outside 0 to 2 are ignored and the default Beep stays. A stored empty
                  ' value parses to 0 and selects None.
                  If lNum >= ReminderSoundMode_Enum.None AndAlso lNum <= accPBReminderSoundMode_Max Then
                    Select Case lNum
                      Case ReminderSoundMode_Enum.File
                        mlReminderSoundMode = ReminderSoundMode_Enum.File
                      Case ReminderSoundMode_Enum.Beep
                        mlReminderSoundMode = ReminderSoundMode_Enum.Beep
                      Case Else
                        mlReminderSoundMode = ReminderSoundMode_Enum.None
                    End Select
                  End If
                  mlReminderSoundModeOld = mlReminderSoundMode
                Case ITEMKEY_ReminderSoundFile
                  ' Trimmed on load, unlike ReminderSoundPath below.
                  msReminderSoundFile = sRes.Trim
                  msReminderSoundFileOld = msReminderSoundFile
                Case ITEMKEY_ReminderSoundPath
                  msReminderSoundPath = sRes
                  msReminderSoundPathOld = msReminderSoundPath
                Case ITEMKEY_DefaultCalValue
                  lNum = CInt(Val(sRes))
                  ' A stored 1 selects UseCalUid. Every other stored value, whether in range or
                  ' not, ends as MRU.
                  If (lNum >= 0) AndAlso (lNum <= accDefaultCalValue_Max) Then
                    If lNum = DefaultCalValue_Enum.UseCalUid Then
                      mlDefaultCalValue = DefaultCalValue_Enum.UseCalUid
                    Else
                      mlDefaultCalValue = DefaultCalValue_Enum.MRU
                    End If
                  End If
                  mlDefaultCalValueOld = mlDefaultCalValue
                Case ITEMKEY_DefaultCalUid
                  msDefaultCalUid = sRes.Trim
                  msDefaultCalUidOld = msDefaultCalUid
                Case ITEMKEY_DefaultCalMRUUid
                  msDefaultCalMRUUid = sRes.Trim
                  msDefaultCalMRUUidOld = msDefaultCalMRUUid
                Case ITEMKEY_DefaultViewValue
                  lNum = CInt(Val(sRes))
                  ' The numbers 1 to 7 map to the matching member, and 0 falls through to Case
                  ' Else as MRU. Values outside 0 to 7 keep the default MRU.
                  If (lNum >= 0) AndAlso (lNum <= accDefaultCalView_Max) Then
                    Select Case lNum
                      Case DefaultCalView_Enum.DayApptOnly
                        mlDefaultViewValue = DefaultCalView_Enum.DayApptOnly
                      Case DefaultCalView_Enum.DayTaskOnly
                        mlDefaultViewValue = DefaultCalView_Enum.DayTaskOnly
                      Case DefaultCalView_Enum.Column
                        mlDefaultViewValue = DefaultCalView_Enum.Column
                      Case DefaultCalView_Enum.Year
                        mlDefaultViewValue = DefaultCalView_Enum.Year
                      Case DefaultCalView_Enum.Month
                        mlDefaultViewValue = DefaultCalView_Enum.Month
                      Case DefaultCalView_Enum.Week
                        mlDefaultViewValue = DefaultCalView_Enum.Week
                      Case DefaultCalView_Enum.Day
                        mlDefaultViewValue = DefaultCalView_Enum.Day
                      Case Else
                        mlDefaultViewValue = DefaultCalView_Enum.MRU
                    End Select
                  End If
                  mlDefaultViewValueOld = mlDefaultViewValue
                Case ITEMKEY_DefaultViewMRU
                  lNum = CInt(Val(sRes))
                  ' Here Case Else is Day. A stored 0, which is also what an empty value parses
                  ' to, therefore loads as Day. Values outside 0 to 7 keep the default Day.
                  If (lNum >= 0) AndAlso (lNum <= accDefaultCalView_Max) Then
                    Select Case lNum
                      Case DefaultCalView_Enum.DayApptOnly
                        mlDefaultViewMRU = DefaultCalView_Enum.DayApptOnly
                      Case DefaultCalView_Enum.DayTaskOnly
                        mlDefaultViewMRU = DefaultCalView_Enum.DayTaskOnly
                      Case DefaultCalView_Enum.Column
                        mlDefaultViewMRU = DefaultCalView_Enum.Column
                      Case DefaultCalView_Enum.Year
                        mlDefaultViewMRU = DefaultCalView_Enum.Year
                      Case DefaultCalView_Enum.Month
                        mlDefaultViewMRU = DefaultCalView_Enum.Month
                      Case DefaultCalView_Enum.Week
                        mlDefaultViewMRU = DefaultCalView_Enum.Week
                      Case Else
                        mlDefaultViewMRU = DefaultCalView_Enum.Day
                    End Select
                  End If
                  mlDefaultViewMRUOld = mlDefaultViewMRU
                Case ITEMKEY_MonthPrintOpts
                  msMonthPrintOpts = sRes.Trim
                  msMonthPrintOptsOld = msMonthPrintOpts
                Case ITEMKEY_EventPrintOpts
                  msEventPrintOpts = sRes.Trim
                  msEventPrintOptsOld = msEventPrintOpts
                Case ITEMKEY_SearchResultPrintOpts
                  msSearchResultPrintOpts = sRes.Trim
                  msSearchResultPrintOptsOld = msSearchResultPrintOpts
                Case ITEMKEY_DayCalcMoves
                  msDayCalcMoves = sRes.Trim
                  msDayCalcMovesOld = msDayCalcMoves

                Case ITEMKEY_ShowColumnMRUApptStatus
                  ' For example, a stored "1 2" splits into two parts: the first slot becomes
                  ' Used, the second None, and the remaining slots keep All from the defaults.
                  ' Parts beyond the last slot are dropped. Consecutive spaces yield empty parts,
                  ' which Val reads as 0, that is All. An empty value leaves every slot at All.
                  Dim sStr As String = sRes.Trim
                  Dim aStr As String()
                  Dim i As Integer
                  Dim iUbound As Integer
                  Dim lStatus As Integer
                  If sStr.Length > 0 Then
                    aStr = Split(sStr, " ")
                    iUbound = aStr.GetUpperBound(0)
                    If iUbound >= mcShowColumnMRUMax Then
                      iUbound = mcShowColumnMRUMax - 1
                    End If
                    For i = 0 To iUbound
                      lStatus = CInt(Val(aStr(i)))
                      ' Any number other than Used (1) or None (2) becomes All.
                      Select Case lStatus
                        Case ShowColumnApptStatus_Enum.Used
                          mlShowColumnMRUApptStatus(i) = ShowColumnApptStatus_Enum.Used
                        Case ShowColumnApptStatus_Enum.None
                          mlShowColumnMRUApptStatus(i) = ShowColumnApptStatus_Enum.None
                        Case Else
                          mlShowColumnMRUApptStatus(i) = ShowColumnApptStatus_Enum.All
                      End Select
                    Next i
                  End If
                  ' The baseline is rebuilt from the array rather than taken from the stored text.
                  ' A stored "1 2" therefore gives the baseline "1 2 0 0", and SaveSettings writes
                  ' only when this normalised text changes.
                  msShowColumnMRUApptStatusOld = SaveShowColumnMRUApptStatus()

                Case ITEMKEY_ShowColumnMRUUserID
                  ' Only the end is trimmed, so leading spaces keep an empty first slot empty,
                  ' matching how SaveShowColumnMRUUserID writes the list.
                  Dim sStr As String = sRes.TrimEnd
                  Dim aStr As String()
                  Dim i As Integer
                  Dim iUbound As Integer
                  If sStr.Length > 0 Then
                    ' Split on single spaces. Slots with no matching part keep their empty
                    ' default.
                    aStr = Split(sStr, " ")
                    iUbound = aStr.GetUpperBound(0)
                    If iUbound >= mcShowColumnMRUMax Then
                      iUbound = mcShowColumnMRUMax - 1
                    End If
                    For i = 0 To iUbound
                      msShowColumnMRUUserID(i) = aStr(i)
                    Next i
                  End If
                  ' Like the status list, this baseline is rebuilt from the array in its
                  ' serialised form.
                  msShowColumnMRUUserIDOld = SaveShowColumnMRUUserID()

                Case ITEMKEY_ShowColumnMRUUserCount
                  lNum = CInt(Val(sRes))
                  ' Counts outside 1 to ShowColumnMRUMax keep the default 0. An empty stored value
                  ' parses to 0 and also keeps 0.
                  If (lNum > 0) AndAlso (lNum <= mcShowColumnMRUMax) Then
                    mlShowColumnMRUUserCount = lNum
                  End If
                  mlShowColumnMRUUserCountOld = mlShowColumnMRUUserCount

                Case ITEMKEY_ShowTaskSortOrder
                  ' Assigned directly, so the non-negative check in ShowTaskSortOrder does not
                  ' apply.
                  miShowTaskSortOrder = CInt(Val(sRes))
                  mlShowTaskSortOrderOld = miShowTaskSortOrder
              End Select
            Next
          End If
        End If

        ' Cleared after parsing because the setters used above raise IsChanged for each loaded
        ' value that differs from its default. Leaving it set would report unsaved changes right
        ' after a plain load.
        IsChanged = False
        ' Returning from inside Try still runs Finally, so ErrorDescription is updated on this
        ' path too. The Return after End Try is reached only after an exception.
        Return iRC
      Catch ex As Exception
        ' After an exception, fields may be only partly parsed, with some baselines already moved
        ' forward, and IsChanged is not cleared.
        iRC = -199
        sErrorText = ex.ToString
      Finally
        ErrorDescription = sErrorText
      End Try
      Return iRC
    End Function

    ''' <summary>
    ''' Writes each setting whose current value differs from its baseline, in the fixed order below,
    ''' with one request per key. A failure stops the remaining keys. Settings already written keep
    ''' their advanced baselines, the rest still differ, and IsChanged stays True, so a later call
    ''' resends only what is left. Returns 0, -133 for a UserID that AccGuidHelper rejects, or the
    ''' first error code from SaveSettingString.
    ''' </summary>
    Public Function SaveSettings() As Integer

      Dim iRC As Integer
      Dim sErrorText As String
      iRC = 0
      sErrorText = ""
      Try
        ' Cleared first so that a call which succeeds or leaves early never shows text from an
        ' earlier call.
        ErrorDescription = ""
        ' Only the flag is checked here. Differences between current values and baselines are not
        ' examined while it is False, for instance after Copy has handed over a False flag.
        If Not IsChanged Then Return 0

        ' IsChanged stays True on this path, so a retry after assigning a valid UserID goes ahead.
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(msUserID, "B") Then
          iRC = -133
          sErrorText = "Invalid UserID"
        End If


        If iRC = 0 Then
          ' Each block runs only while no earlier block has failed, and it moves its baseline
          ' forward only after its own save has succeeded.
          If (mbShowDaysFromToday <> mbShowDaysFromTodayOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowDaysFromToday, mbShowDaysFromToday)
            If iRC = 0 Then mbShowDaysFromTodayOld = mbShowDaysFromToday
          End If
        End If

        If iRC = 0 Then
          If (mbShowDaysFromJan1 <> mbShowDaysFromJan1Old) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowDaysFromJan1, mbShowDaysFromJan1)
            If iRC = 0 Then mbShowDaysFromJan1Old = mbShowDaysFromJan1
          End If
        End If

        If iRC = 0 Then
          If (mbShow24HourClock <> mbShow24HourClockOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_Show24HourClock, mbShow24HourClock)
            If iRC = 0 Then mbShow24HourClockOld = mbShow24HourClock
          End If
        End If

        If iRC = 0 Then
          If (mbNewApptStartTimeAlert <> mbNewApptStartTimeAlertOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_NewApptStartTimeAlert, mbNewApptStartTimeAlert)
            If iRC = 0 Then mbNewApptStartTimeAlertOld = mbNewApptStartTimeAlert
          End If
        End If

        If iRC = 0 Then
          If (mbUseSmallFont <> mbUseSmallFontOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_UseSmallFont, mbUseSmallFont)
            If iRC = 0 Then mbUseSmallFontOld = mbUseSmallFont
          End If
        End If

        If iRC = 0 Then
          If (mlApptDuration <> mlApptDurationOld) Then
            ' SaveSettingLongPos writes 0 as an empty string, and loading turns that back into 0
            ' through Val, so an ApptDuration of 0 round-trips.
            iRC = SaveSettingLongPos(ITEMKEY_ApptDuration, mlApptDuration)
            If iRC = 0 Then mlApptDurationOld = mlApptDuration
          End If
        End If

        If iRC = 0 Then
          If (mlAddMinutesStart <> mlAddMinutesStartOld) Then
            iRC = SaveSettingLongPos(ITEMKEY_AddMinutesStart, mlAddMinutesStart)
            If iRC = 0 Then mlAddMinutesStartOld = mlAddMinutesStart
          End If
        End If

        If iRC = 0 Then
          If (mlAddMinutesEnd <> mlAddMinutesEndOld) Then
            iRC = SaveSettingLongPos(ITEMKEY_AddMinutesEnd, mlAddMinutesEnd)
            If iRC = 0 Then mlAddMinutesEndOld = mlAddMinutesEnd
          End If
        End If

        If iRC = 0 Then
          If (miScheduleStartHour <> mlScheduleStartHourOld) Then
            ' A start hour of 0 is written as an empty string and reads back as 0, which the
            ' setter accepts.
            iRC = SaveSettingLongPos(ITEMKEY_ScheduleStartHour, miScheduleStartHour)
            If iRC = 0 Then mlScheduleStartHourOld = miScheduleStartHour
          End If
        End If

        If iRC = 0 Then
          If (miScheduleEndHour <> mlScheduleEndHourOld) Then
            iRC = SaveSettingLongPos(ITEMKEY_ScheduleEndHour, miScheduleEndHour)
            If iRC = 0 Then mlScheduleEndHourOld = miScheduleEndHour
          End If
        End If

        If iRC = 0 Then
          If (miScheduleTimeInterval <> mlScheduleTimeIntervalOld) Then
            iRC = SaveSettingLongPos(ITEMKEY_ScheduleTimeInterval, miScheduleTimeInterval)
            If iRC = 0 Then mlScheduleTimeIntervalOld = miScheduleTimeInterval
          End If
        End If

        If iRC = 0 Then
          If (mlTodayTaskDaysBackCount <> mlTodayTaskDaysBackCountOld) Then
            iRC = SaveSettingLongPos(ITEMKEY_TodayTaskDaysBackCount, mlTodayTaskDaysBackCount)
            If iRC = 0 Then mlTodayTaskDaysBackCountOld = mlTodayTaskDaysBackCount
          End If
        End If

        If iRC = 0 Then
          If (mlTodayTaskDaysAheadCount <> mlTodayTaskDaysAheadCountOld) Then
            iRC = SaveSettingLongPos(ITEMKEY_TodayTaskDaysAheadCount, mlTodayTaskDaysAheadCount)
            If iRC = 0 Then mlTodayTaskDaysAheadCountOld = mlTodayTaskDaysAheadCount
          End If
        End If

        If iRC = 0 Then
          If (mbShowMediumPriority <> mbShowMediumPriorityOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowMediumPriority, mbShowMediumPriority)
            If iRC = 0 Then mbShowMediumPriorityOld = mbShowMediumPriority
          End If
        End If

        If iRC = 0 Then
          If (mbShowSubPriority <> mbShowSubPriorityOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowSubPriority, mbShowSubPriority)
            If iRC = 0 Then mbShowSubPriorityOld = mbShowSubPriority
          End If
        End If

        If iRC = 0 Then
          If (mbStartOnMonday <> mbStartOnMondayOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_StartOnMonday, mbStartOnMonday)
            If iRC = 0 Then mbStartOnMondayOld = mbStartOnMonday
          End If
        End If

        If iRC = 0 Then
          If (mbShowAssignedEvents <> mbShowAssignedEventsOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowAssignedEvents, mbShowAssignedEvents)
            If iRC = 0 Then mbShowAssignedEventsOld = mbShowAssignedEvents
          End If
        End If

        If iRC = 0 Then
          If (mbShowAssignedBy <> mbShowAssignedByOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowAssignedBy, mbShowAssignedBy)
            If iRC = 0 Then mbShowAssignedByOld = mbShowAssignedBy
          End If
        End If

        If iRC = 0 Then
          If (mbShowCreatedBy <> mbShowCreatedByOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowCreatedBy, mbShowCreatedBy)
            If iRC = 0 Then mbShowCreatedByOld = mbShowCreatedBy
          End If
        End If

        If iRC = 0 Then
          If (mbShowTodayTaskDaysBack <> mbShowTodayTaskDaysBackOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowTodayTaskDaysBack, mbShowTodayTaskDaysBack)
            If iRC = 0 Then mbShowTodayTaskDaysBackOld = mbShowTodayTaskDaysBack
          End If
        End If

        If iRC = 0 Then
          If (mbShowTodayTaskDaysAhead <> mbShowTodayTaskDaysAheadOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowTodayTaskDaysAhead, mbShowTodayTaskDaysAhead)
            If iRC = 0 Then mbShowTodayTaskDaysAheadOld = mbShowTodayTaskDaysAhead
          End If
        End If

        If iRC = 0 Then
          If (mbShowContactsSeparateDay <> mbShowContactsSeparateDayOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowContactsSeparateDay, mbShowContactsSeparateDay)
            If iRC = 0 Then mbShowContactsSeparateDayOld = mbShowContactsSeparateDay
          End If
        End If

        If iRC = 0 Then
          If (mbShowContactsSeparateWeek <> mbShowContactsSeparateWeekOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowContactsSeparateWeek, mbShowContactsSeparateWeek)
            If iRC = 0 Then mbShowContactsSeparateWeekOld = mbShowContactsSeparateWeek
          End If
        End If

        If iRC = 0 Then
          If (mbShowContactsSeparateColumn <> mbShowContactsSeparateColumnOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowContactsSeparateColumn, mbShowContactsSeparateColumn)
            If iRC = 0 Then mbShowContactsSeparateColumnOld = mbShowContactsSeparateColumn
          End If
        End If

        If iRC = 0 Then
          If (mbShowCatsDay <> mbShowCatsDayOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowCatsDay, mbShowCatsDay)
            If iRC = 0 Then mbShowCatsDayOld = mbShowCatsDay
          End If
        End If

        If iRC = 0 Then
          If (mbShowCatsWeek <> mbShowCatsWeekOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowCatsWeek, mbShowCatsWeek)
            If iRC = 0 Then mbShowCatsWeekOld = mbShowCatsWeek
          End If
        End If

        If iRC = 0 Then
          If (mbShowCatsColumn <> mbShowCatsColumnOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowCatsColumn, mbShowCatsColumn)
            If iRC = 0 Then mbShowCatsColumnOld = mbShowCatsColumn
          End If
        End If

        If iRC = 0 Then
          If (mbShowCommentDay <> mbShowCommentDayOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowCommentDay, mbShowCommentDay)
            If iRC = 0 Then mbShowCommentDayOld = mbShowCommentDay
          End If
        End If

        If iRC = 0 Then
          If (mbShowCommentWeek <> mbShowCommentWeekOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowCommentWeek, mbShowCommentWeek)
            If iRC = 0 Then mbShowCommentWeekOld = mbShowCommentWeek
          End If
        End If

        If iRC = 0 Then
          If (mbShowCommentColumn <> mbShowCommentColumnOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowCommentColumn, mbShowCommentColumn)
            If iRC = 0 Then mbShowCommentColumnOld = mbShowCommentColumn
          End If
        End If

        If iRC = 0 Then
          If (mbShowMiniCalPrev <> mbShowMiniCalPrevOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowMiniCalPrev, mbShowMiniCalPrev)
            If iRC = 0 Then mbShowMiniCalPrevOld = mbShowMiniCalPrev
          End If
        End If

        If iRC = 0 Then
          If (mbShowMiniCalNext <> mbShowMiniCalNextOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_ShowMiniCalNext, mbShowMiniCalNext)
            If iRC = 0 Then mbShowMiniCalNextOld = mbShowMiniCalNext
          End If
        End If

        If iRC = 0 Then
          If (mbNewReminderRelative <> mbNewReminderRelativeOld) Then
            iRC = SaveSettingBoolean(ITEMKEY_NewReminderRelative, mbNewReminderRelative)
            If iRC = 0 Then mbNewReminderRelativeOld = mbNewReminderRelative
          End If
        End If

        If iRC = 0 Then
          If (mlNewReminderTime <> mlNewReminderTimeOld) Then
            ' SaveSettingLong keeps the sign, so -15 is written as "-15".
            iRC = SaveSettingLong(ITEMKEY_NewReminderTime, mlNewReminderTime)
            If iRC = 0 Then mlNewReminderTimeOld = mlNewReminderTime
          End If
        End If

        If iRC = 0 Then
          If (mlReminderSoundMode <> mlReminderSoundModeOld) Then
            ' The enum is stored as its number: Beep as "1" and File as "2". None, being 0, is
            ' written as an empty string that reads back as 0.
            iRC = SaveSettingLongPos(ITEMKEY_ReminderSoundMode, CInt(mlReminderSoundMode))
            If iRC = 0 Then mlReminderSoundModeOld = mlReminderSoundMode
          End If
        End If

        If iRC = 0 Then
          If (msReminderSoundFile <> msReminderSoundFileOld) Then
            ' Strings are sent as they are, including any surrounding spaces, which the next load
            ' trims away for this key.
            iRC = SaveSettingString(ITEMKEY_ReminderSoundFile, msReminderSoundFile)
            If iRC = 0 Then msReminderSoundFileOld = msReminderSoundFile
          End If
        End If

        If iRC = 0 Then
          If (msReminderSoundPath <> msReminderSoundPathOld) Then
            iRC = SaveSettingString(ITEMKEY_ReminderSoundPath, msReminderSoundPath)
            If iRC = 0 Then msReminderSoundPathOld = msReminderSoundPath
          End If
        End If

        If iRC = 0 Then
          If (mlDefaultCalValue <> mlDefaultCalValueOld) Then
            ' MRU is 0 and is written as an empty string. UseCalUid is written as "1".
            iRC = SaveSettingLongPos(ITEMKEY_DefaultCalValue, CInt(mlDefaultCalValue))
            If iRC = 0 Then mlDefaultCalValueOld = mlDefaultCalValue
          End If
        End If

        If iRC = 0 Then
          If (msDefaultCalUid <> msDefaultCalUidOld) Then
            iRC = SaveSettingString(ITEMKEY_DefaultCalUid, msDefaultCalUid)
            If iRC = 0 Then msDefaultCalUidOld = msDefaultCalUid
          End If
        End If

        If iRC = 0 Then
          If (msDefaultCalMRUUid <> msDefaultCalMRUUidOld) Then
            iRC = SaveSettingString(ITEMKEY_DefaultCalMRUUid, msDefaultCalMRUUid)
            If iRC = 0 Then msDefaultCalMRUUidOld = msDefaultCalMRUUid
          End If
        End If

        If iRC = 0 Then
          If (mlDefaultViewValue <> mlDefaultViewValueOld) Then
            ' MRU (0) is written as an empty string. DefaultViewMRU below uses the same encoding,
            ' but its loader turns 0 into Day.
            iRC = SaveSettingLongPos(ITEMKEY_DefaultViewValue, CInt(mlDefaultViewValue))
            If iRC = 0 Then mlDefaultViewValueOld = mlDefaultViewValue
          End If
        End If

        If iRC = 0 Then
          If (mlDefaultViewMRU <> mlDefaultViewMRUOld) Then
            iRC = SaveSettingLongPos(ITEMKEY_DefaultViewMRU, CInt(mlDefaultViewMRU))
            If iRC = 0 Then mlDefaultViewMRUOld = mlDefaultViewMRU
          End If
        End If

        If iRC = 0 Then
          If (msMonthPrintOpts <> msMonthPrintOptsOld) Then
            iRC = SaveSettingString(ITEMKEY_MonthPrintOpts, msMonthPrintOpts)
            If iRC = 0 Then msMonthPrintOptsOld = msMonthPrintOpts
          End If
        End If

        If iRC = 0 Then
          If (msEventPrintOpts <> msEventPrintOptsOld) Then
            iRC = SaveSettingString(ITEMKEY_EventPrintOpts, msEventPrintOpts)
            If iRC = 0 Then msEventPrintOptsOld = msEventPrintOpts
          End If
        End If

        If iRC = 0 Then
          If (msSearchResultPrintOpts <> msSearchResultPrintOptsOld) Then
            iRC = SaveSettingString(ITEMKEY_SearchResultPrintOpts, msSearchResultPrintOpts)
            If iRC = 0 Then msSearchResultPrintOptsOld = msSearchResultPrintOpts
          End If
        End If

        If iRC = 0 Then
          If (msDayCalcMoves <> msDayCalcMovesOld) Then
            iRC = SaveSettingString(ITEMKEY_DayCalcMoves, msDayCalcMoves)
            If iRC = 0 Then msDayCalcMovesOld = msDayCalcMoves
          End If
        End If

        If iRC = 0 Then
          If (mlShowColumnMRUUserCount <> mlShowColumnMRUUserCountOld) Then
            ' The count is saved before the ID and status lists. A count of 0 cannot arise from
            ' the setter, and would be written as an empty string.
            iRC = SaveSettingLongPos(ITEMKEY_ShowColumnMRUUserCount, mlShowColumnMRUUserCount)
            If iRC = 0 Then mlShowColumnMRUUserCountOld = mlShowColumnMRUUserCount
          End If
        End If

        Dim sRes As String
        If iRC = 0 Then
          ' The list baselines are serialised text, so the array is serialised again and compared
          ' as a string. For example, setting the second slot from "" to "B" turns "" into " B",
          ' which differs and is written.
          sRes = SaveShowColumnMRUUserID()
          If sRes <> msShowColumnMRUUserIDOld Then
            iRC = SaveSettingString(ITEMKEY_ShowColumnMRUUserID, sRes)
            If iRC = 0 Then msShowColumnMRUUserIDOld = sRes
          End If
        End If

        If iRC = 0 Then
          ' The status text always holds one number per slot, so comparing it with the baseline
          ' catches a change in any slot.
          sRes = SaveShowColumnMRUApptStatus()
          If sRes <> msShowColumnMRUApptStatusOld Then
            iRC = SaveSettingString(ITEMKEY_ShowColumnMRUApptStatus, sRes)
            If iRC = 0 Then msShowColumnMRUApptStatusOld = sRes
          End If
        End If

        If iRC = 0 Then
          If (miShowTaskSortOrder <> mlShowTaskSortOrderOld) Then
            ' The setter keeps negative values out, and 0 is written as an empty string.
            iRC = SaveSettingLongPos(ITEMKEY_ShowTaskSortOrder, miShowTaskSortOrder)
            If iRC = 0 Then mlShowTaskSortOrderOld = miShowTaskSortOrder
          End If
        End If

        ' Cleared only when every block has succeeded. After a failure it stays True, so a retry
        ' is possible.
        If iRC = 0 Then IsChanged = False
        Return iRC
      Catch ex As Exception
        iRC = -199
        sErrorText = ex.ToString
      Finally
        ' The assignment is guarded because SaveSettingString has already put its own error text
        ' into ErrorDescription. sErrorText here is filled only for -133 and for exceptions, so
        ' assigning it unconditionally would wipe that message.
        If sErrorText.Length > 0 Then ErrorDescription = sErrorText
      End Try
      Return iRC
    End Function

    ''' <summary>
    ''' True becomes "1" and False an empty string, matching GetSettings, which treats anything
    ''' except "1" as False.
    ''' </summary>
    Private Function SaveSettingBoolean(ByVal sItemKey As String, ByVal bItemValue As Boolean) As Integer
      Dim sValue As String = ""
      If bItemValue Then sValue = "1"
      Return SaveSettingString(sItemKey, sValue)
    End Function

    ''' <summary>
    ''' Positive numbers become their decimal text, while 0 and negative numbers become an empty
    ''' string. For example, 30 gives "30", and both 0 and -5 give "". It suits only settings where
    ''' a stored empty value loading as 0 is acceptable.
    ''' </summary>
    Private Function SaveSettingLongPos(ByVal sItemKey As String, ByVal lItemValue As Integer) As Integer
      Dim sValue As String = ""
      If lItemValue > 0 Then sValue = lItemValue.ToString
      Return SaveSettingString(sItemKey, sValue)
    End Function

    ''' <summary>
    ''' Writes the decimal text of any value, including negative ones; -15 gives "-15".
    ''' </summary>
    Private Function SaveSettingLong(ByVal sItemKey As String, ByVal lItemValue As Integer) As Integer
      Dim sValue As String = lItemValue.ToString
      Return SaveSettingString(sItemKey, sValue)
    End Function

    ''' <summary>
    ''' Sends one item, made of UserID, topic, key and value, in a SaveRequest through the shared
    ''' HTTP client. Returns 0 on success, -101 with the HTTP error message when DoAction fails,
    ''' -102 when the result reports permission denied, or -199 with the exception text.
    ''' ErrorDescription is overwritten on every call, with an empty string on success, so after
    ''' SaveSettings it describes the last request made.
    ''' </summary>
    Private Function SaveSettingString(ByVal sItemKey As String, ByVal sItemValue As String) As Integer

      Dim iRC As Integer
      Dim sErrorText As String
      iRC = 0
      sErrorText = ""
      Try
        Dim settingItem As New HeaderSetting.HeaderSettingItem With {
            .UserID = msUserID,
            .Topic = accCalUserTopic_Settings,
            .ItemKey = sItemKey,
            .ItemValue = sItemValue
            }

        Dim request = New SaveRequest
        request.aid = ApiCredentials.gApiAid
        request.sid = ApiCredentials.gApiSid
        request.tzid = TimeZoneInfo.Local.Id
        request.HeaderSetting = settingItem

        Dim Result = New Save(ApiHttpClient.gApiHttpClient)
        ' Permission is examined only when DoAction has succeeded; ResultObject is not read after
        ' a transport failure.
        If Result.DoAction(request) <> 0 Then
          sErrorText = Result.HttpError.Message
          iRC = -101
        ElseIf Result.ResultObject.PermissionDenied Then
          sErrorText = "Permission denied"
          iRC = -102
        End If

      Catch ex As Exception
        iRC = -199
        sErrorText = ex.ToString
      Finally
        ErrorDescription = sErrorText
      End Try
      Return iRC
    End Function

    ''' <summary>
    ''' These are the stored values: None 0, Beep 1, File 2. accPBReminderSoundMode_Max has to
    ''' follow the last member if another one is added.
    ''' </summary>
    Protected Enum ReminderSoundMode_Enum
      None
      Beep
      File
    End Enum

    ''' <summary>
    ''' MRU is 0 and UseCalUid is 1. accDefaultCalValue_Max holds the upper bound.
    ''' </summary>
    Protected Enum DefaultCalValue_Enum
      MRU
      UseCalUid
    End Enum

    ''' <summary>
    ''' Numbered from MRU 0 to DayApptOnly 7 in declaration order. These numbers are what the store
    ''' holds, so reordering the members would change the meaning of saved values.
    ''' accDefaultCalView_Max has to match the last member.
    ''' </summary>
    Protected Enum DefaultCalView_Enum
      MRU
      Day
      Week
      Month
      Year
      Column
      DayTaskOnly
      DayApptOnly
    End Enum

    ''' <summary>
    ''' All is 0, Used 1 and None 2, written into the space-separated status list. All is both the
    ''' default and the fallback for unknown numbers.
    ''' </summary>
    Protected Enum ShowColumnApptStatus_Enum
      All
      Used
      None
    End Enum

  End Class

End Namespace
