' Provides a modal dialog for picking a target day on the calTo calendar and showing how far it
' lies from a start day chosen on a drop-down calFrom calendar, from today, and from several New
' Year's days. The caller runs SetupForm before showing the form. That call loads the form, sets
' the start date and may fill eleven day-step boxes from a saved semicolon list. OK copies calTo's
' focus date into dSelectedDate and sets bSaved, while Cancel clears bSaved; both only hide the
' form, so the caller reads those public fields afterwards. SaveDayCalcMoves then gives back the
' step list to store. The plus and minus buttons shift calTo by a box's day count, and SetDesc
' rebuilds the description text after the start date or calTo changes.
Namespace QUAVABEX
Friend Class frmSelectDay
    Inherits System.Windows.Forms.Form
    Public ErrorDescription As String
    ''' <summary>
    ''' The result of the dialog, written only by the OK handler from calTo's focus date; it means
    ''' something only when bSaved is True.
    ''' </summary>
    Public dSelectedDate As Date
    ''' <summary>
    ''' Reset to False by myFormLoad, which means on every SetupForm call, and by Cancel; only OK
    ''' sets it True.
    ''' </summary>
    Public bSaved As Boolean
    ''' <summary>
    ''' The same separator is used to split the incoming list in SetupForm and to join the boxes in
    ''' DayCalcMoves, so the stored format reads back the way it was written.
    ''' </summary>
    Private Const mcMovesDelimiter As String = ";"
    ''' <summary>
    ''' The highest step-box index (txtMove0 to txtMove10), giving eleven slots; sValue is sized
    ''' from it and incoming entries beyond it are dropped.
    ''' </summary>
    Private Const mcMoves_Max As Integer = 10
    ''' <summary>
    ''' The joined text of the step boxes as it stood before SetupForm wrote any saved values into
    ''' them; SaveDayCalcMoves compares against it to tell whether the user's steps differ from the
    ''' form's own.
    ''' </summary>
    Private msDefaultDayCalcMoves As String
    ''' <summary>
    ''' The reference day with its time stripped; it is written only by SetStartDate, which also
    ''' keeps Button1's caption and calFrom in step with it.
    ''' </summary>
    Private mdStartDate As Date
    ''' <summary>
    ''' Must run before the form is shown, because it performs the load work (myFormLoad) and resets
    ''' bSaved. The defaults snapshot is taken after loading but before saved values go into the
    ''' boxes; that order is what lets SaveDayCalcMoves recognise unchanged steps. When
    ''' bSaveDayCalcMoves is False, the save checkbox and its label are hidden and sDayCalcMoves is
    ''' ignored.
    ''' </summary>
    Public Function SetupForm(ByVal dDate As Date, Optional ByVal bStartOnMonday As Boolean = False, Optional ByVal sDayCalcMoves As String = "", Optional ByVal bSaveDayCalcMoves As Boolean = True) As Integer
        ' As in every method here, a statement that throws is skipped and the next statement runs.
        On Error Resume Next
        Dim lCtr As Integer
        Dim lUBound As Integer
        Dim lValue As Integer
        Dim sMoves() As String = Nothing
        ' Declared with upper bound mcMoves_Max, so it holds 11 strings, indices 0 to 10, one per
        ' step box.
        Dim sValue(mcMoves_Max) As String
        myFormLoad()
        dDate = dDate.Date
        ' SetStartDate also moves calFrom. Focusing calTo on the same day makes the dialog open at
        ' "0 days after" the start date.
        SetStartDate(dDate)
        calTo.FocusDate = mdStartDate
        calTo.StartOnMonday = bStartOnMonday
        calFrom.StartOnMonday = bStartOnMonday

        ' Captured here, before any saved list is applied, so it holds the design-time box
        ' contents rather than the caller's stored values.
        msDefaultDayCalcMoves = DayCalcMoves()

        chkSaveMoves.Visible = bSaveDayCalcMoves
        lblMoves.Visible = bSaveDayCalcMoves
        If bSaveDayCalcMoves Then
            ' An empty list leaves every box with its design-time value.
            If sDayCalcMoves.Length > 0 Then
                ' Every slot is cleared first because Split may return fewer than 11 pieces, and
                ' the unfilled slots must read as empty below.
                For lCtr = 0 To mcMoves_Max
                    sValue(lCtr) = ""
                Next lCtr
                sMoves = Split(sDayCalcMoves, mcMovesDelimiter)
                lUBound = UBound(sMoves)
                ' Example: a list with 13 entries gives UBound 12, which is clamped to 10, so only
                ' the first eleven entries are read.
                If lUBound > mcMoves_Max Then lUBound = mcMoves_Max
                For lCtr = 0 To lUBound
                    ' Val reads the leading number of the piece: "7" gives 7, "12x" gives 12, and
                    ' "abc" gives 0. Zero and negative values become an empty slot, so they never
                    ' overwrite a box.
                    lValue = CInt(Val(sMoves(lCtr)))
                    If lValue > 0 Then
                        sValue(lCtr) = lValue.ToString
                    Else
                        sValue(lCtr) = ""
                    End If
                Next lCtr
                ' Only non-empty slots overwrite a box. Example: "7;;30" sets txtMove0 to 7 and
                ' txtMove2 to 30, and every other box keeps its design-time text.
                If sValue(0).Length > 0 Then txtMove0.Text = sValue(0)
                If sValue(1).Length > 0 Then txtMove1.Text = sValue(1)
                If sValue(2).Length > 0 Then txtMove2.Text = sValue(2)
                If sValue(3).Length > 0 Then txtMove3.Text = sValue(3)
                If sValue(4).Length > 0 Then txtMove4.Text = sValue(4)
                If sValue(5).Length > 0 Then txtMove5.Text = sValue(5)
                If sValue(6).Length > 0 Then txtMove6.Text = sValue(6)
                If sValue(7).Length > 0 Then txtMove7.Text = sValue(7)
                If sValue(8).Length > 0 Then txtMove8.Text = sValue(8)
                If sValue(9).Length > 0 Then txtMove9.Text = sValue(9)
                If sValue(mcMoves_Max).Length > 0 Then txtMove10.Text = sValue(mcMoves_Max)
            End If
        End If

        ' The description is built last, once the start date and calTo's focus are both final.
        SetDesc()
    End Function
    ''' <summary>
    ''' Joins the text of all eleven boxes in index order, including empty ones, so the result
    ''' always has ten separators. Example: boxes 7, empty, 30 followed by eight empty boxes give
    ''' "7;;30;;;;;;;;". This is the same layout SetupForm splits.
    ''' </summary>
    Private Function DayCalcMoves() As String
        On Error Resume Next
        Dim sMoves As String = ""
        sMoves = txtMove0.Text
        sMoves &= mcMovesDelimiter & txtMove1.Text
        sMoves &= mcMovesDelimiter & txtMove2.Text
        sMoves &= mcMovesDelimiter & txtMove3.Text
        sMoves &= mcMovesDelimiter & txtMove4.Text
        sMoves &= mcMovesDelimiter & txtMove5.Text
        sMoves &= mcMovesDelimiter & txtMove6.Text
        sMoves &= mcMovesDelimiter & txtMove7.Text
        sMoves &= mcMovesDelimiter & txtMove8.Text
        sMoves &= mcMovesDelimiter & txtMove9.Text
        sMoves &= mcMovesDelimiter & txtMove10.Text
        DayCalcMoves = sMoves
    End Function
    ''' <summary>
    ''' Meant to be called by the owner after the dialog closes. When the checkbox is ticked, it
    ''' returns the current joined steps, or an empty string if they equal the snapshot taken in
    ''' SetupForm, so nothing is stored for unchanged steps. When the checkbox is not ticked, it
    ''' returns sOldValue unchanged, so whatever the caller stored before is kept.
    ''' </summary>
    Public Function SaveDayCalcMoves(ByVal sOldValue As String) As String
        On Error Resume Next
        Dim sMoves As String = ""
        If chkSaveMoves.CheckState = CheckState.Checked Then
            sMoves = DayCalcMoves()
            ' A box emptied earlier may now read "0" because of the Leave handlers, so its text
            ' can differ from a snapshot that held an empty string there.
            If sMoves = msDefaultDayCalcMoves Then sMoves = ""
        Else
            sMoves = sOldValue
        End If
        SaveDayCalcMoves = sMoves
    End Function
    ''' <summary>
    ''' Picking a day in the drop-down makes it the new reference day, refreshes the distances and
    ''' closes the drop-down; calTo's focus is not moved.
    ''' </summary>
    Private Sub calFrom_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles calFrom.Click
        On Error Resume Next
        SetStartDate(calFrom.FocusDate)
        SetDesc()
        calFrom.Visible = False
    End Sub
    ''' <summary>
    ''' Closes the drop-down without changing the start date.
    ''' </summary>
    Private Sub calFrom_CloseMe(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles calFrom.CloseMe
        On Error Resume Next
        calFrom.Visible = False
    End Sub
    ''' <summary>
    ''' Keeps the description and the OK caption in step with whatever day calTo is focused on.
    ''' </summary>
    Private Sub calTo_Change(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles calTo.Change
        On Error Resume Next
        SetDesc()
    End Sub
    ''' <summary>
    ''' The form is hidden rather than closed, so the caller can still read bSaved and dSelectedDate
    ''' from the instance.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        bSaved = False
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Each of the twelve month buttons passes its own month number, 1 to 12, to cmdMonthClick.
    ''' </summary>
    Private Sub cmdMonth1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth1.Click
        On Error Resume Next
        cmdMonthClick(1)
    End Sub
    Private Sub cmdMonth2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth2.Click
        On Error Resume Next
        cmdMonthClick(2)
    End Sub
    Private Sub cmdMonth3_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth3.Click
        On Error Resume Next
        cmdMonthClick(3)
    End Sub
    Private Sub cmdMonth4_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth4.Click
        On Error Resume Next
        cmdMonthClick(4)
    End Sub
    Private Sub cmdMonth5_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth5.Click
        On Error Resume Next
        cmdMonthClick(5)
    End Sub
    Private Sub cmdMonth6_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth6.Click
        On Error Resume Next
        cmdMonthClick(6)
    End Sub
    Private Sub cmdMonth7_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth7.Click
        On Error Resume Next
        cmdMonthClick(7)
    End Sub
    Private Sub cmdMonth8_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth8.Click
        On Error Resume Next
        cmdMonthClick(8)
    End Sub
    Private Sub cmdMonth9_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth9.Click
        On Error Resume Next
        cmdMonthClick(9)
    End Sub
    Private Sub cmdMonth10_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth10.Click
        On Error Resume Next
        cmdMonthClick(10)
    End Sub
    Private Sub cmdMonth11_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth11.Click
        On Error Resume Next
        cmdMonthClick(11)
    End Sub
    Private Sub cmdMonth12_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonth12.Click
        On Error Resume Next
        cmdMonthClick(12)
    End Sub
    ''' <summary>
    ''' Moves calTo to the same day number in the chosen month of its current focus year, clamped to
    ''' that month's last day. Example: focus Jan 31, 2023 and month 2 give Feb 1 plus 30 days,
    ''' which is Mar 3. The month then differs from 2, so the date becomes Mar 1 minus one day,
    ''' which is Feb 28.
    ''' </summary>
    Private Sub cmdMonthClick(ByRef Index As Integer)
        On Error Resume Next
        Dim dDate As Date
        Dim dTemp As Date
        ' An index outside 1 to 12 does nothing, since the month could not be used to build a
        ' Date.
        If Index >= 1 And Index <= 12 Then
            dTemp = New Date(calTo.FocusYear, Index, 1)
            dDate = dTemp.AddDays(calTo.FocusDay - 1)
            If dDate.Month <> Index Then
                dTemp = New Date(calTo.FocusYear, Index, 1)
                ' The first day of the next month minus one day is the month's last day. For
                ' December, Dec 1 plus one month is Jan 1 of the next year, which minus one day
                ' gives Dec 31.
                dTemp = dTemp.AddMonths(1)
                dDate = dTemp.AddDays(-1)
            End If
            calTo.FocusDate = dDate
        End If
    End Sub
    ''' <summary>
    ''' Each minus button reads its own box. Text Val cannot read gives 0, which MoveMinus ignores.
    ''' A number too large for CInt throws, so the call is skipped.
    ''' </summary>
    Private Sub cmdMoveMinus0_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveMinus0.Click
        On Error Resume Next
        MoveMinus(CInt(Val(txtMove0.Text)))
    End Sub
    Private Sub cmdMoveMinus1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveMinus1.Click
        On Error Resume Next
        MoveMinus(CInt(Val(txtMove1.Text)))
    End Sub
    Private Sub cmdMoveMinus2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveMinus2.Click
        On Error Resume Next
        MoveMinus(CInt(Val(txtMove2.Text)))
    End Sub
    Private Sub cmdMoveMinus3_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveMinus3.Click
        On Error Resume Next
        MoveMinus(CInt(Val(txtMove3.Text)))
    End Sub
    Private Sub cmdMoveMinus4_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveMinus4.Click
        On Error Resume Next
        MoveMinus(CInt(Val(txtMove4.Text)))
    End Sub
    Private Sub cmdMoveMinus5_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveMinus5.Click
        On Error Resume Next
        MoveMinus(CInt(Val(txtMove5.Text)))
    End Sub
    Private Sub cmdMoveMinus6_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveMinus6.Click
        On Error Resume Next
        MoveMinus(CInt(Val(txtMove6.Text)))
    End Sub
    Private Sub cmdMoveMinus7_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveMinus7.Click
        On Error Resume Next
        MoveMinus(CInt(Val(txtMove7.Text)))
    End Sub
    Private Sub cmdMoveMinus8_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveMinus8.Click
        On Error Resume Next
        MoveMinus(CInt(Val(txtMove8.Text)))
    End Sub
    Private Sub cmdMoveMinus9_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveMinus9.Click
        On Error Resume Next
        MoveMinus(CInt(Val(txtMove9.Text)))
    End Sub
    Private Sub cmdMoveMinus10_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveMinus10.Click
        On Error Resume Next
        MoveMinus(CInt(Val(txtMove10.Text)))
    End Sub
    ''' <summary>
    ''' Only a positive count moves calTo back by that many days, so an empty or zero box does
    ''' nothing.
    ''' </summary>
    Private Sub MoveMinus(ByVal lDays As Integer)
        On Error Resume Next
        If lDays > 0 Then
            calTo.FocusDate = calTo.FocusDate.AddDays(0 - lDays)
        End If
    End Sub
    ''' <summary>
    ''' Each plus button reads its own box the same way the minus buttons do.
    ''' </summary>
    Private Sub cmdMovePlus0_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovePlus0.Click
        On Error Resume Next
        MovePlus(CInt(Val(txtMove0.Text)))
    End Sub
    Private Sub cmdMovePlus1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovePlus1.Click
        On Error Resume Next
        MovePlus(CInt(Val(txtMove1.Text)))
    End Sub
    Private Sub cmdMovePlus2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovePlus2.Click
        On Error Resume Next
        MovePlus(CInt(Val(txtMove2.Text)))
    End Sub
    Private Sub cmdMovePlus3_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovePlus3.Click
        On Error Resume Next
        MovePlus(CInt(Val(txtMove3.Text)))
    End Sub
    Private Sub cmdMovePlus4_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovePlus4.Click
        On Error Resume Next
        MovePlus(CInt(Val(txtMove4.Text)))
    End Sub
    Private Sub cmdMovePlus5_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovePlus5.Click
        On Error Resume Next
        MovePlus(CInt(Val(txtMove5.Text)))
    End Sub
    Private Sub cmdMovePlus6_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovePlus6.Click
        On Error Resume Next
        MovePlus(CInt(Val(txtMove6.Text)))
    End Sub
    Private Sub cmdMovePlus7_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovePlus7.Click
        On Error Resume Next
        MovePlus(CInt(Val(txtMove7.Text)))
    End Sub
    Private Sub cmdMovePlus8_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovePlus8.Click
        On Error Resume Next
        MovePlus(CInt(Val(txtMove8.Text)))
    End Sub
    Private Sub cmdMovePlus9_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovePlus9.Click
        On Error Resume Next
        MovePlus(CInt(Val(txtMove9.Text)))
    End Sub
    Private Sub cmdMovePlus10_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovePlus10.Click
        On Error Resume Next
        MovePlus(CInt(Val(txtMove10.Text)))
    End Sub
    ''' <summary>
    ''' Only a positive count moves calTo forward by that many days.
    ''' </summary>
    Private Sub MovePlus(ByVal lDays As Integer)
        On Error Resume Next
        If lDays > 0 Then
            calTo.FocusDate = calTo.FocusDate.AddDays(lDays)
        End If
    End Sub
    ''' <summary>
    ''' Records the chosen day before hiding, and sets bSaved so the caller can tell OK from Cancel.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error Resume Next
        dSelectedDate = calTo.FocusDate
        bSaved = True
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Toggles calFrom as a drop-down under Button1, giving it the button's left edge and width.
    ''' The height argument of 0 is not applied, because Height is left out of the BoundsSpecified
    ''' flags, so the calendar keeps its own height.
    ''' </summary>
    Private Sub Button1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        If calFrom.Visible Then
            calFrom.Visible = False
        Else
            calFrom.SetBounds(Button1.Left, Button1.Top + Button1.Height, Button1.Width, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
            calFrom.Visible = True
            calFrom.Focus()
        End If
    End Sub
    Private Sub cmdToday_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdToday.Click
        On Error Resume Next
        ' Now carries a time of day; SetDesc strips it with .Date, so the distances still count
        ' whole days.
        calTo.FocusDate = Now()
        calTo.Focus()
    End Sub
    ''' <summary>
    ''' Steps back one year, keeping month and day, but no earlier than 1900, which matches the
    ''' MinDate set in myFormLoad. Feb 29 maps to Feb 28, because the year before a leap year is
    ''' never itself a leap year. Example: Feb 29, 2024 becomes Feb 28, 2023.
    ''' </summary>
    Private Sub cmdYearPrev_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdYearPrev.Click
        On Error Resume Next
        Dim iYear As Integer
        iYear = calTo.FocusYear - 1
        If iYear >= 1900 Then
            If calTo.FocusMonth = 2 And calTo.FocusDay = 29 Then
                calTo.FocusDate = New Date(iYear, 2, 28)
            Else
                calTo.FocusDate = New Date(iYear, calTo.FocusMonth, calTo.FocusDay)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Steps forward one year, but no later than 2099, which matches MaxDate. Feb 29 maps to Feb
    ''' 28, since the following year is never a leap year either.
    ''' </summary>
    Private Sub cmdYearNext_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdYearNext.Click
        On Error Resume Next
        Dim iYear As Integer
        iYear = calTo.FocusYear + 1
        If iYear <= 2099 Then
            If calTo.FocusMonth = 2 And calTo.FocusDay = 29 Then
                calTo.FocusDate = New Date(iYear, 2, 28)
            Else
                calTo.FocusDate = New Date(iYear, calTo.FocusMonth, calTo.FocusDay)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Called at the start of SetupForm. It resets bSaved, captions the month buttons, limits both
    ''' calendars to 1900 through 2099 (the same bounds the year buttons check), and defaults the
    ''' start day to today; SetupForm then replaces that start day with the caller's date.
    ''' </summary>
    Private Sub myFormLoad()
        On Error Resume Next
        bSaved = False
        Icon = My.Resources.ico101
        ' The year only serves to build a date in each month. "MMM" gives the current culture's
        ' abbreviated month name, so the captions follow the user's language settings.
        cmdMonth1.Caption = New Date(2005, 1, 1).ToString("MMM")
        cmdMonth2.Caption = New Date(2005, 2, 1).ToString("MMM")
        cmdMonth3.Caption = New Date(2005, 3, 1).ToString("MMM")
        cmdMonth4.Caption = New Date(2005, 4, 1).ToString("MMM")
        cmdMonth5.Caption = New Date(2005, 5, 1).ToString("MMM")
        cmdMonth6.Caption = New Date(2005, 6, 1).ToString("MMM")
        cmdMonth7.Caption = New Date(2005, 7, 1).ToString("MMM")
        cmdMonth8.Caption = New Date(2005, 8, 1).ToString("MMM")
        cmdMonth9.Caption = New Date(2005, 9, 1).ToString("MMM")
        cmdMonth10.Caption = New Date(2005, 10, 1).ToString("MMM")
        cmdMonth11.Caption = New Date(2005, 11, 1).ToString("MMM")
        cmdMonth12.Caption = New Date(2005, 12, 1).ToString("MMM")
        calTo.MinDate = New Date(1900, 1, 1)
        calTo.MaxDate = New Date(2099, 12, 31)
        calFrom.MinDate = New Date(1900, 1, 1)
        calFrom.MaxDate = New Date(2099, 12, 31)
        SetStartDate(Now.Date)
        calTo.FocusDate = mdStartDate
        calFrom.FocusDate = mdStartDate
    End Sub
    ''' <summary>
    ''' Rebuilds the OK caption, the header and six lines. Each line gives the signed day distance
    ''' from a reference day to the chosen day: the start day, today, and Jan 1 of the previous,
    ''' current, next and following year. DateDiff by Day returns the chosen day minus the
    ''' reference, so a positive count means "after". Example: for Mar 10, 2024, the current-year
    ''' line reads "69 days after Jan 1, 2024 (Mon)".
    ''' </summary>
    Private Sub SetDesc()
        On Error Resume Next
        Dim sDesc2 As String = ""
        Dim dChosenDay As Date
        Dim dToday As Date
        Dim dJan1 As Date
        Dim dJan1a As Date
        Dim dJan1b As Date
        Dim dJan1c As Date
        ' Both sides are whole dates, so a time in calTo's FocusDate or in Now cannot shift a
        ' count by a partial day.
        dChosenDay = calTo.FocusDate.Date
        dToday = Now.Date
        dJan1 = New Date(dChosenDay.Year, 1, 1)
        dJan1a = New Date(dChosenDay.Year + 1, 1, 1)
        dJan1b = New Date(dChosenDay.Year - 1, 1, 1)
        dJan1c = New Date(dChosenDay.Year + 2, 1, 1)
        cmdOK.Text = "Go to " & dChosenDay.ToString("MMM d, yyyy")
        lblDesc1.Text = dChosenDay.ToString("ddd, MMM d, yyyy") & " is:"
        ' The leading "#" in each template is the placeholder that FormatDesc replaces with the
        ' day phrase.
        sDesc2 = FormatDesc("# " & mdStartDate.ToString("MMM d, yyyy (ddd)"), CInt(DateDiff(Microsoft.VisualBasic.DateInterval.Day, mdStartDate, dChosenDay))) & vbNewLine &
            FormatDesc("# " & dToday.ToString("MMM d, yyyy (ddd)"), CInt(DateDiff(Microsoft.VisualBasic.DateInterval.Day, dToday, dChosenDay))) & " (Today)" & vbNewLine &
            FormatDesc("# " & dJan1b.ToString("MMM d, yyyy (ddd)"), CInt(DateDiff(Microsoft.VisualBasic.DateInterval.Day, dJan1b, dChosenDay))) & vbNewLine &
            FormatDesc("# " & dJan1.ToString("MMM d, yyyy (ddd)"), CInt(DateDiff(Microsoft.VisualBasic.DateInterval.Day, dJan1, dChosenDay))) & vbNewLine &
            FormatDesc("# " & dJan1a.ToString("MMM d, yyyy (ddd)"), CInt(DateDiff(Microsoft.VisualBasic.DateInterval.Day, dJan1a, dChosenDay))) & vbNewLine &
            FormatDesc("# " & dJan1c.ToString("MMM d, yyyy (ddd)"), CInt(DateDiff(Microsoft.VisualBasic.DateInterval.Day, dJan1c, dChosenDay)))
        txtDesc2.Text = sDesc2
    End Sub
    ''' <summary>
    ''' Turns a signed count into a phrase and substitutes it for every "#" in the template. A count
    ''' of 0 gives "0 days after". A count of 1 or -1 gives "1 day" plus "after" or "before". Other
    ''' counts use the absolute value: -5 gives "5 days before" and 40 gives "40 days after".
    ''' </summary>
    Private Function FormatDesc(ByVal sTemplate As String, ByVal lDays As Integer) As String
        On Error Resume Next
        Dim sDays As String = ""
        If lDays = 0 Then
            sDays = "0 days after"
        Else
            If lDays = 1 Or lDays = -1 Then
                sDays = "1 day"
            Else
                sDays = Math.Abs(lDays).ToString & " days"
            End If
            If lDays > 0 Then
                sDays &= " after"
            Else
                sDays &= " before"
            End If
        End If
        FormatDesc = Replace(sTemplate, "#", sDays)
    End Function
    ''' <summary>
    ''' Every change of the reference day goes through here, so mdStartDate, Button1's caption and
    ''' calFrom's focus always agree. It does not refresh the description, so callers run SetDesc
    ''' afterwards, as SetupForm and calFrom_Click do.
    ''' </summary>
    Private Sub SetStartDate(ByVal dDate As Date)
        On Error Resume Next
        mdStartDate = dDate.Date
        ' The caption format has no time part, so using dDate rather than the stripped value shows
        ' the same text.
        Button1.Text = " from " & dDate.ToString("ddd, MMM d, yyyy") & " 🡇"
        calFrom.FocusDate = mdStartDate
    End Sub
    ''' <summary>
    ''' Each step box selects its whole text on entry, so typing a number replaces the old one
    ''' instead of appending to it.
    ''' </summary>
    Private Sub txtMove0_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove0.Enter
        On Error Resume Next
        With txtMove0
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtMove1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove1.Enter
        On Error Resume Next
        With txtMove1
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtMove2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove2.Enter
        On Error Resume Next
        With txtMove2
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtMove3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove3.Enter
        On Error Resume Next
        With txtMove3
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtMove4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove4.Enter
        On Error Resume Next
        With txtMove4
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtMove5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove5.Enter
        On Error Resume Next
        With txtMove5
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtMove6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove6.Enter
        On Error Resume Next
        With txtMove6
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtMove7_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove7.Enter
        On Error Resume Next
        With txtMove7
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtMove8_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove8.Enter
        On Error Resume Next
        With txtMove8
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtMove9_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove9.Enter
        On Error Resume Next
        With txtMove9
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtMove10_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove10.Enter
        On Error Resume Next
        With txtMove10
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    ''' <summary>
    ''' Each step box passes the typed character through MoveKeyPress and writes the result back. A
    ''' result of 0 marks the key as handled, which drops it, so only digits, Backspace and Tab
    ''' reach the box.
    ''' </summary>
    Private Sub txtMove0_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMove0.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        KeyAscii = MoveKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMove1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMove1.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        KeyAscii = MoveKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMove2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMove2.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        KeyAscii = MoveKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMove3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMove3.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        KeyAscii = MoveKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMove4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMove4.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        KeyAscii = MoveKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMove5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMove5.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        KeyAscii = MoveKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMove6_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMove6.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        KeyAscii = MoveKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMove7_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMove7.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        KeyAscii = MoveKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMove8_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMove8.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        KeyAscii = MoveKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMove9_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMove9.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        KeyAscii = MoveKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMove10_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMove10.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        KeyAscii = MoveKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Codes 48 to 57 are the digits 0 to 9, 8 is Backspace and 9 is Tab. Every other code becomes
    ''' 0, which tells the KeyPress handlers to drop the key. Because KeyAscii is ByRef, the
    ''' caller's variable is changed as well, matching the value returned.
    ''' </summary>
    Private Function MoveKeyPress(ByRef KeyAscii As Integer) As Integer
        On Error Resume Next
        If KeyAscii < 48 Or KeyAscii > 57 Then
            If KeyAscii <> 9 And KeyAscii <> 8 Then
                KeyAscii = 0
            End If
        End If
        MoveKeyPress = KeyAscii
    End Function
    ''' <summary>
    ''' When focus leaves a box, its text is normalised through Val and MoveLostFocus. Example: ""
    ''' becomes "0" and "007" becomes "7". A number too large for CInt makes the statement throw and
    ''' be skipped, so the box keeps its text.
    ''' </summary>
    Private Sub txtMove0_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove0.Leave
        On Error Resume Next
        txtMove0.Text = MoveLostFocus(CInt(Val(txtMove0.Text)))
    End Sub
    Private Sub txtMove1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove1.Leave
        On Error Resume Next
        txtMove1.Text = MoveLostFocus(CInt(Val(txtMove1.Text)))
    End Sub
    Private Sub txtMove2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove2.Leave
        On Error Resume Next
        txtMove2.Text = MoveLostFocus(CInt(Val(txtMove2.Text)))
    End Sub
    Private Sub txtMove3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove3.Leave
        On Error Resume Next
        txtMove3.Text = MoveLostFocus(CInt(Val(txtMove3.Text)))
    End Sub
    Private Sub txtMove4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove4.Leave
        On Error Resume Next
        txtMove4.Text = MoveLostFocus(CInt(Val(txtMove4.Text)))
    End Sub
    Private Sub txtMove5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove5.Leave
        On Error Resume Next
        txtMove5.Text = MoveLostFocus(CInt(Val(txtMove5.Text)))
    End Sub
    Private Sub txtMove6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove6.Leave
        On Error Resume Next
        txtMove6.Text = MoveLostFocus(CInt(Val(txtMove6.Text)))
    End Sub
    Private Sub txtMove7_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove7.Leave
        On Error Resume Next
        txtMove7.Text = MoveLostFocus(CInt(Val(txtMove7.Text)))
    End Sub
    Private Sub txtMove8_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove8.Leave
        On Error Resume Next
        txtMove8.Text = MoveLostFocus(CInt(Val(txtMove8.Text)))
    End Sub
    Private Sub txtMove9_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove9.Leave
        On Error Resume Next
        txtMove9.Text = MoveLostFocus(CInt(Val(txtMove9.Text)))
    End Sub
    Private Sub txtMove10_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMove10.Leave
        On Error Resume Next
        txtMove10.Text = MoveLostFocus(CInt(Val(txtMove10.Text)))
    End Sub
    ''' <summary>
    ''' Clamps negative counts to 0 and returns the count as plain decimal text, which DayCalcMoves
    ''' later joins.
    ''' </summary>
    Private Function MoveLostFocus(ByVal lDays As Integer) As String
        On Error Resume Next
        If lDays < 0 Then lDays = 0
        MoveLostFocus = lDays.ToString
    End Function

End Class
End Namespace
