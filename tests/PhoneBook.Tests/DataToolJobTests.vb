Imports QUAVABEX

''' <summary>
''' The phone book's data and tool jobs, each through the module or form its menu, button or link
''' calls, on the main window and contacts the test makes, against the stand-in.
''' </summary>
<Collection("StandIn")>
Public Class DataToolJobTests

    ''' <summary>
    ''' The fixture parameter only places the class in the shared xUnit collection. Nothing in the
    ''' class reads it.
    ''' </summary>
    Public Sub New(fixture As StandInFixture)
    End Sub

    ''' <summary>My Data Sheet saves the value typed into a field of the contact's sheet.</summary>
    <Fact>
    Public Sub DataSheetSavesTheTypedValue()
        Dim sEid As String = NewContact("Dana", "Datasheet")
        ' A GUID in "N" format (32 hex digits) keeps the field name unique across runs, so the
        ' label search below finds only this field.
        Dim sName As String = "Sheet " & Guid.NewGuid().ToString("N")
        Dim sField As String = NewCustomField(sName)
        Using frm = MainForm(sEid),
              sheet As New DialogAnswer(Of frmDataSheetEditApi)(
                  Sub(f)
                      ' Labels and values live inside RbDataSheet1 as numbered pairs, txtLabelN
                      ' and txtValueN.
                      Dim values = Ctl(Of Control)(f, "RbDataSheet1")
                      ' Only indexes 0 to 11 are searched, and First throws if none of those
                      ' labels holds the new field's name. That fails the test.
                      Dim i As Integer = Enumerable.Range(0, 12).First(Function(n) Ctl(Of TextBox)(values, "txtLabel" & n).Text = sName)
                      Ctl(Of TextBox)(values, "txtValue" & i).Text = "Blue"
                      Click(f, "cmdSave")
                  End Sub)
            DbMainModContactDataSheetNet.EditContactDataSheet(frm)
        End Using
        ' Single fails on zero or several entries, so the save must write exactly one data sheet
        ' value for this contact.
        Dim item = ApiDataSheet.GetContactDataSheets(sEid, ApiCredentials.gApiUid, False).DataSheets.Single()
        Assert.Equal({sField, "Blue"}, {item.FieldID, item.DataValue})
    End Sub

    ''' <summary>File > Contact Owner > To Unowned, confirmed, leaves the contact without owner.</summary>
    <Fact>
    Public Sub ContactOwnerToUnownedClearsTheOwner()
        Dim sEid As String = NewContact("Otto", "Owner")
        Using frm = MainForm(sEid), messages = AnswerMessages()
            DbMainModOwnerForContact.SetContactOwnerToNoOwner(frm)
        End Using
        ' The owner must afterwards equal this fixed ID exactly. Keeping the original owner fails.
        Assert.Equal("{00000000-0000-0000-0000-000000000100}", ApiContactItem.GetContactNameOnly(sEid, "", False).OwnerUid)
    End Sub

    ''' <summary>File > Contact Owner > Search Result with the same owner on both sides is refused;
    ''' the dialog closed after that changes no owner.</summary>
    <Fact>
    Public Sub ContactOwnerForResultRefusedThenClosedChangesNoOwner()
        Dim sEid As String = NewContact("Olga", "Sameowner")
        ' The owner is read before the dialog runs, so the later check can prove nothing changed.
        Dim sOwner As String = ApiContactItem.GetContactNameOnly(sEid, "", False).OwnerUid
        ' Collects the message texts shown, in order, so the refusal can be checked after the
        ' window closes.
        Dim texts As New List(Of String)
        Using frm = MainForm(sEid), messages = AnswerMessages(texts),
              owner As New DialogAnswer(Of frmSetOwnerForSRNew)(
                  Sub(f)
                      ' Setting optFrom1 and optTo1 together picks the same owner on both sides,
                      ' which is the case that must be refused.
                      Ctl(Of RadioButton)(f, "optFrom1").Checked = True
                      Ctl(Of RadioButton)(f, "optTo1").Checked = True
                      Click(f, "cmdOK")
                  End Sub)
            DbMainModOwnerForSR.SetContactOwnerForCurrentSR(frm)
        End Using
        ' Only the start of the first message is checked.
        Assert.StartsWith("You must select different values", texts(0))
        ' Refusing and then closing must leave the owner exactly as read before.
        Assert.Equal(sOwner, ApiContactItem.GetContactNameOnly(sEid, "", False).OwnerUid)
    End Sub

    ''' <summary>Search Result from 'No Owner' to another user leaves a contact with an owner;
    ''' from 'Me' it changes.</summary>
    <Fact>
    Public Sub ContactOwnerForResultChangesOnlyTheOwnerRemoved()
        Dim sEid As String = NewContact("Omar", "Owned")
        Dim sOwner As String = ApiContactItem.GetContactNameOnly(sEid, "", False).OwnerUid
        ' Written inside the dialog callback and read after the Using block, so it is declared
        ' outside the loop and the lambda.
        Dim sOther As String = ""
        ' The order matters. The optFrom1 pass is expected to keep sOwner, so it must run before
        ' the optFrom0 pass moves the owner to sOther.
        For Each sFrom As String In {"optFrom1", "optFrom0"}
            Using frm = MainForm(sEid), messages = AnswerMessages(New List(Of String)),
                  owner As New DialogAnswer(Of frmSetOwnerForSRNew)(
                      Sub(f)
                          Ctl(Of RadioButton)(f, sFrom).Checked = True
                          Dim lst = Ctl(Of ListBox)(f, "lstTo")
                          ' Takes the first listed user whose key differs from the original owner.
                          ' First throws if no such user is listed.
                          lst.SelectedItem = lst.Items.Cast(Of AccListBoxItem)().First(Function(x) x.ItemKey <> sOwner)
                          sOther = DirectCast(lst.SelectedItem, AccListBoxItem).ItemKey
                          Ctl(Of RadioButton)(f, "optTo2").Checked = True
                          Click(f, "cmdOK")
                      End Sub)
                DbMainModOwnerForSR.SetContactOwnerForCurrentSR(frm)
            End Using
            ' Trace: in the first pass (optFrom1) the owner stays sOwner. In the second (optFrom0)
            ' it becomes sOther, the user picked in that pass.
            Assert.Equal(If(sFrom = "optFrom1", sOwner, sOther), ApiContactItem.GetContactNameOnly(sEid, "", False).OwnerUid)
        Next
    End Sub

    ''' <summary>RESULTS > Group Change > Email Domain, for the current search result, changes
    ''' the domain of the contacts in it and of no other.</summary>
    <Fact>
    Public Sub GroupChangeEmailDomainChangesTheContactsOfTheResult()
        ' A fresh domain makes sure only the two contacts made here carry it.
        Dim sOld As String = Guid.NewGuid().ToString("N") & ".example"
        Dim sIn As String = NewContact("Gil", "Groupmail", sEmail:="gil@" & sOld)
        ' sOut shares the old domain but is left out of the main window's result. It is the
        ' contact that must not change.
        Dim sOut As String = NewContact("Gus", "Groupmail", sEmail:="gus@" & sOld)
        Using frm = MainForm(sIn),
              change As New DialogAnswer(Of frmGroupChangeEmailApi)(
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtFrom").Text = sOld
                      Ctl(Of TextBox)(f, "txtTo").Text = "new.example"
                      ' cmdCurrentSR limits the change to the current search result, which holds
                      ' only sIn.
                      Click(f, "cmdCurrentSR")
                  End Sub),
              messages = AnswerMessages(New List(Of String))
            DbMainModGroupChangeApi.GroupEmailDomainChangeApi(frm)
        End Using
        Assert.Equal("gil@new.example", ApiContactItem.GetContactEmails(sIn).Emails.Single().Address)
        ' The untouched address proves the change stayed inside the result, not every contact with
        ' the domain.
        Assert.Equal("gus@" & sOld, ApiContactItem.GetContactEmails(sOut).Emails.Single().Address)
    End Sub

    ''' <summary>RESULTS > Group Change > Clear/Set Custom Field sets the chosen field of every
    ''' contact in the search result.</summary>
    <Fact>
    Public Sub GroupSetCustomFieldSetsItOnEveryContact()
        Dim sName As String = "Group " & Guid.NewGuid().ToString("N")
        Dim sField As String = NewCustomField(sName)
        Dim sEids = {NewContact("Cal", "Customset"), NewContact("Cy", "Customset")}
        Using frm = MainForm(sEids),
              fields As New DialogAnswer(Of frmClearFieldData)(
                  Sub(f)
                      Dim lst = Ctl(Of ListBox)(f, "lstFields")
                      ' Single fails if no field, or more than one, shows this name. The GUID in
                      ' the name keeps it to one.
                      lst.SelectedItem = lst.Items.Cast(Of Object)().Single(Function(x) x.ToString() = sName)
                      Ctl(Of RadioButton)(f, "optClear1").Checked = True
                      Ctl(Of TextBox)(f, "txtSet").Text = "Gold"
                      Click(f, "cmdOK")
                  End Sub),
              messages = AnswerMessages(New List(Of String))
            DbMainModCustomFields.myGroupChangeCustomFields(frm)
        End Using
        For Each sEid In sEids
            ' Each contact must hold "Gold" in exactly the new field. Single also fails if the
            ' field appears twice on a contact.
            Assert.Equal("Gold", ApiContactItem.GetContactCustoms(sEid).Customs.Single(Function(c) c.FieldID = sField).TypedValue)
        Next
    End Sub

    ''' <summary>RESULTS > Group Delete, confirmed twice, deletes every contact of the search
    ''' result and empties it.</summary>
    <Fact>
    Public Sub GroupDeleteDeletesEveryContactOfTheResult()
        Dim sEids = {NewContact("Del", "Groupdelete"), NewContact("Dot", "Groupdelete")}
        Using frm = MainForm(sEids), messages = AnswerMessages(New List(Of String))
            DbMainModGroupDeleteApi.GroupDelete(frm)
            ' Checked while the window is still open: the result must be empty, not just the
            ' contacts deleted.
            Assert.Equal(0, frm.SRDisplay.ContactCount())
        End Using
        ' Each contact is still readable after deletion and must report AlreadyDeleted.
        Assert.All(sEids, Sub(sEid) Assert.True(ApiContactItem.GetContactNameOnly(sEid, "", False).AlreadyDeleted))
    End Sub

    ''' <summary>TOOLS > Merge 2 Contacts keeps the chosen contact with the other's e-mail, deletes
    ''' the other and takes it out of the search result.</summary>
    <Fact>
    Public Sub MergeTwoContactsKeepsTheChosenOne()
        Dim sKeep As String = NewContact("Ann", "Mergetwo")
        ' Only the contact to be removed has an e-mail, so finding it on sKeep afterwards shows
        ' the merge carried it over.
        Dim sGone As String = NewContact("Bea", "Mergetwo", sEmail:="bea@merge.example")
        Using frm = MainForm(sKeep, sGone),
              merge As New DialogAnswer(Of MergeTwoContactsForm)(Sub(f) Click(f, "cmdKeep1")),
              messages = AnswerMessages()
            ' Both contacts are checked so the merge has the pair to work on.
            frm.SRDisplay.SetAllChecked()
            DbMainModDupMergeNet.MergeTwoContactsNet(frm)
            ' The result must hold sKeep alone, so the merged-away contact leaves the list at
            ' once.
            Assert.Equal({sKeep}, frm.SRDisplay.CurrentSearchResult.GetEntryIDListCollection().ToArray())
        End Using
        Assert.True(ApiContactItem.GetContactNameOnly(sGone, "", False).AlreadyDeleted)
        Assert.Equal("bea@merge.example", ApiContactItem.GetContactEmails(sKeep).Emails.Single().Address)
    End Sub

    ''' <summary>File > Print Wizard > Search Result writes the contacts of the result into the
    ''' print file that goes to the printer.</summary>
    <Fact>
    Public Sub PrintSearchResultWritesItsContacts()
        Dim sEid As String = NewContact("Pia", "Printreport")
        ' Trace: margins plus the print area fill the page exactly, 0.5 + 7.5 + 0.5 = 8.5 wide and
        ' 0.5 + 10 + 0.5 = 11 high. The GUID keeps the format name new.
        Dim fmt As New PrintDefPBFormat With {.CategoryName = "Tests", .FormatName = "Page " & Guid.NewGuid().ToString("N"),
            .PageWidth = 8.5F, .PageHeight = 11.0F, .PrintWidth = 7.5F, .PrintHeight = 10.0F, .PrintLeftMargin = 0.5F, .PrintTopMargin = 0.5F}
        Assert.Equal(0, fmt.SaveAsNew())
        ' Removing any earlier print file means text found below can only come from this run.
        ' File.Delete does not throw when the file is absent.
        IO.File.Delete(AccPrintPBFile.oaPrnFile())
        Using frm = MainForm(sEid), wizard As New DialogAnswer(Of frmPrintWizard20)(Sub(f) Click(f, "cmdFinish"))
            DbMainModPrint.myPrintSR(frm)
            ' The file is read while the window is still open.
            Assert.Contains("Printreport", IO.File.ReadAllText(AccPrintPBFile.oaPrnFile()))
        End Using
    End Sub

    ''' <summary>Printing a contact's review text with two copies writes the text on each
    ''' copy's page.</summary>
    <Fact>
    Public Sub PrintTextRepeatsTheTextOnEachCopy()
        ' A random temp name keeps runs from reading each other's output.
        Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Try
            ' The last argument asks for two copies. A nonzero return fails before the file is
            ' read.
            Assert.Equal(0, AccPrintText.PrintText("Rita Review", 0, sFile, 2))
            Dim sText As String = IO.File.ReadAllText(sFile)
            ' n occurrences split the text into n + 1 pieces. Trace: "a Rita Review b Rita Review
            ' c" gives 3 pieces, so 3 - 1 = 2 copies.
            Assert.Equal(2, sText.Split({"Rita Review"}, StringSplitOptions.None).Length - 1)
        Finally
            ' The temp file is removed even when an assertion above fails.
            IO.File.Delete(sFile)
        End Try
    End Sub

    ''' <summary>TOOLS > ZIP Lookup by city and state shows the ZIP code with its county.</summary>
    <Fact>
    Public Sub ZipLookupShowsTheZipOfTheCity()
        ' Set inside the callback before btnClose, because the result box can't be read once the
        ' dialog has closed.
        Dim sShown As String = Nothing
        Using frm = MainForm(),
              lookup As New DialogAnswer(Of frmZipLookupNet)(
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtCity").Text = "Hoboken"
                      Ctl(Of TextBox)(f, "txtState").Text = "NJ"
                      Click(f, "btnByCity")
                      sShown = Ctl(Of TextBox)(f, "txtResult").Text
                      Click(f, "btnClose")
                  End Sub)
            DbMainModZipcode.ZipcodeUtility(frm)
        End Using
        ' The whole line is matched, including the two spaces before the bracketed part.
        Assert.Equal("Hoboken, NJ 07030 - Hudson County  [Preferred] Standard", sShown)
    End Sub

    ''' <summary>TOOLS > Add Missing Zip fills in the ZIP code of a search result contact's address.</summary>
    <Fact>
    Public Sub AddMissingZipFillsTheAddress()
        ' An empty ZIP leaves the address without one, so any ZIP found later was filled in by the
        ' tool.
        Dim sEid As String = NewContact("Zoe", "Zipmissing", sCity:="Hoboken", sState:="NJ", sZip:="")
        Using frm = MainForm(sEid),
              find As New DialogAnswer(Of frmFindZipcodesNet)(Sub(f) Click(f, "cmdOK")),
              messages = AnswerMessages(New List(Of String))
            DbMainModZipcode.FindZipcodes(frm)
        End Using
        ' Single also requires that the tool fixed the existing address rather than adding
        ' another.
        Assert.Equal("07030", ApiContactItem.GetContactAddresses(sEid).Addresses.Single().Zip)
    End Sub

    ''' <summary>CONTACT > Map-Street hands the map link of the contact's address to the desktop.</summary>
    <Fact>
    Public Sub MapStreetOpensTheMapOfTheAddress()
        Dim sEid As String = NewContact("Max", "Mapstreet", sCity:="Boston", sState:="MA", sZip:="02108")
        Dim opened As String()
        Using frm = MainForm(sEid), pin As New DialogAnswer(Of frmMapAddressPin)(Sub(f) Click(f, "cmdOK"))
            ' OpenedByDesktop returns every target handed to the desktop while the lambda runs.
            opened = OpenedByDesktop(Sub() DbMainModWeb.myWebMap(frm, 0, "", ""))
        End Using
        ' Exactly one target is expected. In it, spaces are encoded as %20 and commas as %2C.
        Assert.Equal({"https://www.openstreetmap.org/search?query=1%20Test%20St%2C%20Boston%2C%20MA%2C%2002108"}, opened)
    End Sub

    ''' <summary>CONTACT > New Calendar Item, Task, saves a task linked to the contact.</summary>
    <Fact>
    Public Sub NewCalendarTaskIsLinkedToTheContact()
        Dim sEid As String = NewContact("Tia", "Calendartask")
        ' A unique subject lets the task be found among every task the server holds.
        Dim sSubject As String = "Call " & Guid.NewGuid().ToString("N")
        Using frm = MainForm(sEid),
              action As New DialogAnswer(Of CalNewActionForm)(Sub(f) Click(f, "btnTask")),
              newTask As New DialogAnswer(Of CalNewTaskForm)(
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtSubject").Text = sSubject
                      Click(f, "cmdOK")
                  End Sub)
            ' The action dialog's btnTask leads into the task dialog, and the call must return 0.
            Assert.Equal(0, DbMainModCalendarNet.NewActionNet(frm))
        End Using
        ' The task is read straight from the server's task store. Single fails on none or
        ' duplicates.
        Dim task = ApiServer.Cal.Tasks.Values.Single(Function(t) t.Subject = sSubject)
        ' The task must be linked to this contact alone.
        Assert.Equal({sEid}, task.ContactList.Select(Function(c) c.EntryID).ToArray())
    End Sub

    ''' <summary>File > Administrator > Search by User, created by the user, in all contacts,
    ''' puts the contacts the user made in the search result.</summary>
    <Fact>
    Public Sub AdminSearchByCreatorFindsTheUsersContacts()
        Dim sEid As String = NewContact("Ada", "Adminsearch")
        Using frm = MainForm(),
              search As New DialogAnswer(Of frmSearchByUserNet)(
                  Sub(f)
                      Dim lst = Ctl(Of ListBox)(f, "lstUsers")
                      ' The current user is chosen by ItemKey, not by display text.
                      lst.SelectedItem = lst.Items.Cast(Of AccListBoxItem)().Single(Function(x) x.ItemKey = ApiCredentials.gApiUid)
                      Ctl(Of RadioButton)(f, "optUser1").Checked = True
                      Ctl(Of CheckBox)(f, "chkAllContacts").Checked = True
                      Click(f, "cmdSearch")
                  End Sub)
            DbmainModAdmin.AdminSearchByUser(frm)
            ' EntryIDIndex returns -1 when the contact is absent. Other contacts the same user
            ' made may also appear.
            Assert.NotEqual(-1, frm.SRDisplay.EntryIDIndex(sEid))
        End Using
    End Sub

    ''' <summary>File > Fields > Custom, Create New, adds the field to the fields the main window
    ''' edits and searches.</summary>
    <Fact>
    Public Sub NewCustomFieldReachesTheMainWindow()
        Dim sName As String = "Field " & Guid.NewGuid().ToString("N")
        Using frm = MainForm(),
              fields As New DialogAnswer(Of CustomFieldsForm)(
                  Sub(f)
                      Click(f, "cmdCreateNew")
                      Click(f, "cmdDone")
                  End Sub),
              field As New DialogAnswer(Of NewCustomFieldForm)(
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtFieldName").Text = sName
                      Click(f, "cmdCreate")
                  End Sub),
              messages = AnswerMessages(),
              edit As New DialogAnswer(Of EditCustomFieldForm)(Sub(f) Click(f, "cmdCancel"))
            DbMainModFieldsNet.FieldsCustomEditNet(frm)
            ' The check uses the main window's field list, not the server, so the new field must
            ' reach the window without a restart.
            Assert.Contains(sName, frm.mContactEditFields.CustomFields.Select(Function(c) c.FieldName))
        End Using
    End Sub

    ''' <summary>File > Fields > Custom, Edit, a new field name with an ampersand is saved as typed.</summary>
    <Fact>
    Public Sub CustomFieldRenamedWithAnAmpersandKeepsTheName()
        Dim sField As String = NewCustomField("Field " & Guid.NewGuid().ToString("N"))
        ' The ampersand sits in the middle of the name, and the name must come back with it
        ' unchanged.
        Dim sName As String = "R&D " & Guid.NewGuid().ToString("N")
        Using frm = MainForm(),
              fields As New DialogAnswer(Of CustomFieldsForm)(
                  Sub(f)
                      ' The grid row is picked by field ID, since several fields may share text.
                      Ctl(Of CYVEVEXControls.cyvevexListView)(f, "rbGrid1").SelectRow(sField)
                      Click(f, "cmdEdit")
                      Click(f, "cmdDone")
                  End Sub),
              edit As New DialogAnswer(Of EditCustomFieldForm)(
                  Sub(f)
                      Click(f, "cmdEditName")
                      Click(f, "cmdSave")
                  End Sub),
              name As New DialogAnswer(Of frmInputBox)(
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtInput").Text = sName
                      Click(f, "cmdOK")
                  End Sub),
              messages = AnswerMessages()
            DbMainModFieldsNet.FieldsCustomEditNet(frm)
        End Using
        ' Read straight from the server, so the stored name itself must match.
        Assert.Equal(sName, ApiServer.Api.Fields.Custom.Get(sField).FieldName)
    End Sub

    ''' <summary>File > Fields > Standard, Edit, a dropdown item deleted and another one added
    ''' again in its place saves the changed list.</summary>
    <Fact>
    Public Sub StandardFieldDropdownWithAnItemRepeatedIsSaved()
        Dim sField As String = DorvaZa.Constants.QuavabexConst.StandardFieldID.Web_Type
        ' oField is the server's field object, which is changed in place and restored in Finally.
        Dim oField = ApiServer.Api.Fields.Standard(sField)
        ' Kept so Finally can put the dropdowns back for later tests that use the same standard
        ' field.
        Dim oldList = oField.Dropdowns
        Try
            Using frm = MainForm(),
                  fields As New DialogAnswer(Of StandardFieldsForm)(
                      Sub(f)
                          Ctl(Of CYVEVEXControls.cyvevexListView)(f, "rbGrid1").SelectRow(sField)
                          Click(f, "cmdEdit")
                          Click(f, "cmdDone")
                      End Sub),
                  edit As New DialogAnswer(Of EditStandardFieldForm)(
                      Sub(f)
                          Ctl(Of TabControl)(f, "TabControl1").SelectedTab = Ctl(Of TabPage)(f, "TabPageDropdown")
                          Dim lst = Ctl(Of ListBox)(f, "lstDropdown")
                          ' FindIndex gives the first item starting with "Other", or -1 if there
                          ' is none.
                          lst.SelectedIndex = lst.Items.Cast(Of Object)().ToList().FindIndex(Function(x) x.ToString().StartsWith("Other"))
                          Click(f, "cmdDDDelete")
                          Click(f, "cmdDDAdd")
                          Click(f, "cmdSave")
                      End Sub),
                  item As New DialogAnswer(Of AddFieldDropdownForm)(
                      Sub(f)
                          Ctl(Of TextBox)(f, "txtValue").Text = "Business"
                          Ctl(Of TextBox)(f, "txtDescription").Text = "Business"
                          Click(f, "cmdSave")
                      End Sub),
                  messages = AnswerMessages()
                DbMainModFieldsNet.FieldsStandardEditNet(frm)
            End Using
            ' Sorting makes the check independent of list order. Trace: "Other" is gone and the
            ' added "Business" sits beside the existing one, leaving Business, Business, Personal.
            Assert.Equal({"Business", "Business", "Personal"}, ApiServer.Api.Fields.Standard(sField).Dropdowns.Select(Function(d) d.ListValue).OrderBy(Function(s) s).ToArray())
        Finally
            oField.Dropdowns = oldList
        End Try
    End Sub

    ''' <summary>File > Administrator > Acc Menu Custom Fields saves the field mapped to a custom
    ''' merge field for the whole account.</summary>
    <Fact>
    Public Sub MergeFieldMappingIsSaved()
        Using frm = MainForm(),
              count As New DialogAnswer(Of frmInputBox)(
                  Sub(f)
                      ' This answer sets the number of merge-field slots. The count of 8 is
                      ' checked below.
                      Ctl(Of TextBox)(f, "txtInput").Text = "8"
                      Click(f, "cmdOK")
                  End Sub),
              mappings As New DialogAnswer(Of frmAccMergeMappings)(
                  Sub(f)
                      Click(f, "cmdNumber")
                      ' Index 1 is the second slot. The assertion at the end reads the same
                      ' position.
                      Ctl(Of ListBox)(f, "lstMapping").SelectedIndex = 1
                      Dim lst = Ctl(Of ListBox)(f, "lstFields")
                      lst.SelectedItem = lst.Items.Cast(Of AccListBoxItem)().Single(Function(x) x.ItemKey = "PNA_Last")
                      Click(f, "cmdChange")
                      Click(f, "cmdOK")
                  End Sub)
            DbmainModAdmin.myAdminCustomFields(frm)
        End Using
        Dim r = Req(Of DorvaZa.ListItems.GetListRequest)()
        r.Key = New DorvaZa.ListItems.ListKey With {.UserID = "{00000000-0000-0000-0000-000000000000}", .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.CustomMergeFields}
        Dim api As New OaApiClient.ListItems.GetList(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(r))
        ' One selection per slot, so the count typed earlier must equal the stored list length.
        Assert.Equal(8, api.ResultObject.Selection.Count)
        ' Slot 1 holds PNA_Last, matching the row chosen in lstMapping.
        Assert.Equal("PNA_Last", api.ResultObject.Selection(1))
    End Sub

    ''' <summary>CRM Options > Return Address, New, saves the return address to the user's list,
    ''' which then lists it by its description.</summary>
    <Fact>
    Public Sub NewReturnAddressIsSaved()
        Dim sDesc As String = "Office " & Guid.NewGuid().ToString("N")
        Using frm = MainForm(),
              list As New DialogAnswer(Of frmRetAddr1Api)(
                  Sub(f)
                      Click(f, "btnNew")
                      ' Checked inside the list dialog after btnNew returns, so the list must
                      ' already show the new description.
                      Assert.Contains(sDesc, Ctl(Of ListBox)(f, "ListBox1").Items.Cast(Of Object).Select(Function(x) x.ToString()))
                      Click(f, "btnClose")
                  End Sub),
              address As New DialogAnswer(Of frmRetAddr2Api)(
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtDesc").Text = sDesc
                      Ctl(Of TextBox)(f, "txtReturnAddress").Text = "1 Main St" & Environment.NewLine & "Boston, MA 02108"
                      Click(f, "btnOK")
                  End Sub)
            DbMainModOptions.myPrefReturnAddressApi(frm)
        End Using
        Dim r = Req(Of DorvaZa.ListItems.GetListRequest)()
        r.Key = New DorvaZa.ListItems.ListKey With {.UserID = ApiCredentials.gApiUid, .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.ReturnAddress}
        Dim api As New OaApiClient.ListItems.GetList(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(r))
        ' Each stored entry is the description, a tab, then the address with its line break kept.
        Assert.Contains(sDesc & vbTab & "1 Main St" & Environment.NewLine & "Boston, MA 02108", api.ResultObject.Selection)
    End Sub

    ''' <summary>TOOLS > History-Searches runs the chosen earlier search again.</summary>
    <Fact>
    Public Sub HistorySearchRunsTheSearchAgain()
        Dim sEid As String = NewContact("Hal", "Historysearch")
        Using frm = MainForm()
            Dim ids As New AccItemIDs
            ids.Add(New AccItemID With {.ItemID = "PNA_Last", .ItemData = "Historysearch"})
            ' The search must be recorded in history for the step below to find it again.
            DbMainModSearch.mySearchAllContacts(frm, "Last Name Historysearch", ids)
            ' Emptying the result means the contact found afterwards can only come from the search
            ' being run again.
            frm.SRDisplay.ClearSearchResult()
            Using history As New DialogAnswer(Of frmHistorySearchItemsNet)(Sub(f) Click(f, "cmdSearch"))
                DbMainModHistory.SelectHistorySearch(frm)
            End Using
            ' Exactly this contact must come back, as the original search returned it.
            Assert.Equal({sEid}, frm.SRDisplay.CurrentSearchResult.GetEntryIDListCollection().ToArray())
        End Using
    End Sub

    ''' <summary>HELP > Online Guide hands the support site to the desktop.</summary>
    <Fact>
    Public Sub OnlineGuideOpensTheSupportSite()
        ' Exactly one target must reach the desktop.
        Assert.Equal({"https://support.vendor.example"}, OpenedByDesktop(Sub() DbMainModHelp.HelpOASupport()))
    End Sub

End Class
