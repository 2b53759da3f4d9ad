' Edits a calendar search request in a dialog. SetupForm must be called first with a
' CalSearchOptions object, which it keeps and copies into the controls. Whenever either calendar
' changes, To is kept no earlier than From, the date labels are updated and the chosen days are
' shaded. The quick-range buttons only move the two focus dates. Save checks the controls, writes
' them back into the same request object and sets Saved before hiding, so the caller reads Saved
' and the request once the form is hidden.
#Region " Imports "
Imports System.Windows.Forms
Imports QUAVABEX.FormModels
#End Region

Namespace QUAVABEX
Public Class CalSearchOptionsForm

	''' <summary>
	''' Empty after a successful setup; holds the message for a missing model, or the full exception
	''' text if setup throws.
	''' </summary>
	Public ErrorDescription As String
	''' <summary>
	''' True only after cmdSave_Click has written the controls into the request; cancel and
	''' myFormLoad reset it to False.
	''' </summary>
	Public Saved As Boolean

	''' <summary>
	''' The caller's request object; cmdSave_Click changes it in place rather than returning a copy.
	''' </summary>
	Private mRequest As CalSearchOptions

	''' <summary>
	''' Returns 0 when the model is set and -101 when it is Nothing, in which case no controls are
	''' touched. The result starts at the default 0, so only the null branch changes it.
	''' </summary>
	Public Function SetupForm(ByVal request As CalSearchOptions) As Int32

		Try

			ErrorDescription = ""

			If request Is Nothing Then
				SetupForm = -101
				ErrorDescription = "Model is not set"
			Else
				mRequest = request
			End If

			If SetupForm = 0 Then

				'  Setup the form:
				myFormLoad()

				'  set the model values on the form:
				With mRequest
					calFrom.StartOnMonday = .Setting_StartOnMonday
					calTo.StartOnMonday = .Setting_StartOnMonday
					If Not String.IsNullOrEmpty(.SearchFor) Then
						txtSearch.Text = .SearchFor
						txtSearch.SelectionStart = 0
						txtSearch.SelectionLength = .SearchFor.Length
					End If

					' A start year before 1900 is treated as unset and replaced with a one-day
					' range on today. A known start with zero or negative days is widened to one
					' day, so the To date computed below is never before From.
					If .StartDate.Year < 1900 Then
						.StartDate = Now
						.TotalDays = 1
					Else
						If .TotalDays <= 0 Then .TotalDays = 1
					End If

					calFrom.FocusDate = .StartDate
					calTo.FocusDate = .StartDate
					' The To date is the start plus TotalDays - 1. For example, a start of Monday
					' with TotalDays = 7 puts To on the following Sunday.
					calTo.FocusDate = calTo.FocusDate.AddDays(.TotalDays - 1)

					' SubjectOnly is checked before CommentOnly, so if both flags are set, the
					' subject option wins.
					If .SubjectOnly Then
						optSearch1.Checked = True
					ElseIf .CommentOnly Then
						optSearch2.Checked = True
					Else
						optSearch0.Checked = True
					End If

					chkExact.Checked = .SearchExact

					If Not String.IsNullOrEmpty(.ContactFirstName) Then
						txtFirstName.Text = .ContactFirstName
						txtFirstName.SelectionStart = 0
						txtFirstName.SelectionLength = .ContactFirstName.Length
					End If
					If Not String.IsNullOrEmpty(.ContactLastName) Then
						txtLastName.Text = .ContactLastName
						txtLastName.SelectionStart = 0
						txtLastName.SelectionLength = .ContactLastName.Length
					End If
					If Not String.IsNullOrEmpty(.ContactCompany) Then
						txtCompany.Text = .ContactCompany
						txtCompany.SelectionStart = 0
						txtCompany.SelectionLength = .ContactCompany.Length
					End If

				End With

			End If

		Catch ex As Exception
			ErrorDescription = ex.ToString
		End Try

	End Function

	Private Sub cmdCancel_Click(ByVal s As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click

		On Error Resume Next

		'  cancel - close without saving
		Saved = False
		Me.Hide()

	End Sub

	Private Sub cmdSave_Click(ByVal s As Object, ByVal eventArgs As EventArgs) Handles cmdSave.Click

		'  save the values and close
		Dim errMsg As String = Nothing
		Dim totalDays As Integer
		Dim contactTextLength As Integer
		Dim okToSave As Boolean

		Try

			Saved = False

			' Counts both ends of the range: From March 3 to To March 5 gives 2 + 1 = 3 days.
			totalDays = CInt(DateDiff(DateInterval.Day, calFrom.FocusDate.Date, calTo.FocusDate.Date)) + 1
			' Measures the three trimmed contact fields joined together. For example, "Al", "" and
			' "X" give 3 characters, which the check below rejects, while no contact text at all
			' skips contact searching.
			contactTextLength = (txtFirstName.Text.Trim & txtLastName.Text.Trim & txtCompany.Text.Trim).Length

			' Checks run in order, and the first failure sets errMsg. With no search text and no
			' contact text, the user is asked to confirm instead; answering no leaves okToSave
			' False, so nothing is saved and the form stays open without an error message.
			If totalDays <= 0 Then
				errMsg = "Please make a valid date selection."
			ElseIf (contactTextLength > 0) AndAlso (contactTextLength < 4) Then
				errMsg = "You must enter at least 4 characters for contact searching."
			ElseIf String.IsNullOrEmpty(txtSearch.Text) AndAlso contactTextLength = 0 Then
				Dim msg As String

				If chkExact.Checked Then
					msg = "You have not entered a value to search for." & Environment.NewLine &
						  "and you have selected to search for exact matches." & Environment.NewLine & Environment.NewLine &
						  "This will only find items with 'blank' values."
				Else
					msg = "You have not entered a value to search for." & Environment.NewLine &
						  "and you have not selected to search for exact matches." & Environment.NewLine & Environment.NewLine &
						  "This will find all items in the selected date range."
				End If

				msg &= Environment.NewLine & Environment.NewLine & "Continue with the search?" & Environment.NewLine

				If oaMsgBoxYesNo(Me, msg, "", False) Then
					okToSave = True
				End If
			Else
				okToSave = True
			End If

			If okToSave Then

				With mRequest
					.StartDate = calFrom.FocusDate
					.TotalDays = totalDays
					.SearchFor = txtSearch.Text
					'  second - clear the flags
					.SubjectOnly = False
					.CommentOnly = False
					'  third - set the flag of choice if search string not empty
					If .SearchFor.Length > 0 Then
						If optSearch2.Checked Then
							.CommentOnly = True
						ElseIf optSearch1.Checked Then
							.SubjectOnly = True
						End If
					End If

					.SearchExact = chkExact.Checked

					' Contact names are stored trimmed, matching the length check above, while
					' SearchFor keeps the text as typed.
					.ContactFirstName = txtFirstName.Text.Trim
					.ContactLastName = txtLastName.Text.Trim
					.ContactCompany = txtCompany.Text.Trim

				End With

				Saved = True

			End If

		Catch ex As Exception
			errMsg = ex.ToString
		End Try

		' Any validation or exception message is shown and the form stays open. The form is only
		' hidden after a successful save.
		If Not String.IsNullOrWhiteSpace(errMsg) Then
			oaMsgBox(Me, errMsg)
		Else
			If Saved Then
				Me.Hide()
			End If
		End If

	End Sub

	''' <summary>
	''' Resets Saved and opens both calendars on today. If calendar contact links are disabled, the
	''' contact frame is hidden, the date frame moves up into its place, and the form shrinks by the
	''' frame's height.
	''' </summary>
	Private Sub myFormLoad()

		Dim mToday As Date = Now.Date

		Saved = False

		'  set the window icon
		Me.Icon = My.Resources.ico101

		'  set calendar parameters:
		With calFrom
			.MinDate = New Date(1900, 1, 1)
			.MaxDate = New Date(2099, 12, 31)
			.MinDate = New Date(1900, 1, 1)
			.FocusDate = mToday
		End With

		With calTo
			.MinDate = New Date(1900, 1, 1)
			.MaxDate = New Date(2099, 12, 31)
			.MinDate = New Date(1900, 1, 1)
			.FocusDate = mToday
		End With

		If gFeatureStatus.IsCalContactDisabled Then
			FrameContactLinks.Visible = False
			FrameDate.Top = FrameContactLinks.Top
			Me.Height = Me.Height - FrameContactLinks.Height
		End If

	End Sub

	Private Sub calFrom_Change(ByVal Sender As Object, ByVal e As EventArgs) Handles calFrom.Change

		'  you can't go 'TO' before FROM ...
		On Error Resume Next

		' Any move that would put From after To drags To forward to From, so the range always has
		' at least one day.
		If calFrom.FocusDate > calTo.FocusDate Then
			calTo.FocusDate = calFrom.FocusDate
		End If

		SetLabels()
		ShadeDays()

	End Sub

	Private Sub calTo_Change(ByVal Sender As Object, ByVal e As EventArgs) Handles calTo.Change

		'  you can't go 'TO' before FROM ...
		On Error Resume Next

		' Moving To before From snaps To back to From rather than moving From.
		If calFrom.FocusDate > calTo.FocusDate Then
			calTo.FocusDate = calFrom.FocusDate
		End If

		SetLabels()
		ShadeDays()

	End Sub

	Private Sub SetLabels()

		'  set the label values
		On Error Resume Next

		Dim t As String

		t = calFrom.FocusDate.ToString("MMMM d, yyyy")
		lblFrom.Text = "From: " & t
		t = calTo.FocusDate.ToString("MMMM d, yyyy")
		lblTo.Text = "To: " & t

	End Sub

	''' <summary>
	''' Shades the range on each calendar's visible month. Within a single month, both calendars
	''' shade From's day through To's day. Across months, From shades its day through 31 and To
	''' shades 1 through its day. Days outside the range have their colour cleared, and a calendar
	''' is refreshed only if something changed.
	''' </summary>
	Private Sub ShadeDays()

		On Error Resume Next

		Dim I As Int32
		Dim ffromdate As Integer
		Dim ffrommon As Integer
		Dim ffromyr As Integer
		Dim ftodate As Integer
		Dim ftomon As Integer
		Dim ftoyr As Integer
		Dim sdate As Integer
		Dim edate As Integer
		Dim fromLastDay As Integer
		Dim toFirstDay As Integer
		Dim Changed As Boolean
		Dim Color As Integer
		Dim NewColor As Integer

		'  first, get the beginning and ending dates from the two calendars:
		ffromdate = calFrom.FocusDay
		ffrommon = calFrom.FocusMonth
		ffromyr = calFrom.FocusYear
		ftodate = calTo.FocusDay
		ftomon = calTo.FocusMonth
		ftoyr = calTo.FocusYear


		'  find the first and last days in our range
		sdate = ffromdate
		edate = ftodate


		'  now reset the end dates for full months
		If ffrommon = ftomon And ffromyr = ftoyr Then
			fromLastDay = ftodate
			toFirstDay = ffromdate
		Else
			fromLastDay = 31
			toFirstDay = 1
		End If

		' One fixed shade colour is used for every selected day on both calendars.
		Color = CInt(Val("&H0E8E8E8&"))

		With calFrom
			'  from calendar next
			Changed = False
			' Loops over every possible day number 1 to 31. A day is recoloured only when it is
			' unset or set to another colour, which keeps the Changed flag accurate.
			For I = 1 To 31
				If I >= sdate And I <= fromLastDay Then
					'  must shade these days
					If Not .IsDayColorSet(I) Then
						NewColor = Color
						.DayColor(I) = NewColor
						Changed = True
					Else
						If .DayColor(I) <> Color Then
							NewColor = Color
							.DayColor(I) = NewColor
							Changed = True
						End If
					End If
				Else
					If .IsDayColorSet(I) Then
						.IsDayColorSet(I) = False
						Changed = True
					End If
				End If
			Next I
			If Changed Then .Refresh()
		End With


		'  Now the end...
		With calTo
			Changed = False
			For I = 1 To 31
				If I >= toFirstDay And I <= edate Then
					'  must shade these days
					If Not .IsDayColorSet(I) Then
						NewColor = Color
						.DayColor(I) = NewColor
						Changed = True
					Else
						If .DayColor(I) <> Color Then
							NewColor = Color
							.DayColor(I) = NewColor
							Changed = True
						End If
					End If
				Else
					If .IsDayColorSet(I) Then
						.IsDayColorSet(I) = False
						Changed = True
					End If
				End If
			Next I
			If Changed Then .Refresh()
		End With

	End Sub

	Private Sub cmdToday_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdToday.Click

		On Error Resume Next

		Dim xDate As Date

		xDate = Now
		calFrom.FocusDate = xDate
		calTo.FocusDate = xDate
		txtSearch.Focus()

	End Sub

	Private Sub cmdDay_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdDay.Click

		On Error Resume Next

		Dim xDate As Date

		xDate = calFrom.FocusDate
		calTo.FocusDate = xDate
		txtSearch.Focus()

	End Sub

	Private Sub cmdMonth_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdMonth.Click

		On Error Resume Next

		Dim xMonth, xYear As Integer

		xMonth = calFrom.FocusMonth
		xYear = calFrom.FocusYear

		calFrom.FocusDate = New Date(xYear, xMonth, 1)

		' The day before the first of next month is the last day of this month. For example,
		' February 2024 gives March 1 minus one day, which is February 29.
		calTo.FocusDate = (New Date(xYear, xMonth, 1)).AddMonths(1).AddDays(-1.0#)

		txtSearch.Focus()

	End Sub

	Private Sub cmdWeek_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdWeek.Click

		On Error Resume Next

		Dim xDate As Date

		xDate = calFrom.FocusDate.Date

		'  go back to the Sunday that starts the week
		Do While xDate.DayOfWeek <> DayOfWeek.Sunday
			xDate = xDate.AddDays(-1.0#)
		Loop

		calFrom.FocusDate = xDate
		calTo.FocusDate = xDate.AddDays(6.0#)
		txtSearch.Focus()

	End Sub

	Private Sub cmdWorkWeek_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdWorkWeek.Click

		On Error Resume Next

		Dim xDate As Date
		Dim dayStep As Integer

		xDate = calFrom.FocusDate.Date
		'  move to the Monday that starts the work week
		If xDate.DayOfWeek = DayOfWeek.Sunday Then
			'  Sunday goes forward
			dayStep = 1
		Else
			'  all other days go back
			dayStep = -1
		End If
		Do While xDate.DayOfWeek <> DayOfWeek.Monday
			xDate = xDate.AddDays(dayStep)
		Loop

		calFrom.FocusDate = xDate
		calTo.FocusDate = xDate.AddDays(4.0#)
		txtSearch.Focus()

	End Sub

End Class
End Namespace
