' Displays one month of a user's calendar in a Windows Forms control, with a row of year and month
' buttons above a calendar grid. LoadMonth validates the ids and the year, then asks the API
' client for that month's day colors, appointments and tasks. It keeps the result and the selected
' year and month in fields, and ShowMonth reads those fields to style the buttons and fill in each
' day's colors and text. SelectMonth chains the two and is what every navigation button calls, so
' ShowMonth runs only after LoadMonth returned 0. Clicking a day raises ClickDate with the focused
' date.
Option Strict On
Option Explicit On

Imports DorvaZa
Imports System.Runtime.InteropServices
Imports OaApiClient
Imports QUAVABEX.ApiCredentials

Namespace QUAVABEX
Friend Class rbCalMonth

   ''' <summary>
   ''' Event data for ClickDate; the constructor takes the date ByRef, but because Date is a value
   ''' type the field holds its own copy.
   ''' </summary>
   <ProgId("ClickDateEventArgs_NET.ClickDateEventArgs")> _
   Public NotInheritable Class ClickDateEventArgs
      Inherits EventArgs

      Public dDate As Date
      Sub New(ByRef dDate As Date)
         Me.dDate = dDate
      End Sub

   End Class

   ''' <summary>
   ''' Raised from Cal_Click with the calendar's focus date, so handlers receive a single day, never
   ''' a range.
   ''' </summary>
   Public Event ClickDate(ByVal Sender As Object, ByVal e As ClickDateEventArgs)

   ''' <summary>
   ''' Holds the message behind the most recent negative code from LoadMonth, ShowMonth or
   ''' SelectMonth; nothing clears it on success, so read it only after a failure.
   ''' </summary>
   Public ErrorDescription As String

   ''' <summary>
   ''' The last month result that was fetched successfully; a failed fetch leaves the previous
   ''' result in place.
   ''' </summary>
   Private mMonth2 As DorvaZa.CalView.MonthResult
   Private miSelectedYear As Integer      'which year are showing?
   Private miSelectedMonth As Integer     'which month are showing?
   Private msMyUid As String
   ''' <summary>
   ''' LoadMonth compares this with the requested user to decide whether to refetch; msMyUid is
   ''' stored but never compared.
   ''' </summary>
   Private msShowUid As String
   Private msByUid As String
   Private mbMonthLoaded As Boolean   'did the last fetch succeed?

#Region " UserControl code "

   Private Function myScaleWidth() As Integer
      Return ClientRectangle.Width
   End Function

   Private Function myScaleHeight() As Integer
      Return ClientRectangle.Height
   End Function

   ''' <summary>
   ''' Passes straight through to the calendar control; nothing is stored here.
   ''' </summary>
   Public Property StartOnMonday() As Boolean
      Get
         StartOnMonday = Cal.StartOnMonday
      End Get
      Set(ByVal vNewValue As Boolean)
         Cal.StartOnMonday = vNewValue
      End Set
   End Property

   Private _ShowCatID As String
   ''' <summary>
   ''' Read by LoadMonth only when it builds a request, so a new value shows only after the next
   ''' fetch.
   ''' </summary>
   Public Property ShowCatID() As String
      Get
         Return _ShowCatID
      End Get
      Set
         Me._ShowCatID = Value
      End Set
   End Property

   Public ReadOnly Property SelectedYear() As Integer
      Get
         SelectedYear = miSelectedYear
      End Get
   End Property

   Public ReadOnly Property SelectedMonth() As Integer
      Get
         SelectedMonth = miSelectedMonth
      End Get
   End Property

#End Region

   ''' <summary>
   ''' Loads and then draws a month. It returns 0 on success, the negative code from LoadMonth or
   ''' ShowMonth, or -823 if a runtime error occurs here. It reuses the ids stored by the last
   ''' LoadMonth call, so LoadMonth must have been called with valid ids first.
   ''' </summary>
   Private Function SelectMonth _
      ( _
      ByVal iYear As Integer _
      , ByVal iMonth As Integer _
      , Optional ByVal bRefresh As Boolean = False _
      ) _
      As Integer

      ' returns <0 if error
      On Error GoTo MyErrorHandler

      ' The wait cursor is set only if the cursor was the default, and it is restored only in that
      ' case. When ShowMonth is reached through here, it sees the wait cursor and leaves the
      ' restoring to this method.
      Dim bCursorDefault As Boolean
      If Cursor.Current IsNot Nothing AndAlso Cursor.Current.Equals(Cursors.Default) Then
         bCursorDefault = True
         Cursor.Current = Cursors.WaitCursor
      End If

      Dim iReply As Integer = LoadMonth _
         ( _
         New Date(iYear, iMonth, 1) _
         , msMyUid, msShowUid _
         , bRefresh _
         )
      ' The grid is redrawn only from a result that LoadMonth just accepted or already held.
      If iReply = 0 Then
         iReply = ShowMonth()
      End If
   
