' Extends the library's repeat pattern with members for the form: a constructor that copies a
' pattern's schedule fields, Is and Set helpers that read or write the frequency, week-in-month
' and day-of-week enums one value at a time, extra UI options, and a fixed latest stop date.
' Instances are built empty or from a library pattern and edited through the helpers. They can
' then be passed wherever the base type is expected.
Imports DorvaZa

Namespace QUAVABEX.FormModels
''' <summary>
''' Because this is a subclass, an instance can go straight to code that takes the base pattern; the
''' calculator does this with a CType upcast, which keeps the same object.
''' </summary>
Public Class CalRepeatPattern
    Inherits DorvaZa.CalRepeat.RepeatPattern

    ''' <summary>
    ''' Declaring the copying constructor removes VB's implicit parameterless one, so this empty one
    ''' keeps New CalRepeatPattern() available; every property starts at its type's default.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies the fifteen listed schedule fields from pat by assignment. RepeatCountMax and the
    ''' option and setting properties are not copied and stay 0 or False. A Nothing pat throws a
    ''' NullReferenceException at the first member read.
    ''' </summary>
    Public Sub New(pat As DorvaZa.CalRepeat.RepeatPattern)
        With pat
            Me.StartDate = .StartDate
            Me.Frequency = .Frequency
            Me.RelWkInMonth = .RelWkInMonth
            Me.RelDayOfWeek = .RelDayOfWeek
            Me.Interval = .Interval
            Me.IsRelative = .IsRelative
            Me.OccurCount = .OccurCount
            Me.StopDate = .StopDate
            Me.OnSunday = .OnSunday
            Me.OnMonday = .OnMonday
            Me.OnTuesday = .OnTuesday
            Me.OnWednesday = .OnWednesday
            Me.OnThursday = .OnThursday
            Me.OnFriday = .OnFriday
            Me.OnSaturday = .OnSaturday
        End With
    End Sub

    ''' <summary>
    ''' Neither constructor fills this value; the calculator gets its own RepeatCountMax from the
    ''' API result.
    ''' </summary>
    Public Property RepeatCountMax As Integer

    'UI Helpers
    Public Function IsFrequency_Daily() As Boolean
        ' Each IsFrequency_ function compares against one Frequency value, so at most one of the
        ' four is true; any other value makes all four false.
        Return (Me.Frequency = DorvaZa.CalRepeat.RepeatPattern.Frequency_Enum.Daily)
    End Function
    Public Function IsFrequency_Weekly() As Boolean
        Return (Me.Frequency = DorvaZa.CalRepeat.RepeatPattern.Frequency_Enum.Weekly)
    End Function
    Public Function IsFrequency_Monthly() As Boolean
        Return (Me.Frequency = DorvaZa.CalRepeat.RepeatPattern.Frequency_Enum.Monthly)
    End Function
    Public Function IsFrequency_Yearly() As Boolean
        Return (Me.Frequency = DorvaZa.CalRepeat.RepeatPattern.Frequency_Enum.Yearly)
    End Function
    ''' <summary>
    ''' The SetFrequency_ subs only assign the enum; weekday flags and relative settings left over
    ''' from another frequency stay as they were.
    ''' </summary>
    Public Sub SetFrequency_Daily()
        Me.Frequency = DorvaZa.CalRepeat.RepeatPattern.Frequency_Enum.Daily
    End Sub
    Public Sub SetFrequency_Weekly()
        Me.Frequency = DorvaZa.CalRepeat.RepeatPattern.Frequency_Enum.Weekly
    End Sub
    Public Sub SetFrequency_Monthly()
        Me.Frequency = DorvaZa.CalRepeat.RepeatPattern.Frequency_Enum.Monthly
    End Sub
    Public Sub SetFrequency_Yearly()
        Me.Frequency = DorvaZa.CalRepeat.RepeatPattern.Frequency_Enum.Yearly
    End Sub

    ''' <summary>
    ''' Week-in-month has setters only; to read it back, compare RelWkInMonth directly.
    ''' </summary>
    Public Sub SetRelWkInMonth_First()
        Me.RelWkInMonth = DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum.First
    End Sub
    Public Sub SetRelWkInMonth_Second()
        Me.RelWkInMonth = DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum.Second
    End Sub
    Public Sub SetRelWkInMonth_Third()
        Me.RelWkInMonth = DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum.Third
    End Sub
    Public Sub SetRelWkInMonth_Fourth()
        Me.RelWkInMonth = DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum.Fourth
    End Sub
    Public Sub SetRelWkInMonth_Last()
        Me.RelWkInMonth = DorvaZa.CalRepeat.RepeatPattern.RelWkInMonth_Enum.Last
    End Sub

    ''' <summary>
    ''' These follow the same scheme as the frequency tests: each function compares RelDayOfWeek
    ''' with one enum member.
    ''' </summary>
    Public Function IsRelDayOfWeek_Day() As Boolean
        Return (Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Day)
    End Function
    Public Function IsRelDayOfWeek_Weekday() As Boolean
        Return (Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Weekday)
    End Function
    Public Function IsRelDayOfWeek_WeekendDay() As Boolean
        Return (Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.WeekendDay)
    End Function
    Public Function IsRelDayOfWeek_Sunday() As Boolean
        Return (Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Sunday)
    End Function
    Public Function IsRelDayOfWeek_Monday() As Boolean
        Return (Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Monday)
    End Function
    Public Function IsRelDayOfWeek_Tuesday() As Boolean
        Return (Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Tuesday)
    End Function
    Public Function IsRelDayOfWeek_Wednesday() As Boolean
        Return (Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Wednesday)
    End Function
    Public Function IsRelDayOfWeek_Thursday() As Boolean
        Return (Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Thursday)
    End Function
    Public Function IsRelDayOfWeek_Friday() As Boolean
        Return (Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Friday)
    End Function
    Public Function IsRelDayOfWeek_Saturday() As Boolean
        Return (Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Saturday)
    End Function

    Public Sub SetRelDayOfWeek_Day()
        Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Day
    End Sub
    Public Sub SetRelDayOfWeek_Weekday()
        Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Weekday
    End Sub
    Public Sub SetRelDayOfWeek_WeekendDay()
        Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.WeekendDay
    End Sub
    Public Sub SetRelDayOfWeek_Sunday()
        Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Sunday
    End Sub
    Public Sub SetRelDayOfWeek_Monday()
        Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Monday
    End Sub
    Public Sub SetRelDayOfWeek_Tuesday()
        Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Tuesday
    End Sub
    Public Sub SetRelDayOfWeek_Wednesday()
        Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Wednesday
    End Sub
    Public Sub SetRelDayOfWeek_Thursday()
        Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Thursday
    End Sub
    Public Sub SetRelDayOfWeek_Friday()
        Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Friday
    End Sub
    Public Sub SetRelDayOfWeek_Saturday()
        Me.RelDayOfWeek = DorvaZa.CalRepeat.RepeatPattern.RelDayOfWeek_Enum.Saturday
    End Sub

    ''' <summary>
    ''' These are plain flags for the form; nothing in this class reads them, and the copying
    ''' constructor leaves them False.
    ''' </summary>
    Public Property OptionReminder As Boolean
    Public Property Setting_EnableReminderOption As Boolean
    Public Property Setting_StartOnMonday As Boolean
    Public Property Setting_UpdateEndDateOnly As Boolean

    ''' <summary>
    ''' Builds a new Date for 31 December 2099 at midnight on each call, so a StopDate later that
    ''' same day compares greater than this bound.
    ''' </summary>
    Public Function StopDateMax() As Date
        Return New Date(2099, 12, 31)
    End Function
End Class

End Namespace
