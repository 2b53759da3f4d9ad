' Routes user actions on the calendar form's embedded web views, mini calendars, category and
' color-key panes, user combo and print timer into the form's shared loading and display routines.
' Most handlers read or set form-wide state (mShowMode, msShowUids, msShowCatID, the popup fields,
' calTrio.FocusDate) and then call LoadData, SetFocusDate, RedisplayAll or a helper module with Me
' as the form. A date change usually flows through SetFocusDate into calTrio, whose
' FocusDateChanged handler reloads the data. Command handlers from web views run between
' bCalBusyOn and CalBusyOff so the busy state is restored whatever the command does.
Imports DorvaZa.CalView


Namespace QUAVABEX
Partial Public Class frmAccCalMain
	Inherits System.Windows.Forms.Form

#Region " Module Variables "
#End Region

#Region " View - Week "
	''' <summary>
	''' Begins a drag from the task list with the item text as the payload, allowing the drop target
	''' to either move or copy it.
	''' </summary>
	Private Sub rbWebTask_DragStart2(ByVal sDragItemText As String) Handles rbWebTask.DragStart2
		On Error Resume Next
		rbWebTask.DoDragDrop(sDragItemText, DragDropEffects.Move Or DragDropEffects.Copy)
	End Sub
	''' <summary>
	''' Each week-day view forwards its drop to the shared drop routine with its own day position, 0
	''' through 6. The X and Y coordinates are not passed on; only the dropped text, the copy flag
	''' and the link it landed on are.
	''' </summary>
	Private Sub rbWebWeek0_Dropped(ByVal X As Integer, ByVal Y As Integer, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal sDroppedOnLink As String) Handles rbWebWeek0.Dropped
		FrmAccCalMainModDragDrop.WebWeekDropped(Me, 0, sDroppedData, bIsCopy, sDroppedOnLink)
	End Sub
	Private Sub rbWebWeek1_Dropped(ByVal X As Integer, ByVal Y As Integer, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal sDroppedOnLink As String) Handles rbWebWeek1.Dropped
		FrmAccCalMainModDragDrop.WebWeekDropped(Me, 1, sDroppedData, bIsCopy, sDroppedOnLink)
	End Sub
	Private Sub rbWebWeek2_Dropped(ByVal X As Integer, ByVal Y As Integer, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal sDroppedOnLink As String) Handles rbWebWeek2.Dropped
		FrmAccCalMainModDragDrop.WebWeekDropped(Me, 2, sDroppedData, bIsCopy, sDroppedOnLink)
	End Sub
	Private Sub rbWebWeek3_Dropped(ByVal X As Integer, ByVal Y As Integer, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal sDroppedOnLink As String) Handles rbWebWeek3.Dropped
		FrmAccCalMainModDragDrop.WebWeekDropped(Me, 3, sDroppedData, bIsCopy, sDroppedOnLink)
	End Sub
	Private Sub rbWebWeek4_Dropped(ByVal X As Integer, ByVal Y As Integer, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal sDroppedOnLink As String) Handles rbWebWeek4.Dropped
		FrmAccCalMainModDragDrop.WebWeekDropped(Me, 4, sDroppedData, bIsCopy, sDroppedOnLink)
	End Sub
	Private Sub rbWebWeek5_Dropped(ByVal X As Integer, ByVal Y As Integer, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal sDroppedOnLink As String) Handles rbWebWeek5.Dropped
		FrmAccCalMainModDragDrop.WebWeekDropped(Me, 5, sDroppedData, bIsCopy, sDroppedOnLink)
	End Sub
	Private Sub rbWebWeek6_Dropped(ByVal X As Integer, ByVal Y As Integer, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal sDroppedOnLink As String) Handles rbWebWeek6.Dropped
		FrmAccCalMainModDragDrop.WebWeekDropped(Me, 6, sDroppedData, bIsCopy, sDroppedOnLink)
	End Sub
	''' <summary>
	''' Each day view starts its own drag with the same move-or-copy rule as the task list, so items
	''' can be dragged between days and onto the task list.
	''' </summary>
	Private Sub rbWebWeek0_DragStart2(ByVal sDragItemText As String) Handles rbWebWeek0.DragStart2
		On Error Resume Next
		rbWebWeek0.DoDragDrop(sDragItemText, DragDropEffects.Move Or DragDropEffects.Copy)
	End Sub
	Private Sub rbWebWeek1_DragStart2(ByVal sDragItemText As String) Handles rbWebWeek1.DragStart2
		On Error Resume Next
		rbWebWeek1.DoDragDrop(sDragItemText, DragDropEffects.Move Or DragDropEffects.Copy)
	End Sub
	Private Sub rbWebWeek2_DragStart2(ByVal sDragItemText As String) Handles rbWebWeek2.DragStart2
		On Error Resume Next
		rbWebWeek2.DoDragDrop(sDragItemText, DragDropEffects.Move Or DragDropEffects.Copy)
	End Sub
	Private Sub rbWebWeek3_DragStart2(ByVal sDragItemText As String) Handles rbWebWeek3.DragStart2
		On Error Resume Next
		rbWebWeek3.DoDragDrop(sDragItemText, DragDropEffects.Move Or DragDropEffects.Copy)
	End Sub
	Private Sub rbWebWeek4_DragStart2(ByVal sDragItemText As String) Handles rbWebWeek4.DragStart2
		On Error Resume Next
		rbWebWeek4.DoDragDrop(sDragItemText, DragDropEffects.Move Or DragDropEffects.Copy)
	End Sub
	Private Sub rbWebWeek5_DragStart2(ByVal sDragItemText As String) Handles rbWebWeek5.DragStart2
		On Error Resume Next
		rbWebWeek5.DoDragDrop(sDragItemText, DragDropEffects.Move Or DragDropEffects.Copy)
	End Sub
	Private Sub rbWebWeek6_DragStart2(ByVal sDragItemText As String) Handles rbWebWeek6.DragStart2
		On Error Resume Next
		rbWebWeek6.DoDragDrop(sDragItemText, DragDropEffects.Move Or DragDropEffects.Copy)
	End Sub

#End Region
	
#Region " Print Handlers "
	''' <summary>
	''' The timer is a one-shot trigger for a background print. It is disabled before printing so it
	''' cannot tick again while PrintDocument runs. A nonzero return is shown with the print
	''' document's own error text. The print menus are re-enabled and mbPrinting is cleared even
	''' after a failure, because On Error Resume Next carries on to those lines.
	''' </summary>
	Private Sub PrnTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrnTimer.Tick
		On Error Resume Next
		Dim lErr As Integer
		PrnTimer.Enabled = False
		With mBackgroundQUAVABEXPrintDoc
			lErr = .PrintDocument(Me)
			If lErr Then
				oaMsgBox(Me, ("Unable to print the document." & Environment.NewLine & .ErrorDescription))
			End If

		End With
		Call SetPrintMenus(True)
		mbPrinting = False
	End Sub
#End Region
	
#Region " Minical Handlers "
	''' <summary>
	''' Picking a date in the month mini calendar always switches to the single-day view, then
	''' focuses that date.
	''' </summary>
	Private Sub rbCalMonth1_ClickDate(ByVal Sender As Object, ByVal e As rbCalMonth.ClickDateEventArgs) Handles rbCalMonth1.ClickDate
		On Error Resume Next
		Dim dDate As Date = e.dDate

		mShowMode = mcShow_Day
		SetFocusDate(dDate)

	End Sub
	''' <summary>
	''' Same as the month mini calendar: switches to day view and focuses the clicked date.
	''' </summary>
	Private Sub rbCalYear1_ClickDate(ByVal Sender As Object, ByVal e As rbCalYear.ClickDateEventArgs) Handles rbCalYear1.ClickDate
		On Error Resume Next
		Dim dDate As Date = e.dDate

		mShowMode = mcShow_Day
		SetFocusDate(dDate)

	End Sub
