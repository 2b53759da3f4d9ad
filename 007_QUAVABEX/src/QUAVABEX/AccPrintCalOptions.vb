' Plain option set for printing a calendar: which items and fields to include, the date range,
' page layout choices and the schedule grid. It has no defaults beyond each type's zero value.
Namespace QUAVABEX
Public Class AccPrintCalOptions
  Public UseAllDay As Boolean
  Public UseAppts As Boolean
  Public UseTasks As Boolean
  Public UseDoneTasks As Boolean
  Public UseLocation As Boolean
  Public UseComment As Boolean
  Public UseCats As Boolean
  Public UseContacts As Boolean
  Public UseApptStatus As Boolean
  Public UseTaskDueDate As Boolean
  Public UseTaskCompleteDate As Boolean
  Public UseTaskPriority As Boolean
  Public StartDate As Date
  Public EndDate As Date
  Public DoBlankPages As Boolean
  Public DoSchedLines As Boolean
  Public DoWeekPerPage As Boolean
  Public DoWeekPerCol As Boolean
  Public DoDayPerPage As Boolean
  Public DoDayPerCol As Boolean
  Public DoSchedule As Boolean
  ''' <summary>
  ''' Nothing here enforces that the start hour precedes the end hour or that the interval is
  ''' positive.
  ''' </summary>
  Public ScheduleStartHour As Integer
  Public ScheduleEndHour As Integer
  Public ScheduleInterval As Integer
  Public Use24HourClock As Boolean
End Class
End Namespace
