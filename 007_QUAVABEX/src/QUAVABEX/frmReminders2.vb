' Shows a reminders window for appointments, all-day appointments and tasks fetched from the
' DorvaZa.CalView reminder list API, and reports the user's choices through shared events. A
' Windows Forms timer calls myShowUserRemindersApi, which loads the reminders into mReminders with
' myLoadUserRemindersApi. DisplayRemindersApi then syncs the grid rows with that result, shows or
' hides the form, and sounds an alert when a row is new. The button handlers read the hidden
' columns of the grid rows and raise OpenItem, SnoozeItem, DismissItem, DismissAndOpenItem or
' DismissAll. Callers on other threads reach the form through public methods that marshal onto the
' UI thread with BeginInvoke, and the mbIsLoading and mbIsBusy flags, polled in DoEvents loops,
' keep a load, a row removal and a button action from interleaving.
Option Explicit On
Option Strict Off

Namespace QUAVABEX
Public Class frmReminders2
	''' <summary>
	''' Shared events: a handler added once receives these from every instance of the form, with
	''' sender set to the instance that raised them.
	''' </summary>
	Public Shared Event OpenItem(ByVal sender As Object, ByVal e As ReminderItemEventArgs)
	Public Shared Event SnoozeItem(ByVal sender As Object, ByVal e As ReminderItemEventArgs)
	Public Shared Event DismissItem(ByVal sender As Object, ByVal e As ReminderItemEventArgs)
	Public Shared Event DismissAndOpenItem(ByVal sender As Object, ByVal e As ReminderItemEventArgs)
	Public Shared Event DismissAll(ByVal sender As Object, ByVal e As ReminderDismissAllEventArgs)

	'Members.
	Private mbIsBusy As Boolean
	''' <summary>
	''' mbIsLoading is True while myShowUserRemindersApi runs, and mbIsBusy is True while a button
	''' handler or a row removal runs; each of these waits in a DoEvents loop until the flags it
	''' checks are False, then sets its own.
	''' </summary>
	Private mbIsLoading As Boolean
	''' <summary>
	''' Set by the first load that gets past the owner check, so only that load asks the server to
	''' delete old reminders, even if it then fails.
	''' </summary>
	Private mbFirstTimeIsDone As Boolean

	''' <summary>
	''' Number of grid columns; GridSetColumns rebuilds the columns whenever the grid's count
	''' differs from it.
	''' </summary>
	Private Const miColumn_Count As Int32 = 6
	'Columns.
	Private Const miColumn_ItemID As Int32 = 0
	''' <summary>
	''' ItemID, ItemType and ItemStartDate get zero width; they hold the data that the button
	''' handlers and SetHeadings read back from a row.
	''' </summary>
	Private Const miColumn_ItemType As Int32 = 1
	Private Const miColumn_ItemStartDate As Int32 = 2
	Private Const miColumn_Subject As Int32 = 3
	Private Const miColumn_Date As Int32 = 4
	Private Const miColumn_Due As Int32 = 5

	'Item Types.
	Private Const mItemType_Task As String = "0"
	''' <summary>
	''' Type codes written to the hidden ItemType column and compared by SetHeadings and the button
	''' handlers; the all-day code is used for all-day appointments only.
	''' </summary>
	Private Const mItemType_Appt As String = "1"
	Private Const mItemType_AllDay As String = "2"

	''' <summary>
	''' True from the constructor until the first Shown event, which hides the form again straight
	''' away.
	''' </summary>
	Private mbStartup As Boolean = False
	''' <summary>
	''' Set only by CloseForm, so that myFormClosing lets the close through instead of just hiding
	''' the form.
	''' </summary>
	Private mbCloseOK As Boolean = False

	'We use one timer here. We calculate when it should next run.
	Private WithEvents timerReminderLoop As Timer
	''' <summary>
	''' False until PositionMe first runs; that first call may centre the form, and later calls only
	''' pull it back onto the screen.
	''' </summary>
	Private mbCenterDone As Boolean = False
	''' <summary>
	''' The one timed message form, reused by myShowMessage and closed and cleared by
	''' myCloseMessage.
	''' </summary>
	Private mMsg As frmTimedMsg = Nothing
	''' <summary>
	''' Result of the last successful reminder load; a failed load leaves the previous result in
	''' place. DisplayRemindersApi and the ItemByReminderID lookups read from it.
	''' </summary>
	Private mReminders As DorvaZa.CalView.ReminderListResult
	''' <summary>
	''' Once True, the tick handler stops re-enabling the timer; it is set on close, or when a load
	''' fails with an invalid-session message.
	''' </summary>
	Private mbStopTimer As Boolean

	''' <summary>
	''' These four fields are Shared, so every instance of the form, and the instance properties
	''' below, read and write the same values.
	''' </summary>
	Private Shared msErrorDescription As String = ""
	Private Shared msOwnerUid As String = ""
	Private Shared mReminderSoundMode As AccReminderServer.ReminderSoundMode_Enum = AccReminderServer.ReminderSoundMode_Enum.None
	Private Shared msReminderSoundFile As String = ""

	''' <summary>
	''' Stores the owner and sound settings in the shared fields, fills the snooze list and starts
	''' the timer; mbStartup makes the first Shown event hide the form again.
	''' </summary>
	Public Sub New(ByVal sOwnerUid As String, ByVal uReminderSoundMode As AccReminderServer.ReminderSoundMode_Enum,
				   ByVal sReminderSoundFile As String)
		'This call is required by the Windows Form Designer.
		Me.InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		Me.Icon = My.Resources.ico101
		msOwnerUid = sOwnerUid
		mReminderSoundMode = uReminderSoundMode
		msReminderSoundFile = sReminderSoundFile
		gridList.MultiSelect = False
		Call mySetupForm()
		mbStartup = True

		' With the form placed at the bottom-right corner of the screen that contains (0,0), its
		' bottom edge lies past the screen, which makes the first PositionMe call centre it unless
		' it has been moved by then.
		Dim uScreen As Rectangle = Screen.GetBounds(New Point(0, 0))
		Me.Location = New Point(uScreen.Width, uScreen.Height)

		Call StartReminderLoop()
	End Sub

	''' <summary>
	''' Later Shown events pass through untouched because mbStartup is cleared here.
	''' </summary>
	Private Sub frmReminders2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		'This is the first time the form will be shown by the app.
		'In Me.Show(), I just do a show (to run the form preload), then hide the form again.
		If mbStartup Then
			mbStartup = False
			Me.Hide()
		End If
	End Sub
	''' <summary>
	''' Fills the snooze choices in ascending order and selects the first one, 5 minutes, so
	''' btnSnooze_Click has a selection from the start.
	''' </summary>
	Private Function mySetupForm() As Int32
		With cboSnooze.Items
			.Clear()
			.Add(New ReminderSnooze("5 minutes", 5))
			.Add(New ReminderSnooze("10 minutes", 10))
			.Add(New ReminderSnooze("15 minutes", 15))
			.Add(New ReminderSnooze("20 minutes", 20))
			.Add(New ReminderSnooze("30 minutes", 30))
			.Add(New ReminderSnooze("45 minutes", 45))
			.Add(New ReminderSnooze("1 hour", 60))
			.Add(New ReminderSnooze("2 hours", 120))
			.Add(New ReminderSnooze("3 hours", 180))
			.Add(New ReminderSnooze("4 hours", 240))
			.Add(New ReminderSnooze("6 hours", 360))
			.Add(New ReminderSnooze("8 hours", 480))
			.Add(New ReminderSnooze("12 hours", 720))
			' The 1 day entry gives 0 as its minutes, with a third argument of 1.
			.Add(New ReminderSnooze("1 day", 0, 1))
		End With

		cboSnooze.SelectedIndex = 0

	End Function

	Public Delegate Sub CloseFormCallback()
	''' <summary>
	''' Callable from any thread. Off the UI thread it queues itself with BeginInvoke and returns at
	''' once; on the UI thread it sets mbCloseOK, so the close is not turned into a hide.
	''' </summary>
	Public Sub CloseForm()
		If Me.InvokeRequired Then
			Dim d As New CloseFormCallback(AddressOf CloseForm)
			Me.BeginInvoke(d)
			Exit Sub
		End If
		mbCloseOK = True
		Me.Close()
	End Sub

	''' <summary>
	''' A user close, such as the title-bar button, only hides the form and keeps the timer running.
	''' A close from CloseForm, or for any other reason, stops and disposes the timer. The timed
	''' message is closed in both cases.
	''' </summary>
	Private Sub myFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		On Error Resume Next
		Call myCloseMessage()
		If e.CloseReason = CloseReason.UserClosing And Not mbCloseOK Then
			e.Cancel = True
			Me.WindowState = FormWindowState.Normal
			Me.Hide()
		Else
			' mbStopTimer is set first so that a tick handler still running, for example inside a
			' DoEvents loop, does not re-enable the timer.
			mbStopTimer = True
			timerReminderLoop.Enabled = False
			timerReminderLoop.Dispose()
		End If
	End Sub
	Public ReadOnly Property ErrorDescription() As String
		Get
			Return msErrorDescription
		End Get
	End Property
	''' <summary>
	''' Writes the shared field, so the new owner applies to every instance and is checked on the
	''' next load.
	''' </summary>
	Public Property OwnerUid() As String
		Get
			Return msOwnerUid
		End Get
		Set(ByVal value As String)
			msOwnerUid = value
		End Set
	End Property
	Public Property ReminderSoundMode() As AccReminderServer.ReminderSoundMode_Enum
		Get
			Return mReminderSoundMode
		End Get
		Set(ByVal value As AccReminderServer.ReminderSoundMode_Enum)
			mReminderSoundMode = value
		End Set
	End Property
	Public Property ReminderSoundFile() As String
		Get
			Return msReminderSoundFile
		End Get
		Set(ByVal value As String)
			msReminderSoundFile = value
		End Set
	End Property
	''' <summary>
	''' Creating the WithEvents timer wires up timerReminderLoop_Tick. The first tick comes 2
	''' seconds after construction, and the tick handler sets every later interval.
	''' </summary>
	Private Sub StartReminderLoop()
		timerReminderLoop = New Timer
		timerReminderLoop.Interval = 2000
		timerReminderLoop.Enabled = True
	End Sub
	''' <summary>
	''' Runs on the UI thread. The timer is disabled during the check so no tick arrives during the
	''' DoEvents waits, then it is re-armed to fire just after the next five-minute mark of the
	''' clock.
	''' </summary>
	Private Sub timerReminderLoop_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerReminderLoop.Tick
		Dim iNextMinutes As Int32

		'Disable the timer.
		timerReminderLoop.Enabled = False
		'Check for reminders.
		If myShowUserRemindersApi(False) <> 0 Then Me.Hide()
		'Restart the timer.
		If Not mbStopTimer Then
			' Example: at 10:03:20 the minute 3 becomes 5, the target is 10:05:05, and the gap is
			' about 105 seconds plus 1, so the next tick comes at about 10:05:06. At 10:05:00 a
			' minute already on the mark moves on to 10:10. AddHours and AddMinutes carry past the
			' hour, so 23:57 gives 00:00:05 the next day.
			Dim uDate1 As Date
			Dim uDate2 As Date
			Dim uNow As Date = Now
			Dim iHours As Int32 = uNow.Hour
			Dim iMinutes As Int32 = uNow.Minute
			Dim iMinRemain As Int32 = iMinutes Mod 5
			iMinutes += (5 - iMinRemain)
			uDate1 = uNow.Date
			uDate1 = uDate1.AddHours(iHours)
			uDate1 = uDate1.AddMinutes(iMinutes)
			uDate2 = uDate1.AddSeconds(5)
			' iNextMinutes holds seconds, not minutes: the absolute number of seconds between now
			' and the target, plus one.
			iNextMinutes = Math.Abs(DateDiff(DateInterval.Second, uDate2, Now)) + 1
			' Never less than 60 seconds: at 10:04:30 the gap is about 36 seconds, so the tick
			' waits a full minute and comes at about 10:05:30.
			If iNextMinutes < 60 Then iNextMinutes = 60
			timerReminderLoop.Interval = iNextMinutes * 1000
			timerReminderLoop.Enabled = True
		End If
	End Sub

	Public Delegate Sub ShowUserRemindersCallback()
	''' <summary>
	''' Forces the window to show even with no reminders, when the caption reads No Reminders. Off
	''' the UI thread it queues itself with BeginInvoke. Exceptions are swallowed and the result
	''' code is ignored, unlike in the timer tick, where a failure hides the form.
	''' </summary>
	Public Sub ShowUserReminders()
		'Called by main app when a reminder is due.
		Try
			If Me.InvokeRequired Then
				Dim d As New ShowUserRemindersCallback(AddressOf ShowUserReminders)
				Me.BeginInvoke(d)
			Else
				Call myShowUserRemindersApi(True)
			End If
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	''' All bounds are those of the screen containing (0,0). The first call centres the form when
	''' its bottom edge is past the screen. Later calls act only on a form smaller than the screen
	''' in both directions: they keep its left and top at zero or more, pull its right and bottom
	''' edges back inside, and move it only when the point changes.
	''' </summary>
	Private Sub PositionMe()
		Try
			Dim uScreen As Rectangle = Screen.GetBounds(New Point(0, 0))
			If Not mbCenterDone Then
				mbCenterDone = True

				If Me.Location.Y + Me.Height > uScreen.Height Or (Me.Location.Y + Me.Height) > uScreen.Height Then
					Me.Location = New Point((uScreen.Width - Me.Width) / 2, (uScreen.Height - Me.Height) / 2)
				End If
			Else
				If Me.Size.Width < uScreen.Width And Me.Size.Height < uScreen.Height Then
					'The form is smaller than the screen.
					Dim uPt As New Point(0, 0)

					'Ensure the X-pos is at least 0, and not past the RHS of the screen.
					If Me.Location.X > 0 Then uPt.X = Me.Location.X
					If Me.Location.Y > 0 Then uPt.Y = Me.Location.Y
					' Example: on a screen 1920 wide, a form 400 wide at X 1700 moves to X 1520.
					If Me.Location.X + Me.Width > uScreen.Width Then uPt.X = uScreen.Width - Me.Width
					If Me.Location.Y + Me.Height > uScreen.Height Then uPt.Y = uScreen.Height - Me.Height

					'Position the window
					If Me.Location.X <> uPt.X Or Me.Location.Y <> uPt.Y Then
						Me.Location = uPt
					End If
				End If
			End If
		Catch
		End Try
	End Sub
	''' <summary>
	''' Builds one grid row for an appointment. On any exception it returns Nothing after storing
	''' the message, which DisplayRemindersApi turns into error -888.
	''' </summary>
	Private Function ApptColumnsApi(ByVal obj As DorvaZa.CalView.ReminderItemAppt) As String()
		Dim asCols(miColumn_Count) As String
		Dim uWhenDateNoTime As Date
		Dim uWhenTZ As Date
		Dim uNow As Date = Now
		Dim iDiffDays As Int64 = 0
		Dim iDiffMinutes As Int64 = 0
		Dim sDaysDesc As String = ""
		Try
			With obj
				asCols(miColumn_ItemID) = .ApptID
				asCols(miColumn_Subject) = .Subject
				' The start date is stored in the general date format of the current culture, and
				' the button handlers parse it back with CDate.
				asCols(miColumn_ItemStartDate) = FormatDateTime(.StartDate)
				uWhenTZ = .StartDate
				If .IsAllDay Then
					asCols(miColumn_ItemType) = mItemType_AllDay
					asCols(miColumn_Date) = .StartDate.ToString("ddd") & " " & .StartDate.ToShortDateString
				Else
					asCols(miColumn_ItemType) = mItemType_Appt
					asCols(miColumn_Date) = .StartDate.ToString("ddd") & " " & .StartDate.ToShortDateString & " " & .StartDate.ToLongTimeString
				End If
				uWhenDateNoTime = .StartDate.Date
				' Counts whole calendar days from today to the start date; any day other than
				' today is described as Tomorrow, Yesterday, In N days or N days ago.
				iDiffDays = DateDiff(DateInterval.Day, uNow.Date, uWhenDateNoTime)
				If iDiffDays = 0 Then
					If .IsAllDay Then
						sDaysDesc = "Today"
					Else
						' For a timed appointment today, iDiffDays is reused for the signed minute
						' difference. Example: at 12:45, a start at 14:30 gives 105, which becomes
						' 1 hour, 45 min. and then in 1 hour, 45 min.; a start at 09:45 gives -180
						' and 3 hours ago. From two hours on, the integer division drops the
						' leftover minutes.
						iDiffDays = DateDiff(DateInterval.Minute, uNow, uWhenTZ)
						iDiffMinutes = Math.Abs(iDiffDays)
						If iDiffDays = 0 Then
							sDaysDesc = "Now"
						ElseIf iDiffMinutes = 1 Then
							sDaysDesc = "1 minute"
						ElseIf iDiffMinutes < 60 Then
							sDaysDesc = iDiffMinutes.ToString & " minutes"
						ElseIf iDiffMinutes = 60 Then
							sDaysDesc = "1 hour"
						ElseIf iDiffMinutes < 120 Then
							sDaysDesc = "1 hour, " & (iDiffMinutes - 60).ToString & " min."
						Else
							sDaysDesc = CInt(iDiffMinutes \ 60).ToString & " hours"
						End If
						' A difference of zero leaves Now with neither prefix nor suffix.
						If iDiffDays < 0 Then
							sDaysDesc &= " ago"
						ElseIf iDiffDays > 0 Then
							sDaysDesc = "in " & sDaysDesc
						End If
					End If
				ElseIf iDiffDays = 1 Then
					sDaysDesc = "Tomorrow"
				ElseIf iDiffDays = -1 Then
					sDaysDesc = "Yesterday"
				ElseIf iDiffDays > 0 Then
					sDaysDesc = "In " & iDiffDays.ToString & " days"
				Else
					sDaysDesc = (0 - iDiffDays).ToString & " days ago"
				End If
				asCols(miColumn_Due) = sDaysDesc
			End With

		Catch ex As Exception
			asCols = Nothing
			msErrorDescription = "Unable to set the appt reminder columns: " & ex.ToString
		End Try

		Return asCols
	End Function
	''' <summary>
	''' Builds one grid row for a task, with the same error handling as ApptColumnsApi. The Date
	''' column shows the completion date for a completed task, otherwise the start date but never
	''' earlier than today; the Due column is worked out from the due date when it is valid.
	''' </summary>
	Private Function TaskColumnsApi(ByVal obj As DorvaZa.CalView.ReminderItemTask) As String()
		Dim asCols(miColumn_Count) As String
		Dim sDaysDesc As String = ""
		Dim uNow As Date = Now
		Dim uDueDateNoTime As Date
		Dim iDiffDays As Int64

		Try
			With obj
				asCols(miColumn_ItemID) = .TaskID
				asCols(miColumn_ItemStartDate) = FormatDateTime(.StartDate)
				asCols(miColumn_ItemType) = mItemType_Task
				asCols(miColumn_Subject) = .Subject

				If .IsStatusComplete Then
					uDueDateNoTime = .CompleteDate.Date
					sDaysDesc = "Done"
				Else
					uDueDateNoTime = .StartDate.Date
					If uDueDateNoTime < uNow.Date Then uDueDateNoTime = uNow.Date
					If .IsDueDateValid Then
						' Example: a due date two calendar days before today gives -2 and 2 days
						' ago; an invalid due date gives not set.
						iDiffDays = DateDiff(DateInterval.Day, uNow.Date, .DueDate)
						If iDiffDays = 0 Then
							sDaysDesc = "Today"
						ElseIf iDiffDays = 1 Then
							sDaysDesc = "Tomorrow"
						ElseIf iDiffDays = -1 Then
							sDaysDesc = "Yesterday"
						ElseIf iDiffDays > 0 Then
							sDaysDesc = "In " & iDiffDays.ToString & " days"
						Else
							sDaysDesc = (0 - iDiffDays).ToString & " days ago"
						End If
					Else
						sDaysDesc = "not set"
					End If
				End If

				asCols(miColumn_Date) = uDueDateNoTime.ToString("ddd") & " " & uDueDateNoTime.ToShortDateString
				asCols(miColumn_Due) = sDaysDesc
			End With

		Catch ex As Exception
			asCols = Nothing
			msErrorDescription = "Unable to set the appt reminder columns: " & ex.ToString
		End Try

		Return asCols
	End Function
	Private Sub SetFormCaption()
		On Error Resume Next
		If gridList.RowCount > 1 Then
			Me.Text = gridList.RowCount.ToString & " Reminders"
		ElseIf gridList.RowCount = 1 Then
			Me.Text = "1 Reminder"
		Else
			Me.Text = "No Reminders"
		End If
	End Sub

	''' <summary>
	''' Returns True only when the sound file exists and Play did not throw; SoundPlayer.Play plays
	''' without blocking the UI thread. Any error gives False, and the caller then beeps.
	''' </summary>
	Private Function PlayReminderSound() As Boolean
		On Error GoTo L1
		Dim bRtn As Boolean = False

		If IO.File.Exists(msReminderSoundFile) Then
			Dim myPlayer As Media.SoundPlayer = New Media.SoundPlayer()
			myPlayer.SoundLocation = msReminderSoundFile
			myPlayer.Play()
			bRtn = True
		End If

L0:
		On Error Resume Next

		PlayReminderSound = bRtn
		Exit Function

L1:
		bRtn = False
		Resume L0
	End Function
	''' <summary>
	''' Rebuilds the grid columns only when their count differs from miColumn_Count, and otherwise
	''' leaves the existing columns and rows alone. Returns 0, or -45 with msErrorDescription set.
	''' </summary>
	Private Function GridSetColumns() As Int32
		On Error GoTo L1
		Dim iErr As Int32 = 0

		With gridList
			If .ColumnCount <> miColumn_Count Then
				'Show the grid columns
				Dim iCnt As Int32 = miColumn_Count
				Dim asHeading(iCnt - 1) As String
				Dim aiWidth(iCnt - 1) As Int32
				asHeading(miColumn_ItemID) = "ItemID"
				asHeading(miColumn_ItemType) = "ItemType"
				asHeading(miColumn_ItemStartDate) = "ItemStartDate"
				asHeading(miColumn_Subject) = "Subject"
				asHeading(miColumn_Date) = "Date"
				asHeading(miColumn_Due) = "Due"
				aiWidth(miColumn_ItemID) = 0
				aiWidth(miColumn_ItemType) = 0
				aiWidth(miColumn_ItemStartDate) = 0
				' The three visible columns share the grid width at 43, 33 and 24 percent, each
				' less 2 pixels, so a 500-pixel grid gives 213, 163 and 118.
				aiWidth(miColumn_Subject) = .Width * 0.43 - 2
				aiWidth(miColumn_Date) = .Width * 0.33 - 2
				aiWidth(miColumn_Due) = .Width * 0.24 - 2
				.Clear()
				.SetColumns(iCnt, asHeading, aiWidth, True)
			End If
		End With

L0:
		On Error Resume Next

		GridSetColumns = iErr
		Exit Function

L1:
		msErrorDescription = "Unable to load the grid columns." & Environment.NewLine & Environment.NewLine & Err.Description
		iErr = -45
		Resume L0
	End Function
	''' <summary>
	''' Puts a type prefix and the selected row's Subject column into the subject label, and its
	''' Date column into the date label; an unrecognized type code leaves the subject without a
	''' prefix.
	''' </summary>
	Private Sub SetHeadings()
		On Error Resume Next
		Dim sHead As String = ""
		With gridList
			sHead = .SelectedText(miColumn_Subject)
			Select Case .SelectedText(miColumn_ItemType)
				Case mItemType_Task
					sHead = "Task: " & sHead
				Case mItemType_Appt
					sHead = "Appointment: " & sHead
				Case mItemType_AllDay
					sHead = "All Day: " & sHead
			End Select
			Call SetSubject(sHead)
			lblDate.Text = .SelectedText(miColumn_Date)
		End With
	End Sub
	''' <summary>
	''' Cuts the text one character at a time until it fits between the label's left edge and a
	''' point 16 pixels before the Dismiss All button, with ... appended once anything has been cut.
	''' If nothing fits, the label is left empty.
	''' </summary>
	Private Sub SetSubject(ByVal s As String)
		On Error Resume Next
		If String.IsNullOrEmpty(s) Then
			s = ""
		Else
			Using gfx As Graphics = lblSubject.CreateGraphics
				Using sf As New StringFormat(StringFormat.GenericTypographic)
					Dim iMaxW As Int32 = btnDismissAll.Left - lblSubject.Left - 16
					Dim bDone As Boolean = False
					Dim sAppend As String = ""
					Do While s.Length > 0 And bDone = False
						Dim iW As Int32 = CInt(gfx.MeasureString(s & sAppend, lblSubject.Font, 0, sf).Width)
						If iW <= iMaxW Then
							s &= sAppend
							bDone = True
						Else
							s = s.Substring(0, s.Length - 1)
							sAppend = "..."
						End If
					Loop
				End Using
			End Using
		End If
		lblSubject.Text = s
	End Sub
	Public Delegate Sub RemoveReminderIDCallback(ByVal sReminderID As String)
	''' <summary>
	''' Queues myRemoveReminderID on the UI thread, passing the ID as the delegate argument, when
	''' called from another thread; exceptions are swallowed.
	''' </summary>
	Public Sub RemoveReminderID(ByVal sReminderID As String)
		Try
			If Me.InvokeRequired Then
				Dim d As New RemoveReminderIDCallback(AddressOf myRemoveReminderID)
				Me.BeginInvoke(d, sReminderID)
			Else
				Call myRemoveReminderID(sReminderID)
			End If
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	''' Waits for any load or button action, then removes the row with that key. An empty grid hides
	''' the form. Otherwise, if the row count dropped, the caption is updated, and the first row is
	''' selected when the removed row was the selected one. An ID with no row leaves everything
	''' unchanged.
	''' </summary>
	Private Sub myRemoveReminderID(ByVal sReminderID As String)
		On Error Resume Next
		Dim bWasActiveRow As Boolean = False
		Dim iOrigRowCount As Int32

		Do While mbIsLoading Or mbIsBusy
			My.Application.DoEvents
		Loop
		mbIsBusy = True

		bWasActiveRow = (gridList.SelectedKey = sReminderID)
		iOrigRowCount = gridList.RowCount
		gridList.RemoveRowByKey(sReminderID)
		If gridList.RowCount = 0 Then
			'There are no reminders now.
			Me.Hide()
			Me.WindowState = FormWindowState.Normal
		ElseIf iOrigRowCount <> gridList.RowCount Then
			'One got removed.
			Call SetFormCaption()
			If bWasActiveRow Then
				gridList.SelectRow(0)
			End If
		End If
		mbIsBusy = False
	End Sub
	Public Delegate Sub ShowMessageCallback(ByVal sMessage As String)
	Public Sub ShowMessage(ByVal sMessage As String)
		Try
			If Me.InvokeRequired Then
				Dim d As New ShowMessageCallback(AddressOf myShowMessage)
				Me.BeginInvoke(d, sMessage)
			Else
				Call myShowMessage(sMessage)
			End If
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	''' Creates the message form once and reuses it, placing it over the centre of this form;
	''' toggling TopMost brings it to the front without leaving it always on top.
	''' </summary>
	Private Sub myShowMessage(ByVal sMessage As String)
		On Error Resume Next
		If mMsg Is Nothing Then
			mMsg = New frmTimedMsg()
			mMsg.StartPosition = FormStartPosition.Manual
		End If
		With mMsg
			.SetupForm(sMessage, "Reminder Alert", 30)
			.Location = New Point(Me.Location.X + (Me.Width - mMsg.Width) / 2, Me.Location.Y + (Me.Height - mMsg.Height) / 2)
			.Show()
			.TopMost = True
			.TopMost = False
		End With
	End Sub
	''' <summary>
	''' Called from myFormClosing, so the message form goes away whenever this form closes, or hides
	''' after a user close.
	''' </summary>
	Private Sub myCloseMessage()
		On Error Resume Next
		If mMsg IsNot Nothing Then
			mMsg.Close()
			mMsg = Nothing
		End If
	End Sub
	Public Delegate Sub SendFormToBackCallback()
	Public Sub SendFormToBack()
		Try
			If Me.InvokeRequired Then
				Dim d As New SendFormToBackCallback(AddressOf mySendFormToBack)
				Me.BeginInvoke(d)
			Else
				Call mySendFormToBack()
			End If
		Catch
		End Try
	End Sub
	''' <summary>
	''' Sends the form behind other windows only when it is visible and not minimized; errors are
	''' ignored.
	''' </summary>
	Private Sub mySendFormToBack()
		Try
			If Me.Visible And Me.WindowState <> FormWindowState.Minimized Then
				Me.SendToBack()
			End If
		Catch
		End Try
	End Sub
	''' <summary>
	''' Collects every row that has a non-blank key and ID column into slash-joined key and ID
	''' lists, with tasks in one pair and everything else, appointments and all-day items, in the
	''' other. DismissAll is raised only if at least one row qualified. Example: task K1 and
	''' appointments K2 and K3 give task keys K1 and appointment keys K2/K3. The grid itself is not
	''' changed here.
	''' </summary>
	Private Sub btnDismissAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDismissAll.Click
		Dim sTaskKeys As String = ""
		Dim sTaskDesc As String = ""
		Dim sApptKeys As String = ""
		Dim sApptDesc As String = ""
		Dim sSep As String = "/"
		Try
			Do While mbIsLoading Or mbIsBusy
				My.Application.DoEvents()
			Loop
			mbIsBusy = True

			Dim iCount As Int32 = 0
			With gridList
				For idx As Int32 = 0 To .RowCount - 1
					Dim sKey As String = .ItemKey(idx)
					Dim sName As String = .ItemText(idx, miColumn_ItemID)
					If Not String.IsNullOrWhiteSpace(sKey) AndAlso Not String.IsNullOrWhiteSpace(sName) Then
						iCount += 1
						If .ItemText(idx, miColumn_ItemType) = mItemType_Task Then
							If sTaskDesc.Length > 0 Then
								sTaskKeys &= sSep & sKey
								sTaskDesc &= sSep & sName
							Else
								sTaskKeys = sKey
								sTaskDesc = sName
							End If
						Else
							If sApptDesc.Length > 0 Then
								sApptKeys &= sSep & sKey
								sApptDesc &= sSep & sName
							Else
								sApptKeys = sKey
								sApptDesc = sName
							End If
						End If
					End If
				Next
			End With
			If iCount > 0 Then
				RaiseEvent DismissAll(Me, New ReminderDismissAllEventArgs(sApptKeys, sApptDesc, sTaskKeys, sTaskDesc, sSep))
			End If

		Catch

		Finally
			mbIsBusy = False
		End Try
	End Sub

	''' <summary>
	''' Raises DismissAndOpenItem for the selected row when its key and ID column are non-empty,
	''' with all snooze values 0. A start date that CDate cannot parse throws, the exception is
	''' swallowed, and no event is raised; Finally clears mbIsBusy in every case.
	''' </summary>
	Private Sub btnDismissAndOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDismissAndOpen.Click
		Dim sReminderID As String = ""
		Dim sSubject As String = ""
		Dim sItemType As String = ""

		Try
			Do While mbIsLoading Or mbIsBusy
				My.Application.DoEvents()
			Loop
			mbIsBusy = True

			sReminderID = gridList.SelectedKey
			sSubject = gridList.SelectedText(miColumn_ItemID)
			sItemType = gridList.SelectedText(miColumn_ItemType)
			If sReminderID.Length > 0 And sSubject.Length > 0 Then
				Dim bIsTask As Boolean = (sItemType = mItemType_Appt)
				Dim bIsAllDay As Boolean = (sItemType = mItemType_AllDay)
				Dim bIsAppt As Boolean = (sItemType = mItemType_Task)
				' Parses the hidden column text written by FormatDateTime, so both steps depend on
				' the same culture.
				Dim dtWhen As Date = CDate(gridList.SelectedText(miColumn_ItemStartDate))
				RaiseEvent DismissAndOpenItem(Me, New ReminderItemEventArgs(sReminderID, sSubject, bIsTask, bIsAllDay, bIsAppt, dtWhen, 0, 0, 0, 0))
			End If

		Catch

		Finally
			mbIsBusy = False
		End Try
	End Sub
	''' <summary>
	''' Same steps as btnDismissAndOpen_Click, but raises DismissItem.
	''' </summary>
	Private Sub btnDismissItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDismissItem.Click
		Dim sReminderID As String = ""
		Dim sSubject As String = ""
		Dim sItemType As String = ""

		Try
			Do While mbIsLoading Or mbIsBusy
				My.Application.DoEvents()
			Loop
			mbIsBusy = True

			sReminderID = gridList.SelectedKey
			sSubject = gridList.SelectedText(miColumn_ItemID)
			sItemType = gridList.SelectedText(miColumn_ItemType)
			If sReminderID.Length > 0 And sSubject.Length > 0 Then
				Dim bIsTask As Boolean = (sItemType = mItemType_Appt)
				Dim bIsAllDay As Boolean = (sItemType = mItemType_AllDay)
				Dim bIsAppt As Boolean = (sItemType = mItemType_Task)
				Dim dtWhen As Date = CDate(gridList.SelectedText(miColumn_ItemStartDate))
				RaiseEvent DismissItem(Me, New ReminderItemEventArgs(sReminderID, sSubject, bIsTask, bIsAllDay, bIsAppt, dtWhen, 0, 0, 0, 0))
			End If

		Catch

		Finally
			mbIsBusy = False
		End Try
	End Sub
	''' <summary>
	''' Same steps as btnDismissAndOpen_Click, but raises OpenItem.
	''' </summary>
	Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click
		Dim sReminderID As String = ""
		Dim sSubject As String = ""
		Dim sItemType As String = ""

		Try
			Do While mbIsLoading Or mbIsBusy
				My.Application.DoEvents()
			Loop
			mbIsBusy = True

			sReminderID = gridList.SelectedKey
			sSubject = gridList.SelectedText(miColumn_ItemID)
			sItemType = gridList.SelectedText(miColumn_ItemType)
			If sReminderID.Length > 0 And sSubject.Length > 0 Then
				Dim bIsTask As Boolean = (sItemType = mItemType_Appt)
				Dim bIsAllDay As Boolean = (sItemType = mItemType_AllDay)
				Dim bIsAppt As Boolean = (sItemType = mItemType_Task)
				Dim dtWhen As Date = CDate(gridList.SelectedText(miColumn_ItemStartDate))
				RaiseEvent OpenItem(Me, New ReminderItemEventArgs(sReminderID, sSubject, bIsTask, bIsAllDay, bIsAppt, dtWhen, 0, 0, 0, 0))
			End If

		Catch

		Finally
			mbIsBusy = False
		End Try
	End Sub
	''' <summary>
	''' Works like the other item buttons, but also takes the duration parts from the selected
	''' snooze choice and raises SnoozeItem only when their sum is positive. With no selection,
	''' every part stays 0 and nothing is raised.
	''' </summary>
	Private Sub btnSnooze_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSnooze.Click
		Dim sReminderID As String = ""
		Dim sSubject As String = ""
		Dim sItemType As String = ""

		Try
			Do While mbIsLoading Or mbIsBusy
				My.Application.DoEvents()
			Loop
			mbIsBusy = True

			sReminderID = gridList.SelectedKey
			sSubject = gridList.SelectedText(miColumn_ItemID)
			sItemType = gridList.SelectedText(miColumn_ItemType)
			Dim iMinutes As Int32 = 0
			Dim iDays As Int32 = 0
			Dim iWeeks As Int32 = 0
			Dim iMonths As Int32 = 0
			If cboSnooze.SelectedItem IsNot Nothing Then
				Dim obj As ReminderSnooze = DirectCast(cboSnooze.SelectedItem, ReminderSnooze)
				iMinutes = obj.ItemMinutes
				iDays = obj.ItemDays
				iWeeks = obj.ItemWeeks
				iMonths = obj.ItemMonths
			End If
			Dim iDur As Int32 = iMinutes + iDays + iWeeks + iMonths
			If sReminderID.Length > 0 And sSubject.Length > 0 And iDur > 0 Then
				Dim bIsTask As Boolean = (sItemType = mItemType_Appt)
				Dim bIsAllDay As Boolean = (sItemType = mItemType_AllDay)
				Dim bIsAppt As Boolean = (sItemType = mItemType_Task)
				Dim dtWhen As Date = CDate(gridList.SelectedText(miColumn_ItemStartDate))
				RaiseEvent SnoozeItem(Me,
									  New ReminderItemEventArgs(sReminderID, sSubject, bIsTask, bIsAllDay, bIsAppt, dtWhen, iMinutes, iDays, iWeeks, iMonths))
			End If

		Catch

		Finally
			mbIsBusy = False
		End Try
	End Sub

	''' <summary>
	''' Keeps the subject and date labels in step with the selected row.
	''' </summary>
	Private Sub gridList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles gridList.SelectedIndexChanged
		On Error Resume Next
		Call SetHeadings()
	End Sub
	''' <summary>
	''' Loads and shows reminders and returns 0 or an error code: -87 when AccGuidHelper rejects the
	''' owner ID with format B, -101 or -44 from the load, -45 or -888 or a grid code from the
	''' display, and -44 for an unexpected error here. mbIsLoading is cleared at L0 on every path.
	''' </summary>
	Private Function myShowUserRemindersApi(ByVal bForceShow As Boolean) As Int32
		On Error GoTo L1
		Dim iErr As Int32
		Dim bFirstTime As Boolean

		' Waits for any button action or row removal to finish before loading.
		Do While mbIsBusy
			My.Application.DoEvents
		Loop
		mbIsLoading = True
		If Not AccGuidHelper.IsValidGuid(msOwnerUid, "B") Then
			iErr = -87
			msErrorDescription = "Invalid OwnerUid. " & msOwnerUid
		End If

		If iErr = 0 Then
			If Not mbFirstTimeIsDone Then
				mbFirstTimeIsDone = True
				bFirstTime = True
			End If
		End If

		If iErr = 0 Then
			iErr = myLoadUserRemindersApi(bFirstTime)
			If iErr <> 0 Then
				If Not mbStopTimer Then
					' A failed load stops the timer for good only when the error text mentions an
					' invalid session; any other failure is retried at the next tick.
					mbStopTimer = msErrorDescription.Contains("The session is no longer valid.")
				End If
			End If
		End If
		' The grid is updated only after a successful load, so a failed load leaves the rows as
		' they were.
		If iErr = 0 Then iErr = DisplayRemindersApi(bForceShow)