#End Region
	
#Region " Calendar Trio Handlers "

	Private Sub calTrio_ColorsCleared(ByVal Sender As Object, ByVal e As System.EventArgs) Handles calTrio.ColorsCleared
		'User has clicked on a color key in the days view
		'Clear the current color.
		'The mini cal - month view - depends on the day view colors
		'So the mini-cal colors must be reapplied
		'This clears all colors,
		'then applies the same colors as the days calendar.
		On Error Resume Next
		' Ignored until the form has finished its setup, as are the other calendar trio events
		' here.
		If mbFormIsSetup Then
			ShowMiniCalColors(DefaultShowIndex())
		End If
	End Sub
	Private Sub calTrio_FocusDateChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles calTrio.FocusDateChanged
		Dim dViewDate As Date
		On Error Resume Next
		If mbFormIsSetup Then

			' Reloads from the date calTrio now holds. Every optional flag is False, so this is
			' the lightest reload, done on each focus change.
			dViewDate = calTrio.FocusDate
			Call LoadData(dViewDate, False, False, False, False, False, False, False, False, False, False, False, False)
		End If

	End Sub
	Private Sub calTrio_TodayClicked(ByVal Sender As Object, ByVal e As System.EventArgs) Handles calTrio.TodayClicked
		On Error Resume Next
		If mbFormIsSetup Then

			' Passes True as the first flag only when already in day view; in other modes today's
			' date is loaded with all flags False.
			Dim b As Boolean = (mShowMode = mcShow_Day)
			Call LoadData(Now().Date, b, False, False, False, False, False, False, False, False, False, False, False)
		End If
	End Sub
