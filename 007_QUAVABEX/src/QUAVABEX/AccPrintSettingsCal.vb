' Holds the options for printing a calendar in days, weeks or months mode, and converts them to
' and from one string of fields separated by character code 1, kept in msSettings inherited from
' AccPrintSettingsBase. Setters of saved options raise mbIsChanged only when the value really
' differs. The run-time print values (copies, page counts, dates, category filter, owner) are
' never written into that string. myParseSettings reads fields by position in exactly the order
' myCreateSettings writes them, and replaces options the current mode does not use with fixed
' values, so the mode should be set before parsing. mySetTopic picks the storage topic name from
' the mode.
Option Strict On
Option Explicit On

Namespace QUAVABEX

Public Class AccPrintSettingsCal
	Inherits AccPrintSettingsBase

	''' <summary>
	''' Each saved option below follows this pattern: the setter writes the field and sets
	''' mbIsChanged only on a real change, so assigning the current value again leaves the flag
	''' alone. This one is written as the last of the 34 fields.
	''' </summary>
	Public Property IsPrintPreview() As Boolean
		Get
			Return mbIsPrintPreview
		End Get
		Set(ByVal value As Boolean)
			If mbIsPrintPreview <> value Then
				mbIsPrintPreview = value
				mbIsChanged = True
			End If
		End Set
	End Property
	Public Property PrintID() As String
		Get
			Return msPrintID
		End Get
		Set(ByVal value As String)
			' VB string comparison treats Nothing and "" as equal, so setting Nothing while the
			' field holds "" stores nothing and does not raise the change flag.
			If msPrintID <> value Then
				msPrintID = value
				mbIsChanged = True
			End If
		End Set
	End Property
	Public Property Category() As String
		Get
			Return msCategory
		End Get
		Set(ByVal value As String)
			If msCategory <> value Then
				msCategory = value
				mbIsChanged = True
			End If
		End Set
	End Property
	Public Property FormatName() As String
		Get
			Return msFormatName
		End Get
		Set(ByVal value As String)
			If msFormatName <> value Then
				msFormatName = value
				mbIsChanged = True
			End If
		End Set
	End Property
	''' <summary>
	''' Free text saved as field 3. A character code 1 inside it, or inside any of the other three
	''' string options, would shift every later field when the string is read back.
	''' </summary>
	Public Property Header() As String
		Get
			Return msHeader
		End Get
		Set(ByVal value As String)
			If msHeader <> value Then
				msHeader = value
				mbIsChanged = True
			End If
		End Set
	End Property
	Public Property UseDate() As Boolean
		Get
			Return mbUseDate
		End Get
		Set(ByVal value As Boolean)
			If mbUseDate <> value Then
				mbUseDate = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UsePage() As Boolean
		Get
			Return mbUsePage
		End Get
		Set(ByVal value As Boolean)
			If mbUsePage <> value Then
				mbUsePage = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property DoBlankPages() As Boolean
		Get
			Return mbDoBlankPages
		End Get
		Set(ByVal value As Boolean)
			If mbDoBlankPages <> value Then
				mbDoBlankPages = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UseAllDay() As Boolean
		Get
			Return mbUseAllDay
		End Get
		Set(ByVal value As Boolean)
			If mbUseAllDay <> value Then
				mbUseAllDay = value
				mbIsChanged = True
			End If
		End Set
	End Property
	Public Property UseAppts() As Boolean
		Get
			Return mbUseAppts
		End Get
		Set(ByVal value As Boolean)
			If mbUseAppts <> value Then
				mbUseAppts = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UseTasks() As Boolean
		Get
			Return mbUseTasks
		End Get
		Set(ByVal value As Boolean)
			If mbUseTasks <> value Then
				mbUseTasks = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UseDoneTasks() As Boolean
		Get
			Return mbUseDoneTasks
		End Get
		Set(ByVal value As Boolean)
			If mbUseDoneTasks <> value Then
				mbUseDoneTasks = value
				mbIsChanged = True
			End If
		End Set
	End Property
	Public Property UseLocation() As Boolean
		Get
			Return mbUseLocation
		End Get
		Set(ByVal value As Boolean)
			If mbUseLocation <> value Then
				mbUseLocation = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UseComment() As Boolean
		Get
			Return mbUseComment
		End Get
		Set(ByVal value As Boolean)
			If mbUseComment <> value Then
				mbUseComment = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UseCats() As Boolean
		Get
			Return mbUseCats
		End Get
		Set(ByVal value As Boolean)
			If mbUseCats <> value Then
				mbUseCats = value
				mbIsChanged = True
			End If
		End Set
	End Property
	Public Property UseContacts() As Boolean
		Get
			Return mbUseContacts
		End Get
		Set(ByVal value As Boolean)
			If mbUseContacts <> value Then
				mbUseContacts = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UseContactAddress() As Boolean
		Get
			Return mbUseContactAddress
		End Get
		Set(ByVal value As Boolean)
			If mbUseContactAddress <> value Then
				mbUseContactAddress = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UseContactPhone() As Boolean
		Get
			Return mbUseContactPhone
		End Get
		Set(ByVal value As Boolean)
			If mbUseContactPhone <> value Then
				mbUseContactPhone = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UseContactEmail() As Boolean
		Get
			Return mbUseContactEmail
		End Get
		Set(ByVal value As Boolean)
			If mbUseContactEmail <> value Then
				mbUseContactEmail = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UseApptStatus() As Boolean
		Get
			Return mbUseApptStatus
		End Get
		Set(ByVal value As Boolean)
			If mbUseApptStatus <> value Then
				mbUseApptStatus = value
				mbIsChanged = True
			End If
		End Set
	End Property
	Public Property UseTaskDueDate() As Boolean
		Get
			Return mbUseTaskDueDate
		End Get
		Set(ByVal value As Boolean)
			If mbUseTaskDueDate <> value Then
				mbUseTaskDueDate = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UseTaskCompleteDate() As Boolean
		Get
			Return mbUseTaskCompleteDate
		End Get
		Set(ByVal value As Boolean)
			If mbUseTaskCompleteDate <> value Then
				mbUseTaskCompleteDate = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property UseTaskPriority() As Boolean
		Get
			Return mbUseTaskPriority
		End Get
		Set(ByVal value As Boolean)
			If mbUseTaskPriority <> value Then
				mbUseTaskPriority = value
				mbIsChanged = True
			End If
		End Set
	End Property

	''' <summary>
	''' Kept by myParseSettings only in months mode; in days and weeks mode parsing resets it to
	''' False.
	''' </summary>
	Public Property DoMonthWrap() As Boolean
		Get
			Return mbDoMonthWrap
		End Get
		Set(ByVal value As Boolean)
			If mbDoMonthWrap <> value Then
				mbDoMonthWrap = value
				mbIsChanged = True
			End If
		End Set
	End Property
	Public Property DoSchedLines() As Boolean
		Get
			Return mbDoSchedLines
		End Get
		Set(ByVal value As Boolean)
			If mbDoSchedLines <> value Then
				mbDoSchedLines = value
				mbIsChanged = True
			End If
		End Set
	End Property

	''' <summary>
	''' In days mode, parsing keeps at most one of the four page/column layout options, in the order
	''' WeekPerPage, WeekPerCol, DayPerPage, DayPerCol. The setters do not enforce this, so several
	''' can be True until the next parse.
	''' </summary>
	Public Property DoWeekPerPage() As Boolean
		Get
			Return mbDoWeekPerPage
		End Get
		Set(ByVal value As Boolean)
			If mbDoWeekPerPage <> value Then
				mbDoWeekPerPage = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property DoWeekPerCol() As Boolean
		Get
			Return mbDoWeekPerCol
		End Get
		Set(ByVal value As Boolean)
			If mbDoWeekPerCol <> value Then
				mbDoWeekPerCol = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property DoDayPerPage() As Boolean
		Get
			Return mbDoDayPerPage
		End Get
		Set(ByVal value As Boolean)
			If mbDoDayPerPage <> value Then
				mbDoDayPerPage = value
				mbIsChanged = True
			End If
		End Set
	End Property
	Public Property DoDayPerCol() As Boolean
		Get
			Return mbDoDayPerCol
		End Get
		Set(ByVal value As Boolean)
			If mbDoDayPerCol <> value Then
				mbDoDayPerCol = value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property DoSchedule() As Boolean
		Get
			Return mbDoSchedule
		End Get
		Set(ByVal value As Boolean)
			If mbDoSchedule <> value Then
				mbDoSchedule = value
				mbIsChanged = True
			End If
		End Set
	End Property

	''' <summary>
	''' The setter accepts any integer. Only myParseSettings limits it, to 1 through 23, and falls
	''' back to 8 outside that range or outside days mode.
	''' </summary>
	Public Property ScheduleStartHour() As Integer
		Get
			Return miScheduleStartHour
		End Get
		Set(ByVal value As Integer)
			If miScheduleStartHour <> value Then
				miScheduleStartHour = value
				mbIsChanged = True
			End If
		End Set
	End Property
	''' <summary>
	''' Parsing limits it to 1 through 24 (24 is allowed here, unlike the start hour) and falls back
	''' to 18. The setter checks nothing.
	''' </summary>
	Public Property ScheduleEndHour() As Integer
		Get
			Return miScheduleEndHour
		End Get
		Set(ByVal value As Integer)
			If miScheduleEndHour <> value Then
				miScheduleEndHour = value
				mbIsChanged = True
			End If
		End Set
	End Property

	''' <summary>
	''' Unlike the two hour values, parsing reads this in every mode; zero or negative becomes 30,
	''' and there is no upper limit.
	''' </summary>
	Public Property ScheduleInterval() As Integer
		Get
			Return miScheduleInterval
		End Get
		Set(ByVal value As Integer)
			If miScheduleInterval <> value Then
				miScheduleInterval = value
				mbIsChanged = True
			End If
		End Set
	End Property


	''' <summary>
	''' Starts as Days from the constructor and changes only through the SetMode methods. It decides
	''' the topic and which parsed values are kept or cleared.
	''' </summary>
	Private mMode As ModeEnum
	Private mbIsPrintPreview As Boolean
	Private msPrintID As String
	Private msCategory As String
	Private msFormatName As String

	Private mbUseDate As Boolean
	Private mbUsePage As Boolean
	Private msHeader As String
	Private mbDoBlankPages As Boolean

	Private mbUseAllDay As Boolean
	Private mbUseAppts As Boolean
	Private mbUseTasks As Boolean
	Private mbUseDoneTasks As Boolean
	Private mbUseLocation As Boolean
	Private mbUseComment As Boolean
	Private mbUseCats As Boolean
	Private mbUseContacts As Boolean
	Private mbUseContactAddress As Boolean
	Private mbUseContactPhone As Boolean
	Private mbUseContactEmail As Boolean
	Private mbUseApptStatus As Boolean
	Private mbUseTaskDueDate As Boolean
	Private mbUseTaskCompleteDate As Boolean
	Private mbUseTaskPriority As Boolean

	Private mbDoMonthWrap As Boolean
	Private mbDoSchedLines As Boolean

	Private mbDoWeekPerPage As Boolean
	Private mbDoWeekPerCol As Boolean
	Private mbDoDayPerPage As Boolean
	Private mbDoDayPerCol As Boolean

	Private mbDoSchedule As Boolean
	Private miScheduleStartHour As Integer
	Private miScheduleEndHour As Integer
	Private miScheduleInterval As Integer
	''' <summary>
	''' The mx fields are run-time print values. myCreateSettings never writes them, so they do not
	''' survive a round trip through msSettings.
	''' </summary>
	Private mxlNumberOfCopies As Integer
	Private mxlTotalPageCount As Integer
	Private mxlPageCount As Integer
	Private mxbUse24HourClock As Boolean
	Private mxbStartOnMonday As Boolean
	Private mxdStartDate As Date
	Private mxdEndDate As Date
	Private mxsFilterByCatID As String
	Private mxsOwnerUid As String
	''' <summary>
	''' One storage topic per mode, so each mode keeps its own saved settings string.
	''' </summary>
	Private Const accPBUserTopic_PrintCalWizDays As String = "PrintCalWizDays"
	Private Const accPBUserTopic_PrintCalWizWeeks As String = "PrintCalWizWeeks"
	Private Const accPBUserTopic_PrintCalWizMonths As String = "PrintCalWizMonths"


	''' <summary>
	''' Run-time value that does not set mbIsChanged; the default is 1 copy.
	''' </summary>
	Public Property NumberOfCopies() As Integer
		Get
			Return mxlNumberOfCopies
		End Get
		Set(ByVal Value As Integer)
			If mxlNumberOfCopies <> Value Then
				mxlNumberOfCopies = Value
			End If
		End Set
	End Property

	Public Property TotalPageCount() As Integer
		Get
			Return mxlTotalPageCount
		End Get
		Set(ByVal Value As Integer)
			If mxlTotalPageCount <> Value Then
				mxlTotalPageCount = Value
			End If
		End Set
	End Property

	Public Property PageCount() As Integer
		Get
			Return mxlPageCount
		End Get
		Set(ByVal Value As Integer)
			If mxlPageCount <> Value Then
				mxlPageCount = Value
			End If
		End Set
	End Property

	''' <summary>
	''' Unlike the other run-time values, this setter raises mbIsChanged, even though
	''' myCreateSettings does not include this value in msSettings.
	''' </summary>
	Public Property Use24HourClock() As Boolean
		Get
			Return mxbUse24HourClock
		End Get
		Set(ByVal Value As Boolean)
			If mxbUse24HourClock <> Value Then
				mxbUse24HourClock = Value
				mbIsChanged = True
			End If
		End Set
	End Property

	Public Property StartOnMonday() As Boolean
		Get
			Return mxbStartOnMonday
		End Get
		Set(ByVal Value As Boolean)
			If mxbStartOnMonday <> Value Then
				mxbStartOnMonday = Value
			End If
		End Set
	End Property


	''' <summary>
	''' Set to the current date and time by mySetDefaultSettings and not saved with the settings.
	''' </summary>
	Public Property StartDate() As Date
		Get
			Return mxdStartDate
		End Get
		Set(ByVal Value As Date)
			If mxdStartDate <> Value Then
				mxdStartDate = Value
			End If
		End Set
	End Property

	Public Property EndDate() As Date
		Get
			Return mxdEndDate
		End Get
		Set(ByVal Value As Date)
			If mxdEndDate <> Value Then
				mxdEndDate = Value
			End If
		End Set
	End Property
	''' <summary>
	''' Separate from Category, which is saved; this filter exists only at run time and defaults to
	''' "".
	''' </summary>
	Public Property FilterByCatID() As String
		Get
			Return mxsFilterByCatID
		End Get
		Set(ByVal value As String)
			If mxsFilterByCatID <> value Then
				mxsFilterByCatID = value
			End If
		End Set
	End Property

	Public Property OwnerUid() As String
		Get
			Return mxsOwnerUid
		End Get
		Set(ByVal value As String)
			If mxsOwnerUid <> value Then
				mxsOwnerUid = value
			End If
		End Set
	End Property

	Public Function IsModeDays() As Boolean
		Return (mMode = ModeEnum.Days)
	End Function

	Public Function IsModeWeeks() As Boolean
		Return (mMode = ModeEnum.Weeks)
	End Function

	Public Function IsModeMonths() As Boolean
		Return (mMode = ModeEnum.Months)
	End Function

	''' <summary>
	''' Only switches the mode. Current values, msSettings and msTopic stay as they are until
	''' mySetTopic, myParseSettings or mySetDefaultSettings runs with the new mode.
	''' </summary>
	Public Sub SetModeDays()
		mMode = ModeEnum.Days
	End Sub

	Public Sub SetModeWeeks()
		mMode = ModeEnum.Weeks
	End Sub

	Public Sub SetModeMonths()
		mMode = ModeEnum.Months
	End Sub

	''' <summary>
	''' Under On Error Resume Next, the Integer return stays 0 on success. Only an unknown mode
	''' returns -4325 and puts a message in ErrorDescription, and msTopic is then left unchanged.
	''' </summary>
	Protected Overrides Function mySetTopic() As Integer
		On Error Resume Next

		Select Case mMode
			Case ModeEnum.Days
				msTopic = accPBUserTopic_PrintCalWizDays
			Case ModeEnum.Weeks
				msTopic = accPBUserTopic_PrintCalWizWeeks
			Case ModeEnum.Months
				msTopic = accPBUserTopic_PrintCalWizMonths
			Case Else
				mySetTopic = -4325
				' The enum has no values beyond the three cases, so a number outside 0 to 2 would
				' show here as its number instead of a name.
				ErrorDescription = "Unable to get/set the settings, invalid Print Cal Wizard Mode: " & mMode.ToString()
		End Select
	End Function

	''' <summary>
	''' Reads msSettings by position into the fields. A null or empty string changes nothing. A
	''' short string fills only the leading fields: "id␁cat␁fmt␁hdr" gives iU = 3 and sets PrintID,
	''' Category, FormatName and Header, while every later option keeps its current value.
	''' </summary>
	Protected Overrides Sub myParseSettings()
		On Error Resume Next

		Dim sDelim As String
		Dim asProps() As String
		Dim iU As Integer
		Dim snP As Integer

		If Not String.IsNullOrEmpty(msSettings) Then

			' Must match the delimiter in myCreateSettings; both use character code 1.
			sDelim = CStr(Convert.ToChar(1))

			asProps = Split(msSettings, sDelim)

			' Split on a non-empty string returns at least one element, so iU is 0 or more, and
			' each step below runs only while position snP exists.
			iU = UBound(asProps)
			snP = 0

			If snP <= iU Then
				msPrintID = asProps(snP)
				snP = snP + 1
			End If
			If snP <= iU Then
				msCategory = asProps(snP)
				snP = snP + 1
			End If
			If snP <= iU Then
				msFormatName = asProps(snP)
				snP = snP + 1
			End If
			If snP <= iU Then
				msHeader = asProps(snP)
				snP = snP + 1
			End If
			If snP <= iU Then
				mbUseDate = myStrToBool(asProps(snP))
				snP = snP + 1
			End If
			If snP <= iU Then
				mbUsePage = myStrToBool(asProps(snP))
				snP = snP + 1
			End If
			If snP <= iU Then
				mbDoBlankPages = myStrToBool(asProps(snP))
				snP = snP + 1
			End If

			If snP <= iU Then
				mbUseAllDay = myStrToBool(asProps(snP))
				snP = snP + 1
			End If
			If snP <= iU Then
				mbUseAppts = myStrToBool(asProps(snP))
				snP = snP + 1
			End If
			If snP <= iU Then
				mbUseTasks = myStrToBool(asProps(snP))
				snP = snP + 1
			End If
			If snP <= iU Then
				mbUseDoneTasks = myStrToBool(asProps(snP))
				snP = snP + 1
			End If

			' In months mode the field is still consumed but forced to False. The index moves on
			' either way, so later fields stay aligned across modes.
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbUseLocation = myStrToBool(asProps(snP))
				Else
					mbUseLocation = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbUseComment = myStrToBool(asProps(snP))
				Else
					mbUseComment = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbUseCats = myStrToBool(asProps(snP))
				Else
					mbUseCats = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbUseContacts = myStrToBool(asProps(snP))
				Else
					mbUseContacts = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbUseContactAddress = myStrToBool(asProps(snP))
				Else
					mbUseContactAddress = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbUseContactPhone = myStrToBool(asProps(snP))
				Else
					mbUseContactPhone = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbUseContactEmail = myStrToBool(asProps(snP))
				Else
					mbUseContactEmail = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbUseApptStatus = myStrToBool(asProps(snP))
				Else
					mbUseApptStatus = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbUseTaskDueDate = myStrToBool(asProps(snP))
				Else
					mbUseTaskDueDate = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbUseTaskCompleteDate = myStrToBool(asProps(snP))
				Else
					mbUseTaskCompleteDate = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbUseTaskPriority = myStrToBool(asProps(snP))
				Else
					mbUseTaskPriority = False
				End If
				snP = snP + 1
			End If

			' Position 22. The only option kept solely in months mode.
			If snP <= iU Then
				If IsModeMonths() Then
					mbDoMonthWrap = myStrToBool(asProps(snP))
				Else
					mbDoMonthWrap = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() OrElse IsModeWeeks() Then
					mbDoSchedLines = myStrToBool(asProps(snP))
				Else
					mbDoSchedLines = False
				End If
				snP = snP + 1
			End If

			' Positions 24 to 27 are kept only in days mode; weeks and months mode always clear
			' them.
			If snP <= iU Then
				If IsModeDays() Then
					mbDoWeekPerPage = myStrToBool(asProps(snP))
				Else
					mbDoWeekPerPage = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() Then
					mbDoWeekPerCol = myStrToBool(asProps(snP))
				Else
					mbDoWeekPerCol = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() Then
					mbDoDayPerPage = myStrToBool(asProps(snP))
				Else
					mbDoDayPerPage = False
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() Then
					mbDoDayPerCol = myStrToBool(asProps(snP))
				Else
					mbDoDayPerCol = False
				End If
				snP = snP + 1
			End If

			' Enforces one layout in days mode after all four are read. For example, stored values
			' WeekPerPage False, WeekPerCol True, DayPerPage True, DayPerCol True leave only
			' WeekPerCol True. This runs even when the string was too short to reach those fields,
			' so it also tidies values that were already set.
			If IsModeDays() Then
				If mbDoWeekPerPage Then
					mbDoWeekPerCol = False
					mbDoDayPerPage = False
					mbDoDayPerCol = False
				ElseIf mbDoWeekPerCol Then
					mbDoDayPerPage = False
					mbDoDayPerCol = False
				ElseIf mbDoDayPerPage Then
					mbDoDayPerCol = False
				End If
			End If

			' Position 28; outside days mode the schedule option is always False.
			If snP <= iU Then
				If IsModeDays() Then
					mbDoSchedule = myStrToBool(asProps(snP))
				Else
					mbDoSchedule = False
				End If
				snP = snP + 1
			End If
			' Position 29 is skipped. myCreateSettings always writes "0" here to keep the later
			' positions fixed.
			If snP <= iU Then
				' reserved space 
				snP = snP + 1
			End If
			' Val reads the leading number and yields 0 for text such as "abc", which then becomes
			' 8. CInt rounds, so "7.6" gives 8 and "23.7" gives 24, which is out of range and also
			' becomes 8.
			If snP <= iU Then
				If IsModeDays() Then
					miScheduleStartHour = CInt(Val(asProps(snP)))
					If miScheduleStartHour <= 0 OrElse miScheduleStartHour >= 24 Then
						miScheduleStartHour = 8
					End If
				Else
					miScheduleStartHour = 8
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				If IsModeDays() Then
					' An end hour of 24 is accepted; 0, negatives and 25 or more become 18.
					' Nothing checks that the end hour comes after the start hour.
					miScheduleEndHour = CInt(Val(asProps(snP)))
					If miScheduleEndHour <= 0 OrElse miScheduleEndHour > 24 Then
						miScheduleEndHour = 18
					End If
				Else
					miScheduleEndHour = 18
				End If
				snP = snP + 1
			End If
			If snP <= iU Then
				miScheduleInterval = CInt(Val(asProps(snP)))
				If miScheduleInterval <= 0 Then
					miScheduleInterval = 30
				End If
				snP = snP + 1
			End If
			' Position 33, the last field written by myCreateSettings.
			If snP <= iU Then
				mbIsPrintPreview = myStrToBool(asProps(snP))
				snP = snP + 1
			End If
		End If
	End Sub

	''' <summary>
	''' Writes all 34 fields, positions 0 to 33, in the same order myParseSettings reads them, and
	''' replaces msSettings completely. The 61-slot array leaves spare room for added fields.
	''' Run-time mx values are not included.
	''' </summary>
	Protected Overrides Sub myCreateSettings()
		On Error Resume Next

		Dim sDelim As String
		Dim sProps(60) As String
		Dim iC As Integer
		Dim i As Integer

		sDelim = CStr(Convert.ToChar(1))

		iC = 0

		sProps(iC) = msPrintID : iC = iC + 1
		sProps(iC) = msCategory : iC = iC + 1
		sProps(iC) = msFormatName : iC = iC + 1
		sProps(iC) = msHeader : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseDate) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUsePage) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbDoBlankPages) : iC = iC + 1

		sProps(iC) = myBoolToStr(mbUseAllDay) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseAppts) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseTasks) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseDoneTasks) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseLocation) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseComment) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseCats) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseContacts) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseContactAddress) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseContactPhone) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseContactEmail) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseApptStatus) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseTaskDueDate) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseTaskCompleteDate) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbUseTaskPriority) : iC = iC + 1

		sProps(iC) = myBoolToStr(mbDoMonthWrap) : iC = iC + 1

		sProps(iC) = myBoolToStr(mbDoSchedLines) : iC = iC + 1

		sProps(iC) = myBoolToStr(mbDoWeekPerPage) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbDoWeekPerCol) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbDoDayPerPage) : iC = iC + 1
		sProps(iC) = myBoolToStr(mbDoDayPerCol) : iC = iC + 1

		sProps(iC) = myBoolToStr(mbDoSchedule) : iC = iC + 1

		' Placeholder for reserved position 29, so that the start hour stays at 30, the end hour
		' at 31 and so on.
		sProps(iC) = "0" : iC = iC + 1
		sProps(iC) = miScheduleStartHour.ToString() : iC = iC + 1
		sProps(iC) = miScheduleEndHour.ToString() : iC = iC + 1
		sProps(iC) = miScheduleInterval.ToString() : iC = iC + 1

		' iC is not incremented after this write, so it ends at 33, the last index used, and the
		' join loop below stops exactly there.
		sProps(iC) = myBoolToStr(mbIsPrintPreview)

		' Joins the fields 0 to iC with the delimiter, giving 34 fields and 33 delimiters.
		msSettings = sProps(0)
		For i = 1 To iC
			msSettings &= sDelim & sProps(i)
		Next i
	End Sub

	''' <summary>
	''' A new instance is in days mode, holds the days-mode defaults, and has msSettings_Old equal
	''' to msSettings.
	''' </summary>
	Public Sub New()
		On Error Resume Next
		' can set mode properly without 'SetMode*()' because as a constructor, we must call 'mySetDefaultSettings()' at the end

		mMode = ModeEnum.Days
		mySetDefaultSettings()

	End Sub

	''' <summary>
	''' Resets every field for the current mode. Options that parsing clears in months mode default
	''' to Not IsModeMonths(), so in months mode the defaults already match what parsing would keep.
	''' Category display (UseCats) starts off in every mode.
	''' </summary>
	Protected Overrides Sub mySetDefaultSettings()
		On Error Resume Next

		msPrintID = ""
		mbIsPrintPreview = False
		msCategory = ""
		msFormatName = ""
		msHeader = ""
		mbUseDate = True
		mbUsePage = True
		mbDoBlankPages = False
		mbUseAllDay = True
		mbUseAppts = True
		mbUseTasks = True
		mbUseDoneTasks = True
		mbUseLocation = Not (IsModeMonths())
		mbUseComment = Not (IsModeMonths())
		mbUseCats = False
		mbUseContacts = Not (IsModeMonths())
		mbUseContactAddress = Not (IsModeMonths())
		mbUseContactPhone = Not (IsModeMonths())
		mbUseContactEmail = Not (IsModeMonths())
		mbUseApptStatus = Not (IsModeMonths())
		mbUseTaskDueDate = Not (IsModeMonths())
		mbUseTaskCompleteDate = Not (IsModeMonths())
		mbUseTaskPriority = Not (IsModeMonths())
		mbDoMonthWrap = False
		mbDoSchedLines = Not (IsModeMonths())
		mbDoWeekPerPage = False
		mbDoWeekPerCol = False
		mbDoDayPerPage = False
		mbDoDayPerCol = False
		mbDoSchedule = False
		miScheduleStartHour = 8
		miScheduleEndHour = 18
		miScheduleInterval = 30
		mxlNumberOfCopies = 1
		mxlTotalPageCount = 0
		mxlPageCount = 0
		mxbUse24HourClock = False
		mxbStartOnMonday = False
		' Both dates take the same current date and time at each reset, giving a one-moment range
		' until the caller sets them.
		mxdStartDate = Now()
		mxdEndDate = Now()
		mxsFilterByCatID = ""
		mxsOwnerUid = ""

		' Builds the string from the defaults, then copies it into msSettings_Old as the
		' comparison baseline. mbIsChanged is not touched here.
		myCreateSettings()
		msSettings_Old = msSettings
	End Sub

	''' <summary>
	''' Values are implicitly Days = 0, Weeks = 1, Months = 2. The enum is private, so only this
	''' class can choose a mode.
	''' </summary>
	Private Enum ModeEnum
		Days
		Weeks
		Months
	End Enum

End Class
End Namespace