L0:
		On Error Resume Next
		mbIsLoading = False

		myShowUserRemindersApi = iErr
		Exit Function

L1:
		msErrorDescription = "Unable to show reminders." & Environment.NewLine & Environment.NewLine & Err.Description
		iErr = -44
		Resume L0
	End Function
	''' <summary>
	''' Requests reminders from ten days before today through today, with both dates converted by
	''' NoTimezoneDateOnly and sent with the local time zone id, and replaces mReminders on success.
	''' An HTTP failure returns -101 with the client's error message; an exception returns -44.
	''' </summary>
	Private Function myLoadUserRemindersApi(Optional ByVal bDeleteOld As Boolean = False) As Int32
		On Error GoTo L1
		Dim iErr As Int32

		Dim dDateBefore As Date = System.DateTime.Now
		Dim dDateAfter As Date = dDateBefore.AddDays(-10)

		Dim req As New DorvaZa.CalView.ReminderListRequest
		With req
			.aid = ApiCredentials.gApiAid
			.sid = ApiCredentials.gApiSid
			.tzid = TimeZoneInfo.Local.Id
			.DeleteOldReminders = bDeleteOld
			.OwnerUid = ApiCredentials.gApiUid
			.InclusiveStartDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(dDateAfter)
			.InclusiveEndDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(dDateBefore)
		End With

		With New OaApiClient.CalView.ReminderList(ApiHttpClient.gApiHttpClient)
			iErr = .DoAction(req)
			If iErr <> 0 Then
				msErrorDescription = .HttpError.Message
				iErr = -101

			Else
				mReminders = .ResultObject
			End If
		End With
L0:
		On Error Resume Next
		myLoadUserRemindersApi = iErr
		Exit Function

L1:
		msErrorDescription = "Unable to load reminders." & Environment.NewLine & Environment.NewLine & Err.Description
		iErr = -44
		Resume L0
	End Function
	''' <summary>
	''' Syncs the grid with mReminders. With nothing to show, it clears the grid and hides the form
	''' unless the show is forced. Otherwise it first removes rows whose key is in neither list,
	''' then removes each appointment and task marked deleted, updates those whose key is already a
	''' row, and adds the rest. The first failure ends the pass, and the form is then hidden and the
	''' grid cleared.
	''' </summary>
	Private Function DisplayRemindersApi(ByVal bForceShow As Boolean) As Int32
		On Error GoTo L3
		Dim iErr As Int32 = 0
		Dim bRtn As Boolean
		Dim asCols() As String
		Dim bAdded As Boolean = False
		Dim sAddedID As String = ""

		' The ?. chain yields Nothing for a missing result or list, and the If treats that as
		' False, so bRtn stays False.
		If mReminders?.ApptReminders?.Count > 0 OrElse mReminders?.TaskReminders?.Count > 0 Then
			bRtn = True
		End If

		If Not bRtn Then
			If Not bForceShow Then
				Me.Hide()
			End If
			gridList.Clear()

		Else
			iErr = GridSetColumns()
			If iErr = 0 Then
				'Remove all the unused rows.
				Dim iCnt As Int32
				Dim sKeys() As String = Nothing
				' Rows left over from earlier loads are removed when neither lookup finds their
				' key in the current result.
				iErr = gridList.AllKeys(iCnt, sKeys)
				If iErr <> 0 Then
					msErrorDescription = "Unable to get the exising reminders from the list."
				Else
					For idx As Int32 = 0 To iCnt - 1
						'Is this an Appt ID?
						Dim obj As DorvaZa.CalView.ReminderItemAppt = ApptItemByReminderID(sKeys(idx))
						If obj Is Nothing Then
							'Is this a task?
							Dim tsk As DorvaZa.CalView.ReminderItemTask = TaskItemByReminderID(sKeys(idx))
							If tsk Is Nothing Then
								'Remove it.
								iErr = gridList.RemoveRowByKey(sKeys(idx))
								If iErr <> 0 Then
									msErrorDescription = "Unable to remove the reminder from the list."
									Exit For
								End If
							End If
						End If
					Next
				End If
			End If

			If iErr = 0 Then
				If mReminders?.ApptReminders?.Count > 0 Then
					For Each obj As DorvaZa.CalView.ReminderItemAppt In mReminders.ApptReminders
						If obj IsNot Nothing Then
							Dim sAppt_ReminderID As String = obj.ReminderID
							' The return value of this removal is ignored, so a deleted item with
							' no row causes no error.
							If obj.IsDeleted Then
								gridList.RemoveRowByKey(sAppt_ReminderID)
							Else
								asCols = ApptColumnsApi(obj)
								If asCols Is Nothing Then
									iErr = -888
								Else
									If gridList.IsKeyValid(sAppt_ReminderID) Then
										iErr = gridList.UpdateRow(sAppt_ReminderID, asCols, False)
										If iErr <> 0 Then
											msErrorDescription = "Unable to update the appt reminder."
										End If
									Else
										' bAdded and sAddedID mark new rows; the last row added,
										' with tasks coming after appointments, is selected
										' further on.
										iErr = gridList.AddRow(sAppt_ReminderID, asCols)
										If iErr = 0 Then
											bAdded = True
											sAddedID = sAppt_ReminderID
										Else
											msErrorDescription = "Unable to show the appt reminder."
										End If
									End If
								End If
							End If
						End If
					Next
				End If
			End If

			If iErr = 0 Then
				If mReminders?.TaskReminders?.Count > 0 Then
					For Each obj As DorvaZa.CalView.ReminderItemTask In mReminders.TaskReminders
						If obj IsNot Nothing Then
							Dim sTasks_ReminderID As String = obj.ReminderID
							If obj.IsDeleted Then
								gridList.RemoveRowByKey(sTasks_ReminderID)
							Else
								asCols = TaskColumnsApi(obj)
								If asCols Is Nothing Then
									iErr = -888
								Else
									If gridList.IsKeyValid(sTasks_ReminderID) Then
										iErr = gridList.UpdateRow(sTasks_ReminderID, asCols, False)
										If iErr <> 0 Then
											msErrorDescription = "Unable to update the Task reminder."
										End If
									Else
										iErr = gridList.AddRow(sTasks_ReminderID, asCols)
										If iErr = 0 Then
											bAdded = True
											sAddedID = sTasks_ReminderID
										Else
											msErrorDescription = "Unable to show the Task reminder."
										End If
									End If
								End If
							End If
						End If
					Next
				End If
			End If
		End If