#End Region

#Region " Combo Boxes "
	'****************************************************
	'* Profiles pulldown list
	'****************************************************
	Private Sub cboUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUsers.SelectedIndexChanged
		Dim lErr As Integer
		Dim nItem As AccListBoxItem
		Dim sUid As String
		On Error GoTo ErrorHandler
		
		' Changes are ignored while the form is hidden or the combo is disabled, so filling or
		' locking the list does not start a reload.
		If Me.Visible And cboUsers.Enabled Then
			nItem = cboUsers.SelectedItem
			If Not (nItem Is Nothing) Then
				sUid = nItem.ItemKey
				' Only a different user triggers work. The new uid replaces the one at the default
				' show index, and the category filter is cleared before loading because it
				' belonged to the previous user.
				If DefaultShowUid() <> sUid Then
					msShowUids(DefaultShowIndex()) = sUid
					ResetCategory()
					lErr = LoadData(calTrio.FocusDate, True, True, True, True, False, False, False, False, False, False, False, False)
				End If
			End If
		End If
Goahead:
		On Error Resume Next
		' A failed load or a caught error (lErr = -5) hides the form rather than leaving it
		' showing another user's stale data.
		If lErr Then
			Me.Hide()
		End If
		Exit Sub
ErrorHandler:
		Call oaMsgBox(Me, ("Unable to display the user calendar items." & Environment.NewLine & Err.Description))
		lErr = -5
		Resume Goahead
	End Sub

	Public Sub GotoToday()
		On Error Resume Next

		SetFocusDate(Now.Date, True)

	End Sub
	''' <summary>
	''' Parses a yyyyMMdd style string, clamping each part instead of rejecting it. Missing or
	''' non-numeric parts become 0 through Val and are then raised to the minimum. For example
	''' "2024" gives 1 Jan 2024, and "abc" gives 1 Jan 1900. Any exception jumps to the end without
	''' changing the focus date.
	''' </summary>
	Private Sub GotoDateByString(ByVal sDate As String)
		Dim tDate As Date
		Dim lyear As Integer
		Dim lMonth As Integer
		Dim lDay As Integer
		On Error GoTo ErrorHandler

		If sDate.Length >= 4 Then
			lyear = Val(sDate.Substring(0, 4))
		End If
		If sDate.Length >= 6 Then
			lMonth = Val(sDate.Substring(4, 2))
		End If
		If sDate.Length >= 8 Then
			lDay = Val(sDate.Substring(6, 2))
		End If

		If lDay < 1 Then
			lDay = 1
		ElseIf lDay > 31 Then
			lDay = 31
		End If
		If lMonth < 1 Then
			lMonth = 1
		ElseIf lMonth > 12 Then
			lMonth = 12
		End If
		' Years outside 1900 to 2099 are pinned to the limit year and the day is added as an
		' offset, so an out-of-range day rolls into the next month. For example "18000231" gives 1
		' Feb 1900 plus 30 days, which is 3 Mar 1900.
		If lyear < 1900 Then
			tDate = New Date(1900, lMonth, 1)
			tDate = tDate.AddDays(lDay - 1)
		ElseIf lyear > 2099 Then
			tDate = New Date(2099, lMonth, 1)
			tDate = tDate.AddDays(lDay - 1)
		Else
			' Days past the shortest possible month length are replaced by the month's last day.
			' For example "20240230" takes 1 Feb 2024, adds a month and subtracts a day to give 29
			' Feb 2024, and "20230431" gives 30 Apr 2023. Day 29 in February is always mapped this
			' way, so it still gives 28 Feb in a non-leap year.
			If (lMonth = 2 AndAlso 29 <= lDay) OrElse (30 < lDay) Then
				tDate = New Date(lyear, lMonth, 1).AddMonths(1)
				tDate = tDate.AddDays(-1)
			Else
				tDate = New Date(lyear, lMonth, lDay)
			End If
			If tDate > #12/31/2099# Then tDate = #12/31/2099#
		End If


		mShowMode = mcShow_Day
		SetFocusDate(tDate)

