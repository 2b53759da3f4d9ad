''' <summary>
''' The calendar's edit jobs that open dialogs: each through the main form's menu or link handler
''' with its dialogs answered as a user would, checked in the stand-in's store or in what the
''' program then shows.
''' </summary>
<Collection("StandIn")>
Public Class CalendarEditJobTests
    ''' <summary>
    ''' The fixture comes from the shared collection. LoggedIn is called once per test instance and
    ''' its result is kept.
    ''' </summary>
    Private ReadOnly fx As StandInFixture

    Public Sub New(fixture As StandInFixture)
        fx = fixture.LoggedIn()
    End Sub

    <Fact>
    Public Sub MoveMenu_MovesAppointmentToTheDayChosenKeepingItsTime()
        ' Each test in this class uses its own day, 50 to 56 days ahead, so items created through
        ' the shared store cannot match another test's lookups.
        Dim sApptID As String = fx.NewAppt(Date.Today.AddDays(50).AddHours(10), "Site visit")
        ' Move to Another Day..., then Tomorrow and OK in the day dialog.
        OnMainForm(Sub(frm) Assert.Equal(0, FrmAccCalMainModApptNet.MoveApptNet(frm, sApptID, False)),
                   Sub(f)
                       Click(f, "cmdTomorrow")
                       Click(f, "cmdOK")
                   End Sub)
        Dim appt = ApiServer.Cal.Appts(sApptID)
        ' The date comes from the dialog and the time from the item: 10:00 to 11:00 on the
        ' original day becomes 10:00 to 11:00 tomorrow.
        Assert.Equal(Date.Today.AddDays(1).AddHours(10), appt.StartDate)
        Assert.Equal(Date.Today.AddDays(1).AddHours(11), appt.EndDate)
    End Sub

    <Fact>
    Public Sub ConvertTaskMenu_MakesAnAppointmentAtNineOnTheShownDay()
        Dim sTaskID As String = NewTask(Date.Today.AddDays(51), "Renew lease")
        Dim sApptID As String = Nothing, dShown As Date
        ' Convert to Appointment, answered Yes.
        OnMainForm(Sub(frm)
                       ' The shown date is read inside the callback, while the main form exists.
                       ' Adding nine hours to it gives the expected 9:00 start.
                       dShown = frm.calTrio.FocusDate.Date
                       Assert.Equal(0, FrmAccCalMainModTaskNet2.MoveTaskToAppt(frm, sTaskID, frm.calTrio.FocusDate.AddHours(9), False, False, sApptID))
                   End Sub)
        Dim appt = ApiServer.Cal.Appts(sApptID)
        Assert.Equal("Renew lease", appt.Subject)
        Assert.False(appt.IsAllDay)
        Assert.Equal(dShown.AddHours(9), appt.StartDate)
        ' The converted task is flagged deleted but stays in the store, so it can still be looked
        ' up by its ID.
        Assert.True(ApiServer.Cal.Tasks(sTaskID).IsDeleted)
    End Sub

    <Fact>
    Public Sub ReassignMenu_MovesAppointmentToTheUserChosen()
        Dim sApptID As String = fx.NewAppt(Date.Today.AddDays(52).AddHours(14), "Vendor demo")
        ' Assign to Another User..., Bob picked in the dialog, Save.
        OnMainForm(Sub(frm) Assert.Equal(0, FrmAccCalMainModApptNet.ReassignApptNet(frm, sApptID)),
                   Sub(f)
                       Dim cbo = DirectCast(f.Controls.Find("cboAssignTo", True).Single(), ComboBox)
                       ' Single fails the test if Bob is missing from the combo or listed twice.
                       cbo.SelectedItem = cbo.Items.Cast(Of AccListBoxItem)().Single(Function(i) i.ItemKey = fx.BobUid)
                       Click(f, "cmdSave")
                   End Sub)
        Dim appt = ApiServer.Cal.Appts(sApptID)
        Assert.Equal(fx.BobUid, appt.AssignedToUid)
        ' AssignedByUid becomes the logged-in user.
        Assert.Equal(ApiCredentials.gApiUid, appt.AssignedByUid)
        ' Exactly one item with this subject shows the appointment was reassigned, not copied.
        Assert.Single(ApiServer.Cal.Appts.Values, Function(a) a.Subject = "Vendor demo")
    End Sub

    <Fact>
    Public Sub Search_FindsByTextAndDeletesTheCheckedItems()
        Dim dDay As Date = Date.Today.AddDays(53)
        Dim sApptID As String = fx.NewAppt(dDay.AddHours(9), "Quarterly audit")
        Dim sTaskID As String = NewTask(dDay, "Prepare audit files")
        Dim sOtherID As String = fx.NewAppt(dDay.AddHours(12), "Lunch")
        ' Search..., "audit" on that day; Check All, Delete and Yes in the results.
        OnMainForm(Sub(frm)
                       ' The last search options are narrowed to dDay alone. The options dialog
                       ' then supplies the text.
                       frm.LastCalSearchOptions = New FormModels.CalSearchOptions With {.StartDate = dDay, .TotalDays = 1}
                       FrmAccCalMainModSearch.SearchCal(frm)
                   End Sub,
                   Sub(f)
                       ' The same handler answers both dialogs in turn: first the search options,
                       ' then the results list.
                       If TypeOf f Is CalSearchOptionsForm Then
                           f.Controls.Find("txtSearch", True).Single().Text = "audit"
                           Click(f, "cmdSave")
                       Else
                           Click(f, "cmdSelectAll")
                           Click(f, "cmdDeleteAll")
                       End If
                   End Sub)
        Assert.True(ApiServer.Cal.Appts(sApptID).IsDeleted)
        Assert.True(ApiServer.Cal.Tasks(sTaskID).IsDeleted)
        ' Lunch is on the same day but does not contain "audit", so it must survive the delete.
        Assert.False(ApiServer.Cal.Appts(sOtherID).IsDeleted)
    End Sub

    <Fact>
    Public Sub CategoryLinks_AddEditAndSelectACategory()
        Dim sCatID As String = Nothing
        OnMainForm(Sub(frm)
                       ' The category panel's links: new, edit, then select it as the filter.
                       CatLink(frm, "calcatnew", "")
                       ' The new ID is known only from the store, so it is found by the name the
                       ' first dialog saved.
                       sCatID = ApiServer.Cal.Cats.Values.Single(Function(c) c.CatName = "Board").CalCatID
                       CatLink(frm, "calcatedit", sCatID)
                       CatLink(frm, "calcatselect", sCatID)
                       ' Selecting the category makes it the filter at the default show index.
                       Assert.Equal(sCatID, frm.msShowCatID(frm.DefaultShowIndex))
                   End Sub,
                   Sub(f)
                       ' The new-category dialog gets "Board" and the edit dialog gets "Board
                       ' meetings". The final name therefore proves the edit was saved under the
                       ' same ID.
                       f.Controls.Find("txtName", True).Single().Text = If(TypeOf f Is CalNewCatForm, "Board", "Board meetings")
                       Click(f, "cmdSave")
                   End Sub)
        Assert.Equal("Board meetings", ApiServer.Cal.Cats(sCatID).CatName)
        Assert.Equal(ApiCredentials.gApiUid, ApiServer.Cal.Cats(sCatID).OwnerUid)
    End Sub

    <Fact>
    Public Sub DayColorLinks_NewKeyIsSetOnTheDay()
        Dim dDay As Date = Date.Today.AddDays(54)
        OnMainForm(Sub(frm)
                       ' The colour key panel's "new" link, then a day's colour link.
                       CallPrivate(frm, "rbWebColorKey_ExecuteCommand2", Nothing, New ExecuteCommand2EventArgs("daycolorkeynew", "", "", "", False, 0, 0))
                       CallPrivate(frm, "rbWebDayWeek_ExecuteCommand2", Nothing, New ExecuteCommand2EventArgs("actdaycolorsedit", "", "", dDay.ToString("yyyyMMdd"), False, 0, 0))
                   End Sub,
                   Sub(f)
                       ' The key dialog names the colour. The day dialog then picks that key by
                       ' its ID, which exists only after the key dialog's Save.
                       If TypeOf f Is frmDayColorEditApi Then
                           f.Controls.Find("txtColorName", True).Single().Text = "Payday"
                       Else
                           ' The key clicked in the dialog's own key panel.
                           Dim sKey As String = ApiServer.Cal.Colors.Values.Single(Function(k) k.ColorName = "Payday").ColorID
                           CallPrivate(f, "rbWebColorKey_ExecuteCommand", Nothing, New ExecuteCommandEventArgs("daycolorkeyselect", sKey, "", ""))
                       End If
                       Click(f, "cmdSave")
                   End Sub)
        Dim key = ApiServer.Cal.Colors.Values.Single(Function(k) k.ColorName = "Payday")
        Assert.Equal(ApiCredentials.gApiUid, key.OwnerUid)
        ' The key must be set on exactly one date, dDay.
        Assert.Equal({dDay}, ApiServer.Cal.ColorDates.Where(Function(l) l.ColorID = key.ColorID).Select(Function(l) l.ColorDate))
    End Sub

    <Fact>
    Public Sub DayColorLinks_MonthlyRepeatFromThe31stKeepsThe31st()
        ' A day's colour repeated every month until two months on, from a 31st before a 30-day month.
        Dim dDay As Date = New Date(Date.Today.Year + 1, 3, 31)
        ' The key is added straight to the store, and Add returns the ID it is given.
        Dim key As New DorvaZa.CalDayColor.DayColorItem With {.OwnerUid = ApiCredentials.gApiUid, .ColorName = "Rent", .ColorBack = &HFF, .ColorFore = 0}
        key.ColorID = ApiServer.Cal.Colors.Add(key)
        OnMainForm(Sub(frm)
                       CallPrivate(frm, "rbWebDayWeek_ExecuteCommand2", Nothing, New ExecuteCommand2EventArgs("actdaycolorsedit", "", "", dDay.ToString("yyyyMMdd"), False, 0, 0))
                   End Sub,
                   Sub(f)
                       CallPrivate(f, "rbWebColorKey_ExecuteCommand", Nothing, New ExecuteCommandEventArgs("daycolorkeyselect", key.ColorID, "", ""))
                       ' The repeat choice at index 1, a stop date two months on and the
                       ' optRepeat2 option are set before Save.
                       Ctl(Of ComboBox)(f, "cboRepeat").SelectedIndex = 1
                       Ctl(Of rbCalendar4)(f, "calDate").FocusDate = dDay.AddMonths(2)
                       Ctl(Of RadioButton)(f, "optRepeat2").Checked = True
                       Click(f, "cmdSave")
                   End Sub)
        ' The expected dates come from AddMonths. From 31 March that gives 30 April, then 31 May
        ' rather than 30 May. So the short month must not pull later repeats down to the 30th.
        Assert.Equal({dDay, dDay.AddMonths(1), dDay.AddMonths(2)},
                     ApiServer.Cal.ColorDates.Where(Function(l) l.ColorID = key.ColorID).Select(Function(l) l.ColorDate).OrderBy(Function(d) d))
    End Sub

    <Fact>
    Public Sub PrintWizard_CreatesANewFormat()
        ' File > Print Wizard > Days: Create New, named in the format dialog, then Cancel the wizard.
        OnMainForm(Sub(frm)
                       ' PrintDays gets the logged-in user, the shown date, and the default show's
                       ' user and category. 0 means success.
                       Dim wizard As New AccPrintCalWizard20
                       Assert.Equal(0, wizard.PrintDays(frm, ApiCredentials.gApiUid, frm.calTrio.FocusDate, frm.DefaultShowUid,
                                                        frm.msShowCatID(frm.DefaultShowIndex), False, False))
                   End Sub,
                   Sub(f)
                       If TypeOf f Is frmPrintDefCal20 Then
                           ' The first combo takes the category name "Mine". The dialog's only
                           ' text box takes the format name.
                           f.Controls.OfType(Of ComboBox)().First().Text = "Mine"
                           f.Controls.OfType(Of TextBox)().Single().Text = "Agenda"
                           f.AcceptButton.PerformClick()
                       Else
                           Click(f, "cmdNewFormat")
                           Click(f, "cmdCancel")
                       End If
                   End Sub)
        Dim formats As New PrintDefCalFormats
        ' Formats are read back from the store. GetFormats returns 0 on success.
        Assert.Equal(0, formats.GetFormats())
        Dim def = formats.Formats.Single(Function(d) d.FormatName = "Agenda")
        Assert.Equal("Mine", def.CategoryName)
        Assert.Equal(ApiCredentials.gApiUid, def.OwnerUid)
    End Sub

    <Fact>
    Public Sub CopyTaskMenu_PutsTheTaskOnTheClipboard()
        Dim sTaskID As String = NewTask(Date.Today.AddDays(55), "Order toner")
        Dim sText As String = Nothing
        OnMainForm(Sub(frm)
                       ' The clipboard is filled first, so text left over from before would show
                       ' that the copy did not replace it.
                       Clipboard.SetText("before")
                       Assert.Equal(0, FrmAccCalMainModTaskNet.CopyTaskToClipboardNet(frm, sTaskID))
                       sText = Clipboard.GetText()
                   End Sub)
        Assert.Contains("Order toner", sText)
        Assert.DoesNotContain("before", sText)
    End Sub

    <Fact>
    Public Sub ContactDroppedOnADay_NewTaskForTheContact()
        Dim sContact As String = fx.NewContact("Erin", "Evans")
        Dim dDay As Date = Date.Today.AddDays(56)
        ' A phone-book contact dropped on the day: New Task, a subject, OK.
        OnMainForm(Sub(frm) Assert.Equal(0, FrmAccCalMainModDragDrop.DropOnDate(frm, "actlookup", sContact, "", "", "", dDay, False)),
                   Sub(f)
                       If TypeOf f Is frmNewEvent Then
                           ' The button is found by its caption. The ampersand in it marks the
                           ' access key.
                           f.Controls.OfType(Of Button)().Single(Function(b) b.Text = "New &Task").PerformClick()
                       Else
                           f.Controls.Find("txtSubject", True).Single().Text = "Call Erin"
                           Click(f, "cmdOK")
                       End If
                   End Sub)
        Dim task = ApiServer.Cal.Tasks.Values.Single(Function(t) t.Subject = "Call Erin")
        Assert.Equal(dDay, task.StartDate)
        ' The dropped contact must be the task's only linked contact.
        Assert.Equal(sContact, task.ContactList.Single().EntryID)
    End Sub

    ' ---- helpers ----

    Private Shared Function NewTask(ByVal dDay As Date, ByVal sSubject As String) As String
        Dim sError As String = ""
        ' GetNewTask returns Nothing on failure and fills sError, which becomes the assertion
        ' message.
        Dim task = ApiCalEditTaskNew.GetNewTask(dDay, ApiCredentials.gApiUid, sSubject, "", Nothing, sError)
        Assert.True(task IsNot Nothing, sError)
        Return ApiCalEditTaskNew.SaveNewTask(task, sError).TaskID
    End Function

    ''' <summary>
    ''' A link in one of the category panel's pages, as its browser reports it to the main form.
    ''' </summary>
    Private Shared Sub CatLink(ByVal frm As frmAccCalMain, ByVal sCommand As String, ByVal sID As String)
        ' The command and the item ID go in the first two arguments, as the category panel's
        ' browser would send them.
        CallPrivate(frm, "rbWebCat_ExecuteCommand2", Nothing, New ExecuteCommand2EventArgs(sCommand, sID, "", "", False, 0, 0))
    End Sub
End Class