L1:
		On Error Resume Next
		If iErr <> 0 Then
			Me.Hide()
			gridList.Clear()
		End If

		' A forced show keeps the form visible even with an empty grid; without one, an empty grid
		' hides it.
		If gridList.RowCount = 0 AndAlso Not bForceShow Then
			Me.Hide()

		Else
			Call SetFormCaption()
			' The form is raised only for a new row or a forced show. A form that is already
			' visible is only kept on the screen, and a minimized one is left as it is.
			If bAdded Or bForceShow Then
				If Me.WindowState = FormWindowState.Minimized Then
					Me.WindowState = FormWindowState.Normal
				End If
				Call PositionMe()
				If Not Me.Visible Then
					Me.Show()
				End If
				'Make sure the form is visible, but NOT on top of other windows.
				Me.TopMost = True
				Me.TopMost = False
			ElseIf Me.Visible Then
				If Me.WindowState <> FormWindowState.Minimized Then
					Call PositionMe()
				End If
			End If

			'Beep(), or sound
			If bAdded Then
				If sAddedID.Length > 0 Then
					gridList.SelectRow(sAddedID)
					Call SetHeadings()
				End If

				' Sounds only for new rows: Beep mode beeps, File mode plays the file and falls
				' back to a beep when it cannot, and any other mode stays silent.
				Select Case mReminderSoundMode
					Case AccReminderServer.ReminderSoundMode_Enum.Beep
						Beep()
					Case AccReminderServer.ReminderSoundMode_Enum.File
						If Not PlayReminderSound() Then
							Beep()
						End If
				End Select
			End If
		End If

		DisplayRemindersApi = iErr
		Exit Function

