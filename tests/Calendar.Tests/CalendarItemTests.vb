''' <summary>
''' The calendar's item jobs through the program's own API helpers and the main form's item
''' commands (the code a day view link or its context menu runs), checked in the stand-in's store.
''' </summary>
<Collection("StandIn")>
Public Class CalendarItemTests
    Private ReadOnly fx As StandInFixture

    Public Sub New(fixture As StandInFixture)
        ' Each test gets the logged-in fixture. The days used, 20 to 60 ahead, differ between
        ' tests so the shared store's items do not mix.
        fx = fixture.LoggedIn()
    End Sub

    <Fact>
    Public Sub NewAndEditedItems_KeepContactCategoriesAndChanges()
        Dim sContact As String = fx.NewContact("Carol", "Customer")
        Dim sCat As String = NewCat("Clients")
        Dim dDay As Date = Date.Today.AddDays(20)
        Dim sError As String = ""

        ' A new appointment for a contact (as dropped on an empty slot): the contact is linked.
        Dim appt = ApiCalEditApptNew.GetNewAppt(False, dDay.AddHours(9), 60, ApiCredentials.gApiUid, "Kickoff", "", sContact, sError)
        Assert.True(appt IsNot Nothing, sError)
        ' Both flags must be set: the contact is found and ticked for linking.
        Assert.True(appt.IsContactValid AndAlso appt.IsContactLinked)
        Dim sApptID As String = ApiCalEditApptNew.SaveNewAppt(appt, sError).ApptID

        ' Edit: a new subject and a category; only the flagged parts are saved.
        Dim edit = ApiCalEditApptEdit.ItemToFormModel(ApiCalEditApptEdit.GetEditApptApi(sApptID, True, True, True, sError).Item)
        edit.Subject = "Kickoff (moved)"
        edit.CatList.Add(New FormModels.CalCatItem With {.CalCatID = sCat})
        edit.Result_IsChangedAppt = True
        edit.Result_IsChangedCats = True
        Assert.True(ApiCalEditApptEdit.SaveEditAppt(edit, sError).IsSaved, sError)
        Dim again = ApiCalEditApptEdit.GetEditApptApi(sApptID, True, True, True, sError).Item
        Assert.Equal("Kickoff (moved)", again.Subject)
        ' The contact linked at creation survives an edit that changed only the subject and
        ' categories.
        Assert.Equal(sContact, again.ContactList.Single().EntryID)
        Assert.Equal("Clients", again.CatList.Single().CatName)

        ' An all-day event unticking the contact keeps none.
        Dim allDay = ApiCalEditApptNew.GetNewAppt(True, dDay, 60, ApiCredentials.gApiUid, "Offsite", "", sContact, sError)
        ' Unticking before the first save means the all-day event is stored with an empty contact
        ' list.
        allDay.IsContactLinked = False
        Dim sAllDayID As String = ApiCalEditApptNew.SaveNewAppt(allDay, sError).ApptID
        Assert.True(ApiServer.Cal.Appts(sAllDayID).IsAllDay)
        Assert.Empty(ApiServer.Cal.Appts(sAllDayID).ContactList)

        ' A task for the contact, edited to high priority, then deleted.
        Dim task = ApiCalEditTaskNew.GetNewTask(dDay, ApiCredentials.gApiUid, "Send proposal", "", sContact, sError)
        Dim sTaskID As String = ApiCalEditTaskNew.SaveNewTask(task, sError).TaskID
        Dim tEdit = ApiCalEditTaskEdit.ItemToFormModel(ApiCalEditTaskEdit.GetEditTaskApi(sTaskID, True, True, True, sError).Item)
        tEdit.Priority = 1
        tEdit.Result_IsChangedTask = True
        Assert.True(ApiCalEditTaskEdit.SaveEditTask(tEdit, sError).IsSaved, sError)
        Assert.Equal(1, ApiServer.Cal.Tasks(sTaskID).Priority)
        ' The priority edit leaves the contact link in place.
        Assert.Equal(sContact, ApiServer.Cal.Tasks(sTaskID).ContactList.Single().EntryID)
        Assert.True(ApiCalEditTaskDelete.DeleteTask(sTaskID, sError).IsDeleted, sError)
        ' Deleting only flags the task, so it is still found by ID.
        Assert.True(ApiServer.Cal.Tasks(sTaskID).IsDeleted)
    End Sub

    <Fact>
    Public Sub ItemMenu_StatusMoveCopyConvertLinkAndDelete()
        Dim dDay As Date = Date.Today.AddDays(30)
        Dim sContact As String = fx.NewContact("Dan", "Dealer")
        Dim sApptID As String = fx.NewAppt(dDay.AddHours(10), "Review")
        Dim sText As String = Nothing
        OnMainForm(
            Sub(frm)
                ' The status value 4 is checked again once the item is read back.
                Assert.Equal(0, FrmAccCalMainModApptNet.SetApptStatusNet(frm, sApptID, 4))
                ' Copy to another day keeps the time; a move with a time takes the new one.
                Assert.Equal(0, FrmAccCalMainModApptNet.MoveApptNoPromptNet(frm, sApptID, dDay.AddDays(2), False, True))
                Assert.Equal(0, FrmAccCalMainModApptNet.MoveApptNoPromptNet(frm, sApptID, dDay.AddDays(1).AddHours(15), True, False))
                ' A phone-book contact dropped on the item.
                Assert.Equal(0, FrmAccCalMainModApptNet.AddContactToApptNet(frm, sApptID, sContact))
                Assert.Equal(0, FrmAccCalMainModApptNet.CopyApptToClipboardNet(frm, sApptID))
                sText = Clipboard.GetText()
            End Sub)
        Dim appt = ApiServer.Cal.Appts(sApptID)
        Assert.Equal(4, appt.Status)
        ' The move keeps the one-hour length: 10:00 to 11:00 becomes 15:00 to 16:00 on the next
        ' day.
        Assert.Equal(dDay.AddDays(1).AddHours(15), appt.StartDate)
        Assert.Equal(dDay.AddDays(1).AddHours(16), appt.EndDate)
        ' The copy, made earlier, is the only Review still at 10:00, two days on.
        Assert.Single(ApiServer.Cal.Appts.Values, Function(a) a.Subject = "Review" AndAlso a.StartDate = dDay.AddDays(2).AddHours(10))
        Assert.Equal(sContact, appt.ContactList.Single().EntryID)
        Assert.Contains("Review", sText)
        ' The clipboard text includes the contact added just before, by name.
        Assert.Contains("Dan Dealer", sText)

        Dim sTaskID As String = Nothing, sBackID As String = Nothing
        OnMainForm(
            Sub(frm)
                ' MoveApptToTask returns the new task's ID through its last argument. The later
                ' calls use that ID.
                Assert.Equal(0, FrmAccCalMainModApptNet2.MoveApptToTask(frm, sApptID, dDay.AddDays(3), False, sTaskID))
                Assert.Equal(0, FrmAccCalMainModTaskNet.SetTaskPriorityNet(frm, sTaskID, True, False))
                Assert.Equal(0, FrmAccCalMainModTaskNet.MoveTaskNoPromptNet(frm, sTaskID, dDay.AddDays(4), False))
                Assert.Equal(0, FrmAccCalMainModTaskNet.SetTaskIsDoneNet(frm, sTaskID, True, dDay.AddDays(4)))
                ' This conversion returns the new appointment's ID in sBackID, which the next line
                ' deletes.
                Assert.Equal(0, FrmAccCalMainModTaskNet2.MoveTaskToAppt(frm, sTaskID, dDay.AddDays(5), True, True, sBackID))
                Assert.Equal(0, FrmAccCalMainModApptNet.DeleteApptNet(frm, sBackID, False, False))
            End Sub)
        Assert.True(ApiServer.Cal.Appts(sApptID).IsDeleted)
        Dim task = ApiServer.Cal.Tasks(sTaskID)
        Assert.Equal(dDay.AddDays(4), task.StartDate)
        ' Only a positive priority is required, not a particular value.
        Assert.True(task.Priority > 0)
        ' After SetTaskIsDoneNet the status must read 1.
        Assert.Equal(1, task.Status)
        Assert.Equal(sContact, task.ContactList.Single().EntryID)
        ' Converted back as a copy: the task stays, the all-day appointment was then deleted.
        Assert.False(task.IsDeleted)
        Assert.True(ApiServer.Cal.Appts(sBackID).IsAllDay)
        Assert.True(ApiServer.Cal.Appts(sBackID).IsDeleted)
    End Sub

    <Fact>
    Public Sub RepeatSeries_UndoKeepsTheFirstAndDeleteRemovesAll()
        Dim pattern As FormModels.CalRepeatPattern = FourMondays(40)
        Dim dMonday As Date = pattern.StartDate
        Dim sApptID As String = fx.NewAppt(dMonday.AddHours(8), "Standup")

        ' Standups looks 100 days ahead of the Monday, which covers all four weekly dates of the
        ' series.
        Dim sRepeatID As String = AddRepeat(sApptID, pattern)
        OnMainForm(Sub(frm) Assert.Equal(0, FrmAccCalMainModApptNet.RepeatApptUndoNet(frm, sRepeatID, False, False)))
        Assert.Equal({dMonday.AddHours(8)}, Standups(dMonday))

        ' The series is added again to the same appointment, which survived the undo.
        sRepeatID = AddRepeat(sApptID, pattern)
        OnMainForm(Sub(frm) Assert.Equal(0, FrmAccCalMainModApptNet.RepeatApptDeleteNet(frm, sRepeatID, False, False)))
        Assert.Empty(Standups(dMonday))
    End Sub

    <Fact>
    Public Sub RepeatSeries_EndByCountCanBeChangedAgain()
        Dim pattern As FormModels.CalRepeatPattern = FourMondays(60)
        Dim dMonday As Date = pattern.StartDate
        Dim sApptID As String = fx.NewAppt(dMonday.AddHours(10), "Review")
        Dim sRepeatID As String = AddRepeat(sApptID, pattern)

        ' Change the End of the Repeats: 6 occurrences, then the same dialog once more.
        OnMainForm(Sub(frm) Assert.Equal(0, FrmAccCalMainModApptNet.RepeatApptEditStopDateNet(frm, sRepeatID, False)),
                   Sub(f)
                       Ctl(Of NumericUpDown)(f, "spinOccurCount").Value = 6
                       Click(f, "cmdOK")
                   End Sub)
        ' The count set in the dialog is stored on the series pattern.
        Assert.Equal(6, ApiServer.Cal.Repeats.Get(sRepeatID).Pattern.OccurCount)
        Dim bShown As Boolean = False
        ' The same dialog must open again for a series already ended by count.
        OnMainForm(Sub(frm) Assert.Equal(0, FrmAccCalMainModApptNet.RepeatApptEditStopDateNet(frm, sRepeatID, False)),
                   Sub(f)
                       bShown = True
                       Click(f, "cmdCancel")
                   End Sub)
        Assert.True(bShown)
    End Sub

    <Fact>
    Public Sub ReminderSnooze_MinutesFromNowOrSameTimeDaysLater()
        Dim sApptID As String = fx.NewAppt(Date.Today.AddDays(2).AddHours(9), "Call back")
        ' The reminder ID is a braced GUID.
        Dim sReminderID As String = Guid.NewGuid().ToString("B")
        ApiServer.Cal.Appts(sApptID).ReminderList.Add(New DorvaZa.CalEdit.CalReminderItem With {
            .ReminderID = sReminderID, .OwnerUid = ApiCredentials.gApiUid, .AlarmDate = Date.Today.AddHours(8)})
        ' The alarm is read again on each call, so it reflects every snooze.
        Dim alarm = Function() ApiServer.Cal.Appts(sApptID).ReminderList.Single().AlarmDate

        Dim dNow As Date = Date.Now
        ' Now is cut to the whole minute, and a minute of slack is allowed. For example, 14:37:50
        ' gives 14:37, so a 10-minute snooze must land from 14:47 to 14:48.
        Dim dMinute As Date = dNow.Date.AddHours(dNow.Hour).AddMinutes(dNow.Minute)
        Assert.Equal(0, Snooze(sReminderID, True, 10, 0))
        Assert.InRange(alarm(), dMinute.AddMinutes(10), dMinute.AddMinutes(11))
        ' Two days and no minutes keep the time of day and move the date.
        Assert.Equal(0, Snooze(sReminderID, True, 0, 2))
        Assert.InRange(alarm(), dMinute.AddDays(2), dMinute.AddDays(2).AddMinutes(1))
        ' No positive amount is refused before any call: the alarm stays.
        Dim dBefore As Date = alarm()
        ' A snooze of zero minutes and zero days returns -554.
        Assert.Equal(-554, Snooze(sReminderID, True, 0, 0))
        Assert.Equal(dBefore, alarm())
    End Sub

    <Fact>
    Public Sub ReminderWindow_ShowsAnItemTomorrowAsTomorrow()
        ' The alarm of tomorrow's 9 o'clock appointment rang today: the window tells when it is due.
        Dim sApptID As String = fx.NewAppt(Date.Today.AddDays(1).AddHours(9), "Dentist")
        Dim sReminderID As String = Guid.NewGuid().ToString("B")
        ApiServer.Cal.Appts(sApptID).ReminderList.Add(New DorvaZa.CalEdit.CalReminderItem With {
            .ReminderID = sReminderID, .OwnerUid = ApiCredentials.gApiUid, .AlarmDate = Date.Today})
        OnMainForm(
            Sub(frm)
                ' The window is made for the logged-in user, with no sound.
                Dim reminders As New frmReminders2(ApiCredentials.gApiUid, AccReminderServer.ReminderSoundMode_Enum.None, "")
                Try
                    ' The private show routine must return 0, read as an Integer.
                    Assert.Equal(0, CInt(CallPrivate(reminders, "myShowUserRemindersApi", True)))
                    Dim grid = Member(Of QUAVABEX.CYVEVEXControls.cyvevexListView)(reminders, "gridList")
                    ' Exactly one row must hold this reminder's key.
                    Dim iRow As Integer = Enumerable.Range(0, grid.RowCount).Single(Function(i) grid.ItemKey(i) = sReminderID)
                    ' Any column of that row may carry the word.
                    Assert.Contains("Tomorrow", Enumerable.Range(0, grid.ColumnCount).Select(Function(c) grid.ItemText(iRow, c)))
                Finally
                    ' The window is closed in the Finally, so a failed assertion still does not
                    ' leave it open.
                    reminders.CloseForm()
                End Try
            End Sub)
    End Sub

    ' ---- helpers ----

    Private Shared Function NewCat(ByVal sName As String) As String
        ' The category goes straight into the store. Add returns the new ID, which is kept on the
        ' item.
        Dim cat As New DorvaZa.CalCat.CalCatEditItem With {.OwnerUid = ApiCredentials.gApiUid, .CatName = sName}
        cat.CalCatID = ApiServer.Cal.Cats.Add(cat)
        Return cat.CalCatID
    End Function

    ''' <summary>A weekly repeat on Mondays, four times, from the first Monday iDaysAhead or later.</summary>
    Private Shared Function FourMondays(ByVal iDaysAhead As Integer) As FormModels.CalRepeatPattern
        Dim dMonday As Date = Date.Today.AddDays(iDaysAhead)
        ' This steps forward at most six days. For example, if the day 40 ahead is a Wednesday,
        ' the Monday is 5 days later.
        While dMonday.DayOfWeek <> DayOfWeek.Monday
            dMonday = dMonday.AddDays(1)
        End While
        Dim pattern As New FormModels.CalRepeatPattern With {.StartDate = dMonday, .Interval = 1, .OnMonday = True, .OccurCount = 4}
        pattern.SetFrequency_Weekly()
        ' The stop date is set to its maximum, so the occurrence count of four is what ends the
        ' series.
        pattern.StopDate = pattern.StopDateMax()
        Return pattern
    End Function

    Private Shared Function AddRepeat(ByVal sApptID As String, ByVal pattern As DorvaZa.CalRepeat.RepeatPattern) As String
        ' The request is built through Req, then given the appointment and the pattern.
        Dim r = Req(Of DorvaZa.CalRepeat.AddRequest)()
        r.ApptID = sApptID : r.Pattern = pattern
        Dim api As New OaApiClient.CalRepeat.Add(ApiHttpClient.gApiHttpClient)
        ' DoAction returns 0 on success, and the new series ID is then read from ResultObject.
        Assert.Equal(0, api.DoAction(r))
        Return api.ResultObject.RepeatID
    End Function

    Private Shared Function Standups(ByVal dFrom As Date) As List(Of Date)
        ' This lists the start of each Standup occurrence over the 100 days from dFrom.
        Return ApiServer.Cal.Occurring(Function(a) a.Subject = "Standup", dFrom, dFrom.AddDays(100), False, Nothing).Select(Function(o) o.st).ToList()
    End Function

    ''' <summary>
    ''' The snooze the main form runs when the reminder window asks for one.
    ''' </summary>
    Private Shared Function Snooze(ByVal sReminderID As String, ByVal bAppt As Boolean, ByVal iMinutes As Integer, ByVal iDays As Integer) As Integer
        Dim iRet As Integer
        OnMainForm(
            Sub(frm)
                ' bAppt and Not bAppt mark the reminder as an appointment or a task. The minutes
                ' and days are the snooze amounts.
                Dim e As New ReminderItemEventArgs(sReminderID, Nothing, bAppt, False, Not bAppt, Date.Today, iMinutes, iDays, 0, 0)
                ' The handler name is picked by the item kind. Its result is returned as an
                ' Integer.
                iRet = CInt(CallPrivate(frm, If(bAppt, "myReminderSnoozeAppt", "myReminderSnoozeTask"), e))
            End Sub)
        Return iRet
    End Function
End Class