ErrorHandler:
	End Sub
	''' <summary>
	''' Central entry point for moving the calendar to a date. The time part is dropped so
	''' comparisons with calTrio.FocusDate are by day only.
	''' </summary>
	Public Sub SetFocusDate(ByVal dDate As Date, Optional ByVal bForceReloadData As Boolean = False)
		Dim dOldDate As Date
		On Error Resume Next

		dDate = dDate.Date

		dOldDate = calTrio.FocusDate.Date
		' When the date is unchanged in day or column view, or a reload is forced, LoadData is
		' called directly before setting FocusDate. In the other branch only FocusDate is set;
		' calTrio_FocusDateChanged is the handler that calls LoadData when calTrio raises that
		' event. RedisplayAll runs in both cases.
		If bForceReloadData OrElse (dOldDate = dDate AndAlso (mShowMode = mcShow_Day OrElse mShowMode = mcShow_Column)) Then
			Call LoadData(dDate, bForceReloadData, False, False, False, True, False, False, False, False, False, False, False)
			calTrio.FocusDate = dDate
		Else
			calTrio.FocusDate = dDate
		End If
		Call RedisplayAll(False)

	End Sub
#End Region

#Region " CalCat Web Handler "
	''' <summary>
	''' Dispatches commands from the category pane for the default show index. The inactive show and
	''' hide commands set the form-wide flag before re-rendering, so later renders keep the same
	''' choice.
	''' </summary>
	Private Sub rbWebCat_ExecuteCommand2(ByVal Sender As Object, ByVal e As ExecuteCommand2EventArgs) Handles rbWebCat.ExecuteCommand2
		On Error Resume Next
		Dim sWebCmd As String
		Dim sWebCalCatID As String
		Dim lIndex As Integer
		sWebCmd = e.WebCommand
		sWebCalCatID = e.WebEntryID
		lIndex = DefaultShowIndex()
		Select Case sWebCmd
			Case "calcatnew" : myCalCatNew(lIndex)
			Case "calcatedit" : myCalCatEdit(sWebCalCatID, lIndex)
			Case "calcatselect" : myCalCatSelection(sWebCalCatID, lIndex)
			Case "calcatclose" : rbWebCat.Visible = False
			Case "calcatinactiveshow" : mbShowInactiveCalCats = True : ShowCalCats(lIndex)
			Case "calcatinactivehide" : mbShowInactiveCalCats = False : ShowCalCats(lIndex)

		End Select
	End Sub
	''' <summary>
	''' Clears the category filter in all four slots, 0 to 3, not just the current one. It also
	''' hides the category pane and updates the status label to match.
	''' </summary>
	Private Sub ResetCategory()
		On Error Resume Next
		rbWebCat.Visible = False
		For i As Integer = 0 To 3
			msShowCatID(i) = ""
		Next
		RefreshCategoryText()

	End Sub

	''' <summary>
	''' Keeps the requested category only if it is a valid, non-null GUID found, ignoring case, in
	''' that index's category list. Anything else becomes an empty string, which means no filter and
	''' shows as "&lt;all&gt;". Returns 0 on success or -342 after showing an error message.
	''' </summary>
	Private Function myCalCatSelection(ByVal sCatID As String, ByVal lIndex As Integer) As Integer
		Dim sErrorDescription As String
		Dim sNewCat As String
		Dim lErr As Integer
		sErrorDescription = ""

		Try
			sNewCat = ""
			If AccGuidHelper.IsValidGuidAndNotNullGuid(sCatID, "B") Then
				' If either mCalendarNetCats(lIndex) or its CatList is Nothing, the
				' null-conditional yields Nothing, and the comparison is then not True, so the
				' block is skipped.
				If mCalendarNetCats(lIndex)?.CatList?.Count > 0 Then
					If mCalendarNetCats(lIndex).CatList.Find(Function(item As CatItem) String.Equals(item.CatID, sCatID, StringComparison.OrdinalIgnoreCase)) IsNot Nothing Then
						sNewCat = sCatID
					End If
				End If
			End If

			' A changed filter is stored and the data reloaded. Re-selecting the current filter
			' only closes the pane.
			If msShowCatID(lIndex) <> sNewCat Then
				msShowCatID(lIndex) = sNewCat
				LoadData(calTrio.FocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
			Else
				rbWebCat.Visible = False
			End If
		Catch ex As System.Exception
			sErrorDescription = "Unable to select the category" & Environment.NewLine & Err.Description
			lErr = -342
		End Try
		If sErrorDescription.Length > 0 Then Call oaMsgBox(Me, sErrorDescription)
		Return lErr
	End Function
	''' <summary>
	''' Both arguments are optional: a negative index means the default show index, and a blank ID
	''' means that index's current filter. Returns an empty string for an unknown or invalid ID, or
	''' on any exception, never Nothing.
	''' </summary>
	Private Function CategoryName(Optional ByVal lIndex As Integer = -1, Optional ByVal sCatID As String = "") As String
		Dim sName As String
		sName = ""
		Try
			If lIndex < 0 Then lIndex = DefaultShowIndex()
			If String.IsNullOrWhiteSpace(sCatID) Then sCatID = msShowCatID(lIndex)
			If AccGuidHelper.IsValidGuidAndNotNullGuid(sCatID, "B") Then
				If mCalendarNetCats(lIndex)?.CatList?.Count > 0 Then
					Dim tCatItem As CatItem = mCalendarNetCats(lIndex).CatList.Find(Function(item As CatItem) String.Equals(item.CatID, sCatID, StringComparison.OrdinalIgnoreCase))
					If tCatItem IsNot Nothing Then
						sName = tCatItem.Name
					End If
				End If
			End If
		Catch
		End Try

		Return sName
	End Function

	Private Sub RefreshCategoryText()
		Dim sName As String
		Dim sUser As String
		On Error Resume Next
		sName = CategoryName()
		If String.IsNullOrWhiteSpace(sName) Then sName = "<all>"
		sUser = ""
		If (mShowMode = mcShow_Column) Then
			sUser = DefaultUserName(-1)
			If sUser.Length > 0 Then sUser = (" (for " & sUser & ")")
		End If
		' Ampersands are doubled because a ToolStrip label treats a single "&" as a mnemonic
		' prefix. For example "R&D" becomes "R&&D" and displays as R&D. In column view the default
		' user's name is added, for example "Category: Work (for Sam)".
		tslCategory.Text = ("Category: " & (sName & sUser).Replace("&", "&&"))
	End Sub

	''' <summary>
	''' Runs the new-category wizard for the user at lIndex, falling back to index 0 when the index
	''' is outside the shown users. Data is reloaded only when the wizard reports a save. The busy
	''' state from bCalBusyOn is handed back to CalBusyOff after the message is shown.
	''' </summary>
	Private Function myCalCatNew(ByVal lIndex As Integer) As Integer
		Dim sErrorDescription As String
		Dim lErr As Integer
		Dim lBusy As Boolean
		sErrorDescription = ""
		lBusy = bCalBusyOn()
		Try
			If lIndex < 0 OrElse lIndex >= ShowUidCount() Then lIndex = 0
			Dim CalNewCatWizard As New CalNewCatHelper()
			lErr = CalNewCatWizard.NewCalCat(Me, msShowUids(lIndex))
			If lErr Then
				sErrorDescription = CalNewCatWizard.ErrorDescription
			ElseIf CalNewCatWizard.IsSaved Then
				Call LoadData(calTrio.FocusDate, False, False, False, True, False, False, False, False, False, False, False, False)
			End If
		Catch ex As System.Exception
			sErrorDescription = "Unable to save the category" & Environment.NewLine & ex.ToString()
			lErr = -342

		End Try
		If sErrorDescription.Length > 0 Then Call oaMsgBox(Me, sErrorDescription)
		Call CalBusyOff(lBusy)
		Return lErr
	End Function
	''' <summary>
	''' Same flow as myCalCatNew, but it edits an existing category by its ID. After a save it
	''' reloads with the first flag set as well.
	''' </summary>
	Private Function myCalCatEdit(ByVal sCatID As String, ByVal Index As Integer) As Integer
		Dim sErrorDescription As String
		Dim lErr As Integer
		Dim lBusy As Boolean

		sErrorDescription = ""

		lBusy = bCalBusyOn()

		Try
			If Index < 0 OrElse Index >= ShowUidCount() Then Index = 0
			Dim EditCalCatHelper As New CalEditCatHelper()

			lErr = EditCalCatHelper.EditCalCat(Me, sCatID)

			If lErr Then
				sErrorDescription = EditCalCatHelper.ErrorDescription

			ElseIf EditCalCatHelper.IsSaved Then
				Call LoadData(calTrio.FocusDate, True, False, False, True, False, False, False, False, False, False, False, False)
			End If
		Catch ex As System.Exception
			lErr = -344
			sErrorDescription = "Unable to save the day category" & Environment.NewLine & ex.ToString()
		End Try


		If sErrorDescription.Length > 0 Then Call oaMsgBox(Me, sErrorDescription)
		Call CalBusyOff(lBusy)
		Return lErr
	End Function

#End Region
	
#Region " Day Color Key Web Handler "
	''' <summary>
	''' Dispatches color-key pane commands to the day color key module for the default show index.
	''' The inactive show and hide commands set the form-wide flag first so that re-rendering
	''' respects it.
	''' </summary>
	Private Sub rbWebColorKey_ExecuteCommand2(ByVal Sender As Object, ByVal e As ExecuteCommand2EventArgs) Handles rbWebColorKey.ExecuteCommand2
		Dim sWebEntryID As String

		Dim sWebCmd As String
		sWebCmd = e.WebCommand
		sWebEntryID = e.WebEntryID
		Dim lIndex As Integer
		On Error Resume Next

		lIndex = DefaultShowIndex()
		Select Case sWebCmd
			Case "daycolorkeynew" : FrmAccCalMainModDayColorKeys.DayColorKeyNew(Me, lIndex)
			Case "daycolorkeyedit" : FrmAccCalMainModDayColorKeys.DayColorKeyEdit(Me, sWebEntryID, lIndex)
			Case "daycolorkeyinactiveshow" : mbShowInactiveColorKeys = True : FrmAccCalMainModDayColorKeys.ShowDayColorKeys(Me, lIndex)
			Case "daycolorkeyinactivehide" : mbShowInactiveColorKeys = False : FrmAccCalMainModDayColorKeys.ShowDayColorKeys(Me, lIndex)
		End Select

	End Sub
#End Region

#Region " Mouse Click "
	''' <summary>
	''' Focusing a day cell in the week view makes that cell's date the focus date, using the same
	''' position index as the drop and drag handlers.
	''' </summary>
	Private Sub rbWebWeek0_GotFocus2(ByVal Sender As Object, ByVal e As System.EventArgs) Handles rbWebWeek0.GotFocus2
		On Error Resume Next

		SetFocusDate(mViewWeek.Days(0).ViewDate)
	End Sub
	Private Sub rbWebWeek1_GotFocus2(ByVal Sender As Object, ByVal e As System.EventArgs) Handles rbWebWeek1.GotFocus2
		On Error Resume Next
		SetFocusDate(mViewWeek.Days(1).ViewDate)
	End Sub
	Private Sub rbWebWeek2_GotFocus2(ByVal Sender As Object, ByVal e As System.EventArgs) Handles rbWebWeek2.GotFocus2
		On Error Resume Next
		SetFocusDate(mViewWeek.Days(2).ViewDate)
	End Sub
	Private Sub rbWebWeek3_GotFocus2(ByVal Sender As Object, ByVal e As System.EventArgs) Handles rbWebWeek3.GotFocus2
		On Error Resume Next
		SetFocusDate(mViewWeek.Days(3).ViewDate)
	End Sub
	Private Sub rbWebWeek4_GotFocus2(ByVal Sender As Object, ByVal e As System.EventArgs) Handles rbWebWeek4.GotFocus2
		On Error Resume Next
		SetFocusDate(mViewWeek.Days(4).ViewDate)
	End Sub
	Private Sub rbWebWeek5_GotFocus2(ByVal Sender As Object, ByVal e As System.EventArgs) Handles rbWebWeek5.GotFocus2
		On Error Resume Next
		SetFocusDate(mViewWeek.Days(5).ViewDate)
	End Sub
	Private Sub rbWebWeek6_GotFocus2(ByVal Sender As Object, ByVal e As System.EventArgs) Handles rbWebWeek6.GotFocus2
		On Error Resume Next
		SetFocusDate(mViewWeek.Days(6).ViewDate)
	End Sub
#End Region

#Region " Web Handlers "
	''' <summary>
	''' One handler serves all four column views. The show index comes from the last character of
	''' the control's name, so "rbWebColumn2" gives 2. This relies on each column control's name
	''' ending in its single-digit index.
	''' </summary>
	Private Sub rbWebColumn0_ExecuteCommand2(ByVal Sender As Object, ByVal e As ExecuteCommand2EventArgs) _
				Handles rbWebColumn0.ExecuteCommand2, rbWebColumn1.ExecuteCommand2, rbWebColumn2.ExecuteCommand2, rbWebColumn3.ExecuteCommand2
		Dim rbWebBrowser As rbWebBrowser
		On Error Resume Next
		rbWebBrowser = Sender

		Dim i As Integer = Val(rbWebBrowser.Name.Last())
		WebExecuteCommand2(rbWebBrowser, e, i)

	End Sub
	''' <summary>
	''' Day, task and week views share one handler and pass no show index, so the commands below
	''' receive -1.
	''' </summary>
	Private Sub rbWebDayWeek_ExecuteCommand2(ByVal Sender As Object, ByVal e As ExecuteCommand2EventArgs) _
			Handles rbWebAppt.ExecuteCommand2, rbWebTask.ExecuteCommand2,
				rbWebWeek0.ExecuteCommand2, rbWebWeek1.ExecuteCommand2, rbWebWeek2.ExecuteCommand2, rbWebWeek3.ExecuteCommand2,
				rbWebWeek4.ExecuteCommand2, rbWebWeek5.ExecuteCommand2, rbWebWeek6.ExecuteCommand2
		On Error Resume Next
		WebExecuteCommand2(Sender, e)
	End Sub
	Private Sub WebExecuteCommand2(ByVal uWebBrowser As rbWebBrowser, ByVal e As ExecuteCommand2EventArgs, Optional ByVal lShowIndex As Integer = -1)
		Dim sWebCmd As String
		Dim sWebEntryID As String
		Dim sWebDataID As String
		Dim sWebParam As String
		Dim lMouseX As Integer
		Dim lMouseY As Integer
		Dim bRight As Boolean
		Dim lBusy As Boolean
		Dim dNewDate As Date

		On Error GoTo ErrorHandler
		' The busy state is taken before anything else and released at ErrorHandler. Normal flow
		' also falls through that label, so CalBusyOff runs whether or not a command fails. Any
		' open category pane is closed first.
		lBusy = bCalBusyOn()
		rbWebCat.Visible = False

		sWebCmd = e.WebCommand
		sWebEntryID = e.WebEntryID
		sWebDataID = e.WebDataID
		sWebParam = e.WebParam
		bRight = e.IsRightMouse
		lMouseX = e.MouseX
		lMouseY = e.MouseY
		' Right-clicks open a context menu instead of running the command. The menu position is
		' converted from browser-relative to form-client coordinates: browser origin on screen
		' minus form client origin on screen, plus the mouse offset. For example a browser at
		' screen (300,200), a form client at (100,50) and a mouse at (10,20) give (210,170).
		If bRight Then
			If Not uWebBrowser Is Nothing Then
				Dim pluc As Point = uWebBrowser.PointToScreen(New Point(0, 0))
				Dim pFrmMain As Point = PointToScreen(New Point(Me.ClientRectangle.Left, Me.ClientRectangle.Top))
				lMouseX = (pluc.X - pFrmMain.X) + lMouseX
				lMouseY = (pluc.Y - pFrmMain.Y) + lMouseY
			End If
			Select Case sWebCmd
				Case "taskedit" : myPopMenuTask(sWebEntryID, lMouseX, lMouseY, lShowIndex)
				Case "apptedit" : myPopMenuAppt(sWebEntryID, False, lMouseX, lMouseY, lShowIndex)
				Case "alldayedit" : myPopMenuAppt(sWebEntryID, True, lMouseX, lMouseY, lShowIndex)
				' These two commands are listed so that a right-click on them does nothing.
				Case "actlookup"
				Case "actdaycolorsitemedit"
			End Select
		Else
			Select Case sWebCmd
				Case "actlookup" : Dim tGuid = sWebEntryID : CalContactReview(tGuid, Me)
				Case "actdaycolorsedit" : FrmAccCalMainModDayColorKeys.DayColorsEdit(Me, ParseWebDate(sWebParam), lShowIndex)
				Case "actdaycolorsitemedit" : FrmAccCalMainModDayColorKeys.DayColorsEdit(Me, ParseWebDate(sWebParam), lShowIndex)
				Case "taskedit" : FrmAccCalMainModTaskNet.EditTaskNet(Me, sWebEntryID, lShowIndex)
				Case "apptedit" : FrmAccCalMainModApptNet.EditApptNet(Me, sWebEntryID, lShowIndex)
				Case "alldayedit" : FrmAccCalMainModApptNet.EditApptNet(Me, sWebEntryID, lShowIndex)
				Case "tasknew" : dNewDate = ParseWebDate(sWebParam) : FrmAccCalMainModTaskNet.NewTaskNet(Me, dNewDate, lShowIndex, "", Nothing)
				Case "tasksort" : gCalUserSettings.ShowTaskSortOrder = Val(sWebParam) : Call RefreshView()
				Case "apptnew" : dNewDate = ParseWebDate(sWebParam) : FrmAccCalMainModApptNet.NewApptNet(Me, dNewDate, False, lShowIndex, "", Nothing)
				Case "alldaynew" : dNewDate = ParseWebDate(sWebParam) : FrmAccCalMainModApptNet.NewApptNet(Me, dNewDate, True, lShowIndex, "", Nothing)
				' The three column appointment filters act only in column view and only when the
				' chosen status differs from the current one. The setting is then saved for that
				' column and only that column is redrawn.
				Case "columnapptall" : If (mShowMode = mcShow_Column) AndAlso Not gCalUserSettings.IsShowColumnMRUApptStatus_All(lShowIndex) Then gCalUserSettings.SetShowColumnMRUApptStatus_All(lShowIndex) : myShowColumns(lShowIndex)
				Case "columnapptused" : If (mShowMode = mcShow_Column) AndAlso Not gCalUserSettings.IsShowColumnMRUApptStatus_Used(lShowIndex) Then gCalUserSettings.SetShowColumnMRUApptStatus_Used(lShowIndex) : myShowColumns(lShowIndex)
				Case "columnapptnone" : If (mShowMode = mcShow_Column) AndAlso Not gCalUserSettings.IsShowColumnMRUApptStatus_None(lShowIndex) Then gCalUserSettings.SetShowColumnMRUApptStatus_None(lShowIndex) : myShowColumns(lShowIndex)
			End Select
		End If
ErrorHandler:
		Call CalBusyOff(lBusy)

	End Sub
	''' <summary>
	''' Assign menu items are shown only when the current user acts as proxy for at least one other
	''' user.
	''' </summary>
	Private Function myCanAssignActions() As Boolean
		On Error Resume Next
		If gCurrentUser.ProxyToUsersCount() > 0 Then
			myCanAssignActions = True
		Else
			myCanAssignActions = False
		End If
	End Function
	''' <summary>
	''' Records which task and show index the menu was opened for, and marks the popup as a task,
	''' before showing it at the given form-client position. Returns 0, or -721 if an error
	''' occurred.
	''' </summary>
	Private Function myPopMenuTask(ByVal sTaskID As String, ByVal MouseX As Integer, ByVal MouseY As Integer, Optional ByVal lShowIndex As Integer = -1) As Integer
		Dim lErr As Integer
		On Error GoTo ErrorHandler
		msPopupTaskID = sTaskID
		mlPopupShowIndex = lShowIndex

		mbPopupIsTask = True
		mPopTaskAssign.Visible = myCanAssignActions()
		Call ShowContextMenu(mPopTask, MouseX, MouseY)

ExitRoutine:
		On Error Resume Next
		Return lErr
ErrorHandler:
		lErr = -721
		Resume ExitRoutine
	End Function
	''' <summary>
	''' The appointment counterpart of myPopMenuTask: it also records whether the item is all-day,
	''' clears the task flag, and returns -722 on error.
	''' </summary>
	Private Function myPopMenuAppt(ByVal sApptID As String, ByVal bIsAllDay As Boolean, ByVal MouseX As Integer, ByVal MouseY As Integer, Optional ByVal lShowIndex As Integer = -1) As Integer
		Dim lErr As Integer
		On Error GoTo ErrorHandler
		msPopupApptID = sApptID
		mbPopupIsAllDay = bIsAllDay
		mlPopupShowIndex = lShowIndex

		mbPopupIsTask = False
		mPopApptAssign.Visible = myCanAssignActions()
		Call ShowContextMenu(MPopAppt, MouseX, MouseY)

ExitRoutine:
		On Error Resume Next
		Return lErr
ErrorHandler:
		lErr = -722
		Resume ExitRoutine
	End Function
	''' <summary>
	''' Accepts only 8 characters (yyyyMMdd) or 12 characters (yyyyMMddHHmm); hours and minutes are
	''' added to midnight of the parsed day. Any other length, or parts that make an invalid date,
	''' leave the result at the default Date. That value is year 1, which fails the range check
	''' below.
	''' </summary>
	Public Function ParseWebDate(ByVal WebParam As String) As Date
		On Error Resume Next
		If WebParam.Length = 8 Then
			'yyyyMMdd
			ParseWebDate = New Date(Val(WebParam.Substring(0, 4)), Val(WebParam.Substring(4, 2)), Val(WebParam.Substring(6, 2)))
		ElseIf WebParam.Length = 12 Then
			'yyyyMMddHHmm
			ParseWebDate = New Date(Val(WebParam.Substring(0, 4)), Val(WebParam.Substring(4, 2)), Val(WebParam.Substring(6, 2)))
			ParseWebDate = ParseWebDate.AddHours(Val(WebParam.Substring(8, 2))).AddMinutes(Val(WebParam.Substring(10, 2)))
		End If
		' Any year outside 1900 to 2099 is replaced by 1 Jan 1799, so callers get a single fixed
		' value for every input that did not parse. For example "2024031" (7 characters) yields 1
		' Jan 1799.
		If ParseWebDate.Year < 1900 OrElse 2099 < ParseWebDate.Year Then ParseWebDate = New Date(1799, 1, 1)
	End Function

#End Region

End Class
End Namespace