MyExit:
      ' Resume Next keeps the cursor restore from raising a second error out of the exit path.
      On Error Resume Next
      If bCursorDefault Then
         Cursor.Current = Cursors.Default
      End If
      Return iReply

MyErrorHandler:
      ErrorDescription = Err.Description
      iReply = -823
      Resume MyExit

   End Function

   ''' <summary>
   ''' Fetches the month containing dDate for sShowUid; only the year and month of dDate matter. It
   ''' returns 0 on success or when nothing changed since the last successful load. Otherwise it
   ''' returns -101 or -102 for an invalid id, -44 for a year outside 1900 to 2099, -104 for a
   ''' failed request, or -823 for a runtime error. The checks run in that order, so an invalid id
   ''' is reported before a bad year.
   ''' </summary>
   Public Function LoadMonth _
   ( _
      ByVal dDate As Date _
      , ByVal sMyUid As String _
      , ByVal sShowUid As String _
      , Optional ByVal bRefresh As Boolean = False _
      ) _
   As Integer

      On Error GoTo MyErrorHandler

      Dim iEnumYear As Integer = dDate.Year
      Dim iEnumMonth As Integer = dDate.Month

      If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sMyUid, "B") Then
         LoadMonth = -101
         ErrorDescription = "The given my user id is invalid."

      ElseIf Not AccGuidHelper.IsValidGuidAndNotNullGuid(sShowUid, "B") Then
         LoadMonth = -102
         ErrorDescription = "The given user id is invalid."

      ElseIf iEnumYear < 1900 _
      OrElse iEnumYear > 2099 Then
         LoadMonth = -44
         ErrorDescription = "The selected year is out of range."

      ElseIf bRefresh _
      OrElse miSelectedYear <> iEnumYear _
      OrElse miSelectedMonth <> iEnumMonth _
      OrElse msShowUid <> sShowUid _
      OrElse Not mbMonthLoaded _
      Then
         ' The state is updated before the request. After a -104 the same month is fetched again
         ' on the next call.
         mbMonthLoaded = False
         ' A refetch happens if it is forced, if the year, month or shown user changed, or if the
         ' last fetch failed. A change to msMyUid or ShowCatID alone returns the cached result
         ' unless bRefresh is set.
         msMyUid = sMyUid
         msShowUid = sShowUid
         miSelectedYear = iEnumYear
         miSelectedMonth = iEnumMonth

         ' The request asks for colors, appointments and tasks, but not deleted items.
         Dim oRequest As New DorvaZa.CalView.MonthRequest()

         oRequest.aid = gApiAid
         oRequest.sid = gApiSid
         oRequest.tzid = TimeZoneInfo.Local.Id

         oRequest.AssignedToUid = sShowUid
         oRequest.Year = iEnumYear
         oRequest.Month = iEnumMonth
         oRequest.GetDayColors = True
         oRequest.GetAppts = True
         oRequest.GetTasks = True
         oRequest.GetItemIsDeleted = False
         ' The category filter is added only for a valid non-null guid, so an empty or malformed
         ' ShowCatID means no filter.
         If AccGuidHelper.IsValidGuidAndNotNullGuid(ShowCatID, "B") Then
            oRequest.FilterByCalCatIDs = ShowCatID
         End If

         Dim oMonth As New OaApiClient.CalView.Month(ApiHttpClient.gApiHttpClient)
         ' Any nonzero DoAction result is treated as failure and reported as -104 with the
         ' client's HttpError message; mMonth2 then still holds the earlier result.
         If oMonth.DoAction(oRequest) <> 0 Then
            LoadMonth = -104
            ErrorDescription = oMonth.HttpError.Message
         Else
            mMonth2 = oMonth.ResultObject
            mbMonthLoaded = True
         End If

      End If
      
MyExit:
      On Error Resume Next
      ' LoadMonth starts at 0, so every path that sets no error code returns 0, including the
      ' cached one.
      Return LoadMonth 

MyErrorHandler:
      ErrorDescription = (Err.Description)
      LoadMonth = -823
      Resume MyExit

   End Function

   ''' <summary>
   ''' Gives the button of the selected month 12 point bold and every other month button 10 point
   ''' regular, creating a new Font only when the size or boldness differs. For example, moving from
   ''' month 5 to month 3 rebuilds only buttons 5 and 3 if the others were already 10 point regular.
   ''' </summary>
   Private Sub mySetButtonFont(ByRef btn As System.Windows.Forms.Button, ByVal iIndex As Integer)

      On Error Resume Next
      Dim sglNewSize As Single
      Dim bNewBold As Boolean
      ' the selected month gets the large bold font, all others the regular one
      If iIndex = miSelectedMonth Then
         sglNewSize = 12
         bNewBold = True
      Else
         sglNewSize = 10
         bNewBold = False
      End If
      Dim bChangeNeeded As Boolean
      ' With the two sizes set above, the size guard always passes, so the decision rests on the
      ' button's current size and boldness.
      If sglNewSize > 4 And btn.Font.Size <> sglNewSize Then
         bChangeNeeded = True
      ElseIf btn.Font.Bold <> bNewBold Then
         bChangeNeeded = True
      End If
      If bChangeNeeded Then
         If bNewBold Then
            btn.Font = New System.Drawing.Font(btn.Font.FontFamily, sglNewSize, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
         Else
            btn.Font = New System.Drawing.Font(btn.Font.FontFamily, sglNewSize, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
         End If
      End If

   End Sub

   ''' <summary>
   ''' Draws the month held in miSelectedYear, miSelectedMonth and mMonth2 without fetching. It
   ''' returns 0, or -823 with ErrorDescription on a runtime error. It expects a prior successful
   ''' LoadMonth for the same month, since every item is filtered by those two fields.
   ''' </summary>
   Public Function ShowMonth() As Integer

      On Error GoTo MyErrorHandler

      Dim bCursorDefault As Boolean
      If Cursor.Current IsNot Nothing AndAlso Cursor.Current.Equals(Cursors.Default) Then
         bCursorDefault = True
         Cursor.Current = Cursors.WaitCursor
      End If

      ' move calendar to the selected month
      ' bold the correct button

      mySetButtonFont(cmdMonth1, 1)
      mySetButtonFont(cmdMonth2, 2)
      mySetButtonFont(cmdMonth3, 3)
      mySetButtonFont(cmdMonth4, 4)
      mySetButtonFont(cmdMonth5, 5)
      mySetButtonFont(cmdMonth6, 6)
      mySetButtonFont(cmdMonth7, 7)
      mySetButtonFont(cmdMonth8, 8)
      mySetButtonFont(cmdMonth9, 9)
      mySetButtonFont(cmdMonth10, 10)
      mySetButtonFont(cmdMonth11, 11)
      mySetButtonFont(cmdMonth12, 12)

      cmdYear.Text = miSelectedYear.ToString
      ' The year arrows are disabled at the edges of the 1900 to 2099 range that LoadMonth
      ' accepts, so they cannot request a year it would reject with -44.
      If miSelectedYear + 1 > 2099 Then
         cmdNext1.Enabled = False
      Else
         cmdNext1.Enabled = True
      End If
      If miSelectedYear - 1 < 1900 Then
         cmdBack1.Enabled = False
      Else
         cmdBack1.Enabled = True
      End If

      'focus date  and

      Cal.MinDate = New Date(miSelectedYear, miSelectedMonth, 1)
      ' The calendar is limited to one month. The last day is the first of the next month minus
      ' one day, which gives the 29th for February in a leap year and the 30th for April.
      Cal.MaxDate = New Date(miSelectedYear, miSelectedMonth, 1).AddMonths(1).AddDays(-1)
      Cal.FocusDate = Cal.MinDate

      ' Indexed by day minus one, so entries 0 to 30 cover days 1 to 31; a day with no color stays
      ' Nothing.
      Dim aDayClr(31) As MyDayColor

      If mMonth2.DayColors?.Count > 0 Then
         For Each c As DorvaZa.CalView.MonthDayColor In mMonth2.DayColors
            Dim dC As Date = c.ColorDate
            Dim dcY As Integer = dC.Year
            Dim dcM As Integer = dC.Month
            If dcY = miSelectedYear AndAlso dcM = miSelectedMonth Then

               Dim dcD As Integer = dC.Day
               Dim iIndex As Integer = dcD - 1

               If aDayClr(iIndex) Is Nothing Then
                  aDayClr(iIndex) = New MyDayColor
               End If

               ' A day keeps its first two colors in the order they arrive; a third or later color
               ' only sets the tag flag, and its value is dropped.
               If aDayClr(iIndex).Color1Used = False Then
                  aDayClr(iIndex).Color1Used = True
                  aDayClr(iIndex).Color1 = c.ColorBackground
               ElseIf aDayClr(iIndex).Color2Used = False Then
                  aDayClr(iIndex).Color2Used = True
                  aDayClr(iIndex).Color2 = c.ColorBackground
               Else
                  aDayClr(iIndex).TagColorUsed = True
               End If
            End If
         Next
      End If

      ' Each day's text starts empty so that appointment and task lines can be appended with &=.
      Dim aTxt(31) As String
      For i As Integer = 0 To 30 'NumberOfDaysInMonth
         aTxt(i) = ""
      Next


      If mMonth2.Appts?.Count > 0 Then
         For Each a As DorvaZa.CalView.MonthAppt In mMonth2.Appts
            Dim bContinued As Boolean = False

            ' Each appointment is walked day by day from its start, and a line is added to every
            ' visited day inside the selected month; days outside that month are stepped over but
            ' still walked.
            Dim a_Start As Date = a.StartDate
            Dim a_End As Date = a.EndDate

            ' at mid-night so is the till but +1 as need to show on following day
            Do
               Dim dcY As Integer = a_Start.Year
               Dim dcM As Integer = a_Start.Month

               If dcY = miSelectedYear AndAlso dcM = miSelectedMonth Then

                  Dim dcD As Integer = a_Start.Day
                  Dim iIndex As Integer = dcD - 1

                  aTxt(iIndex) &= FormatAppt(a, bContinued)

               End If

               bContinued = True
               ' The loop goes on while the stepped start is before the end, or while it lands on
               ' the end's day of month and the end is not at midnight. Example: start on day 3 at
               ' 10:00 and end on day 5 at 09:00 shows on days 3, 4 and 5. With the end at day 5
               ' 00:00, the step to day 5 10:00 fails both tests, so day 5 is left out. Because
               ' this is a Do...Loop, a zero-length appointment still shows on its start day.
               a_Start = a_Start.AddDays(1)
            Loop While a_Start < a_End OrElse _
            (a_Start.Day = a_End.Day AndAlso (a_End.Hour <> 0 OrElse a_End.Minute <> 0))

         Next
      End If

      Dim dNow As Date = Date.Now
      ' Today's date without the time, used to move unfinished overdue tasks forward.
      Dim dToday As Date = dNow.Date


      If mMonth2.Tasks?.Count > 0 Then
         For Each t As DorvaZa.CalView.MonthTask In mMonth2.Tasks
            ' Each task appears on exactly one day, chosen by DisplayOnDate, and only if that day
            ' falls in the selected month.
            Dim dC As Date = DisplayOnDate(t, dToday)

            Dim dcY As Integer = dC.Year
            Dim dcM As Integer = dC.Month
            If dcY = miSelectedYear AndAlso dcM = miSelectedMonth Then

               Dim dcD As Integer = dC.Day
               Dim iIndex As Integer = dcD - 1

               aTxt(iIndex) &= FormatTask(t)

            End If
         Next
      End If

      With Cal

         .ClearAll()
         Dim i As Integer
         For i = 0 To 30
            Dim iDay As Integer = i + 1
            ' Colors are applied nested: the second color only when a first exists, and the tag
            ' color only when both do, matching the order in which the slots were filled above.
            If Not aDayClr(i) Is Nothing Then
               If aDayClr(i).Color1Used = True Then
                  .DayColor(iDay) = aDayClr(i).Color1
                  If aDayClr(i).Color2Used = True Then
                     .DayColor2(iDay) = aDayClr(i).Color2
                     If aDayClr(i).TagColorUsed Then
                        .DayTagColor(iDay) = 4210752 'rb-disp.E_DarkGray
                     End If
                  End If
               End If
            End If
            ' Trim removes the newline that ends the last appended line for the day.
            .DayText(iDay) = aTxt(i).Trim
         Next

         .Refresh()

      End With

MyExit:
      On Error Resume Next
      If bCursorDefault Then
         Cursor.Current = Cursors.Default
      End If
      ' Returns 0 unless the error handler set -823.
      Return ShowMonth

MyErrorHandler:
      ErrorDescription = (Err.Description)
      ShowMonth = -823
      Resume MyExit

   End Function

   ''' <summary>
   ''' Per-day holder for up to two background colors, plus a flag set when a day had more colors
   ''' than that.
   ''' </summary>
   Private Class MyDayColor
      Public DayIndex As Integer
      Public Color1Used As Boolean
      Public Color1 As Integer
      Public Color2Used As Boolean
      Public Color2 As Integer
      Public TagColorUsed As Boolean
   End Class

   ''' <summary>
   ''' Picks the single day a task is drawn on: its completion date when it is complete, otherwise
   ''' its start date. An unfinished task that started before dTodayDate is moved to dTodayDate
   ''' instead. Example: with today being the 10th, an open task that started on the 2nd shows on
   ''' the 10th, while the same task completed on the 4th shows on the 4th.
   ''' </summary>
   Public Function DisplayOnDate(itm As DorvaZa.CalView.MonthTask, dTodayDate As Date) As Date
      If itm.IsStatusComplete Then
         DisplayOnDate = itm.CompleteDate.Date
      Else
         If itm.StartDate.Date < dTodayDate Then
            DisplayOnDate = dTodayDate
         Else
            DisplayOnDate = itm.StartDate.Date
         End If
      End If
   End Function

   ''' <summary>
   ''' Builds one line for an appointment. A timed appointment shows its start time on its first
   ''' day, an all-day one shows no time, and every later day shows "(cont.)". Each line ends with a
   ''' newline so that lines for the same day stack.
   ''' </summary>
   Private Function FormatAppt(itm As DorvaZa.CalView.MonthAppt, isContinued As Boolean) As String
      'NOTE our storage puts Sub after Description if both used eg Subject is "memo" for a task
      On Error Resume Next

      FormatAppt = ""
      If isContinued Then
         FormatAppt = "> (cont.) "
      Else
         If Not itm.IsAllDay Then
            ' In a culture using AM/PM, "h:mmtt" gives text like "9:30AM", with no space before
            ' the designator.
            FormatAppt = "> " & itm.StartDate.ToString("h:mmtt") & " "
         Else
            FormatAppt = "> "
         End If
      End If

      Dim sSub As String = itm.Subject.Trim  'msub is UI Subject
      ' An empty or whitespace-only subject is shown as "[no subject]", so a line is never blank
      ' after its prefix.
      If sSub.Length = 0 Then
         sSub = "[no subject]"
      End If
      FormatAppt &= sSub & Environment.NewLine

   End Function

   ''' <summary>
   ''' Builds the line for a task with the same blank-subject rule as FormatAppt, but without a
   ''' time.
   ''' </summary>
   Private Function FormatTask(itm As DorvaZa.CalView.MonthTask) As String
      'NOTE our storage puts Sub after Description if both used eg Subject is "memo" for a task

      Dim sSub As String = itm.Subject.Trim  'msub is UI Subject
      If sSub.Length = 0 Then
         sSub = "[no subject]"
      End If

      FormatTask = "> " & sSub & Environment.NewLine

   End Function

   Private Sub Cal_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles Cal.Click
      On Error Resume Next
      RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal.FocusDate))

   End Sub

   Private Sub cmdBack1_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdBack1.Click

      ' Steps to the same month one year back; ShowMonth disables this button when that would go
      ' below 1900.
      SelectMonth _
      ( _
      miSelectedYear - 1 _
      , miSelectedMonth _
      , False _
      )

   End Sub
   Private Sub cmdNext1_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdNext1.Click

      ' Steps to the same month one year forward; ShowMonth disables this button when that would
      ' pass 2099.
      SelectMonth _
      ( _
      miSelectedYear + 1 _
      , miSelectedMonth _
      , False _
      )

   End Sub
   Private Sub cmdMonth1_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth1.Click

      ' Each month button selects its month in the year currently shown, without forcing a
      ' refresh.
      SelectMonth _
      ( _
      miSelectedYear _
      , 1 _
      , False _
      )

   End Sub
   Private Sub cmdMonth2_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth2.Click

      SelectMonth _
      ( _
      miSelectedYear _
      , 2 _
      , False _
      )

   End Sub
   Private Sub cmdMonth3_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth3.Click

      SelectMonth _
      ( _
      miSelectedYear _
      , 3 _
      , False _
      )

   End Sub
   Private Sub cmdMonth4_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth4.Click

      SelectMonth _
      ( _
       miSelectedYear _
      , 4 _
      , False _
      )

   End Sub
   Private Sub cmdMonth5_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth5.Click

      SelectMonth _
      ( _
      miSelectedYear _
      , 5 _
      , False _
      )

   End Sub
   Private Sub cmdMonth6_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth6.Click

      SelectMonth _
      ( _
      miSelectedYear _
      , 6 _
      , False _
      )

   End Sub

   Private Sub cmdMonth7_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth7.Click

      SelectMonth _
      ( _
      miSelectedYear _
      , 7 _
      , False _
      )

   End Sub
   Private Sub cmdMonth8_Click _
      ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth8.Click

      SelectMonth _
         ( _
         miSelectedYear _
         , 8 _
         , False _
         )

   End Sub
   Private Sub cmdMonth9_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth9.Click

      SelectMonth _
      ( _
            miSelectedYear _
         , 9 _
         , False _
         )

   End Sub

   Private Sub cmdMonth10_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth10.Click

      SelectMonth _
      ( _
         miSelectedYear _
         , 10 _
         , False _
         )

   End Sub
   Private Sub cmdMonth11_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth11.Click

      SelectMonth _
      ( _
            miSelectedYear _
         , 11 _
         , False _
         )

   End Sub
   Private Sub cmdMonth12_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdMonth12.Click

      SelectMonth _
      ( _
          miSelectedYear _
         , 12 _
         , False _
         )

   End Sub
   Private Sub cmdYear_Click _
   ( _
      ByVal Sender As Object _
      , ByVal e As System.EventArgs _
      ) Handles cmdYear.Click

      ' Jumps to the current month of the current year.
      SelectMonth _
      ( _
           Now.Year _
         , Now.Month _
         , False _
         )

   End Sub

   ''' <summary>
   ''' Sets the shown month to the current one and limits the calendar to it, without fetching
   ''' anything. Items appear only after LoadMonth and ShowMonth have run.
   ''' </summary>
   Private Sub UserControl_Initialize()
      On Error Resume Next

      miSelectedMonth = Now.Month
      miSelectedYear = Now.Year

      Cal.MinDate = New Date(miSelectedYear, miSelectedMonth, 1)
      Cal.MaxDate = New Date(miSelectedYear, miSelectedMonth, 1).AddMonths(1).AddDays(-1)
      Cal.FocusDate = Cal.MinDate

      ' Only the month is formatted, so the year and day passed here do not matter; "MMM" yields
      ' the current culture's abbreviated month name.
      cmdMonth1.Text = New Date(2005, 1, 1).ToString("MMM")
      cmdMonth2.Text = New Date(2005, 2, 2).ToString("MMM")
      cmdMonth3.Text = New Date(2005, 3, 3).ToString("MMM")
      cmdMonth4.Text = New Date(2005, 4, 4).ToString("MMM")
      cmdMonth5.Text = New Date(2005, 5, 5).ToString("MMM")
      cmdMonth6.Text = New Date(2005, 6, 6).ToString("MMM")
      cmdMonth7.Text = New Date(2005, 7, 7).ToString("MMM")
      cmdMonth8.Text = New Date(2005, 8, 8).ToString("MMM")
      cmdMonth9.Text = New Date(2005, 9, 9).ToString("MMM")
      cmdMonth10.Text = New Date(2005, 10, 10).ToString("MMM")
      cmdMonth11.Text = New Date(2005, 11, 11).ToString("MMM")
      cmdMonth12.Text = New Date(2005, 12, 12).ToString("MMM")

   End Sub

   Private Sub rbCalMonth_Resize _
      ( _
      ByVal eventSender As System.Object, _
      ByVal eventArgs As System.EventArgs _
      ) Handles MyBase.Resize
      ResizeMe()
   End Sub

   ''' <summary>
   ''' Places the back, year and next buttons at the left at their own widths, splits the remaining
   ''' width across the 12 month buttons, and gives the calendar the whole area below the year
   ''' button.
   ''' </summary>
   Private Sub ResizeMe()
      On Error Resume Next

      ' lay out the navigation buttons and the 12 month buttons in one row
      Dim lX As Integer = 0
      Dim lY As Integer = 1
      cmdBack1.SetBounds(lX, lY, 0, 0, Windows.Forms.BoundsSpecified.Location)
      lX += cmdBack1.Width
      ' The year button sits one pixel higher than the arrow buttons.
      cmdYear.SetBounds(lX, lY - 1, 0, 0, Windows.Forms.BoundsSpecified.Location)
      lX += cmdYear.Width
      cmdNext1.SetBounds(lX, lY, 0, 0, Windows.Forms.BoundsSpecified.Location)
      lX += cmdNext1.Width

      ' divide the remaining width by 12 month columns
      Dim lColWidth As Integer
      Dim lTemp As Integer = myScaleWidth - lX
      lColWidth = lTemp \ 12
      ' This is the column from which one extra pixel is added, so the remainder is spread over
      ' the last columns. Example: 605 pixels left gives 50 per column with a remainder of 5, so
      ' from column 7 the width is 51, and 7 × 50 + 5 × 51 = 605. With no remainder the value is
      ' 12, which the loop never reaches.
      Dim lWidth4SpaciousCols As Integer = 12 - (lTemp Mod 12)

      For i As Integer = 0 To 11
         If lWidth4SpaciousCols = i Then
            ' The increment carries over to every later column, not just this one.
            lColWidth += 1
         End If
         Select Case i
            Case 0
               cmdMonth1.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth1.Refresh()
            Case 1
               cmdMonth2.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth2.Refresh()
            Case 2
               cmdMonth3.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth3.Refresh()
            Case 3
               cmdMonth4.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth4.Refresh()
            Case 4
               cmdMonth5.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth5.Refresh()
            Case 5
               cmdMonth6.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth6.Refresh()
            Case 6
               cmdMonth7.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth7.Refresh()
            Case 7
               cmdMonth8.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth8.Refresh()
            Case 8
               cmdMonth9.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth9.Refresh()
            Case 9
               cmdMonth10.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth10.Refresh()
            Case 10
               cmdMonth11.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth11.Refresh()
            Case 11
               cmdMonth12.SetBounds(lX, lY, lColWidth, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
               cmdMonth12.Refresh()
         End Select

         lX += lColWidth

      Next

      lX = 0
      ' The calendar starts directly under the year button and fills the rest of the control's
      ' width and height.
      lY = cmdYear.Top + cmdYear.Height

      ' size the calendar
      Dim lCalendarWidth As Integer = myScaleWidth
      Dim lCalendarHeight As Integer = myScaleHeight - lY

      ' use new bounds - have sizes!
      Cal.SetBounds(lX, lY, lCalendarWidth, lCalendarHeight)
      Cal.Refresh()

   End Sub
End Class
End Namespace