L3:
		msErrorDescription = "Unable to load the grid." & Environment.NewLine & Environment.NewLine & Err.Description
		iErr = -45
		Resume L1
	End Function
	''' <summary>
	''' Returns the first appointment in mReminders with this reminder ID, or Nothing for a blank ID
	''' or an empty list; DisplayRemindersApi uses it to decide which rows to keep.
	''' </summary>
	Private Function ApptItemByReminderID(ByVal sReminderID As String) As DorvaZa.CalView.ReminderItemAppt
		If Not String.IsNullOrWhiteSpace(sReminderID) Then
			If mReminders?.ApptReminders?.Count > 0 Then
				Return mReminders.ApptReminders.Find(Function(p) p.ReminderID = sReminderID)
			End If
		End If
		Return Nothing
	End Function
	''' <summary>
	''' Same lookup as ApptItemByReminderID, over the task reminders.
	''' </summary>
	Private Function TaskItemByReminderID(ByVal sReminderID As String) As DorvaZa.CalView.ReminderItemTask
		If Not String.IsNullOrWhiteSpace(sReminderID) Then
			If mReminders?.TaskReminders?.Count > 0 Then
				Return mReminders.TaskReminders.Find(Function(p) p.ReminderID = sReminderID)
			End If
		End If
		Return Nothing
	End Function
End Class
End Namespace
