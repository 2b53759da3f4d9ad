Imports ApiServer
Imports QUAVABEX

''' <summary>
''' The phone book's contact jobs, each run through the program's own module as its menu, button or
''' dashboard link runs it, with its dialogs answered as the user would, on the loaded main window.
''' Each asserts what the job leaves in the stand-in's store or shows in the form.
''' </summary>
<Collection("StandIn")>
Public Class ContactJobTests
    Implements IDisposable

    ''' <summary>
    ''' The fixture is used for logins; unlike the calendar tests, the constructor does not log in
    ''' first.
    ''' </summary>
    Private ReadOnly fx As StandInFixture
    ''' <summary>
    ''' Each test gets its own main window from this initializer, because xUnit builds an instance
    ''' per test and calls Dispose afterwards.
    ''' </summary>
    Private ReadOnly mMain As DbmainFrm = MainForm()

    Public Sub New(fixture As StandInFixture)
        fx = fixture
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mMain.Dispose()
    End Sub

    ''' <summary>Selects the contact in the search result, as a search or a history pick does.</summary>
    Private Function Selected(sEid As String) As String
        ' SelectContact returns True once the contact is selected. Returning the id lets a call
        ' wrap NewContact, as in Selected(NewContact(...)).
        Assert.True(DbMainModSearchResult.SelectContact(mMain, sEid))
        Return sEid
    End Function

    <Fact>
    Public Sub ExitSavesTheChangedSettingsAndEndsTheSession()
        ' File > Exit (GracefulExit) saves the settings, logs out, then ends the process; the test
        ' runs its save and log-out steps. The next start reads the saved setting back.
        Dim sSid As String = ApiCredentials.gApiSid
        ' A setting is changed so the shutdown save has something to store that can be read back.
        gPBUserSettings.DashboardPanel1 = "contactcats"
        Try
            Assert.Equal(0, MAIN1.ShutdownSaveSettings())
            AccLogin4.LogoutWeb()
            ' After logout the old session id no longer maps to a session.
            Assert.Null(Db.Session(sSid))
        Finally
            ' Logs back in inside Finally, so the read-back below and the tests that follow have a
            ' session.
            Assert.Equal(0, fx.LogIn(StandInFixture.AdminUser))
        End Try
        ' A fresh settings object for the new login, so the value checked is what the server
        ' stored.
        Dim saved As New AccPBUserSettingsNet With {.UserID = ApiCredentials.gApiUid}
        Assert.Equal(0, saved.GetSettings())
        Assert.Equal("contactcats", saved.DashboardPanel1)
    End Sub

    ''' <summary>
    ''' Hands the program's calls to the stand-in, but answers the one to sPath (Controller/Action)
    ''' with the given status and body, as the server answers in the case a test needs.
    ''' </summary>
    Private Class ServerAnswers
        Inherits Net.Http.DelegatingHandler

        Private ReadOnly msPath As String
        Private ReadOnly mStatus As Net.HttpStatusCode
        Private ReadOnly msBody As String

        Public Sub New(sPath As String, status As Net.HttpStatusCode, sBody As String)
            ' Requests that are not intercepted pass to a real HttpClientHandler and so still
            ' reach the server.
            MyBase.New(New Net.Http.HttpClientHandler())
            ' The leading "/" limits the match to whole path segments: a path ending
            ' ".../HeaderSetting/Save" matches, but one ending "/XHeaderSetting/Save" does not.
            msPath = "/" & sPath : mStatus = status : msBody = sBody
        End Sub

        Protected Overrides Function SendAsync(request As Net.Http.HttpRequestMessage, token As Threading.CancellationToken) As Threading.Tasks.Task(Of Net.Http.HttpResponseMessage)
            ' The match is case-insensitive and applies only to the end of the path, so query
            ' strings do not affect it.
            If request.RequestUri.AbsolutePath.EndsWith(msPath, StringComparison.OrdinalIgnoreCase) Then
                ' The canned response is returned at once, and the request never goes out.
                Return Threading.Tasks.Task.FromResult(New Net.Http.HttpResponseMessage(mStatus) With {.Content = New Net.Http.StringContent(msBody)})
            End If
            Return MyBase.SendAsync(request, token)
        End Function
    End Class

    ''' <summary>Runs action with the program's calls going through answers.</summary>
    Private Shared Sub WithServerAnswers(answers As ServerAnswers, action As Action)
        ' The program's shared client is kept, so it can be put back afterwards.
        Dim client As Net.Http.HttpClient = ApiHttpClient.gApiHttpClient
        ApiHttpClient.gApiHttpClient = New Net.Http.HttpClient(answers)
        Try
            action()
        Finally
            ' Restored in Finally, so a failing action cannot leave later tests sending through
            ' the canned answers.
            ApiHttpClient.gApiHttpClient = client
        End Try
    End Sub

    <Fact>
    Public Sub PhrasesShortenedInAFailedSaveLeaveNoOldTextAfterTheNextSave()
        ' Phrases of three stored chunks are cut to one; that save fails on the server, the next
        ' one goes through.
        Dim settings As New AccPBUserSettingsNet With {.UserID = ApiCredentials.gApiUid}
        Assert.Equal(0, settings.GetSettings())
        ' The user's phrases are kept so that the Finally block can restore them.
        Dim sBefore As String = settings.Phrases
        Try
            ' 600 characters take three stored chunks, as the comment above says.
            settings.Phrases = New String("x"c, 600)
            Assert.Equal(0, settings.SaveSettings())
            settings.Phrases = "Thank you for your call."
            ' The settings save answers with a server error, and SaveSettings must report it as
            ' -101.
            WithServerAnswers(New ServerAnswers("HeaderSetting/Save", Net.HttpStatusCode.InternalServerError, "ApiError:{""Message"":""Busy""}"),
                              Sub() Assert.Equal(-101, settings.SaveSettings()))
            Assert.Equal(0, settings.SaveSettings())
            Dim saved As New AccPBUserSettingsNet With {.UserID = ApiCredentials.gApiUid}
            Assert.Equal(0, saved.GetSettings())
            ' Reading back exactly the short text shows that none of the 600-character text's
            ' later chunks survived the failed save.
            Assert.Equal("Thank you for your call.", saved.Phrases)
        Finally
            settings.Phrases = sBefore
            ' The restore's result is not checked, since it only tidies up.
            settings.SaveSettings()
        End Try
    End Sub

    <Fact>
    Public Sub AccountWatchShowsTheNoLongerActiveStrip()
        ' The stand-in's account is unpaid. The watch's first check runs on its timer 8 s after the
        ' start; the test runs the timer's handler.
        mMain.StartValidateSession()
        Try
            ' Runs the Tick handler of the private session-watch object directly instead of
            ' waiting 8 seconds for its timer.
            CallPrivate(Member(Of Object)(mMain, "mValidateSession"), "mTimerValidate_Tick", Nothing, EventArgs.Empty)
        Finally
            ' The watch is stopped before the asserts, so its timer cannot fire again during them.
            mMain.StopValidateSession()
        End Try
        Assert.True(mMain.tslShutoff.Visible)
        Assert.Equal("Your account is no longer active. Click here for details.", mMain.tslShutoff.Text)
    End Sub

    <Fact>
    Public Sub ReviewShowsTheContactsDetails()
        Dim sEid As String = NewContact("Rae", "Reviewer", "Review Works", sCity:="Boston", sState:="MA", sZip:="02108")
        Dim sShown As String = Nothing
        ' The handler runs on the review form when the program shows it. It reads the text before
        ' clicking Close, because the form is gone after that.
        Using review As New DialogAnswer(Of frmContactReviewNet)(
            Sub(f)
                sShown = Ctl(Of TextBox)(f, "txtContact").Text
                Click(f, "cmdClose")
            End Sub)
            ' ReviewContact returns 0 only after its dialog has closed.
            Assert.Equal(0, DbMainModContactEdit.ReviewContact(mMain, sEid))
        End Using
        Assert.Contains("Rae Reviewer", sShown)
        Assert.Contains("Review Works", sShown)
        Assert.Contains("Boston", sShown)
    End Sub

    <Fact>
    Public Sub NewContactIsLookedForThenMadeFromTheNamesGiven()
        ' No contact has the name, so the search leads straight to the new-contact form.
        Using search As New DialogAnswer(Of NewContactSearchForm)(
            Sub(f)
                ' The search dialog is filled with the new names; no contact matches them.
                f.txtFirstName.Text = "Nell" : f.txtLastName.Text = "Newcomer" : f.txtCompany.Text = "Fresh Ltd"
                Click(f, "btnSearch")
            End Sub),
              edit As New DialogAnswer(Of NewContactEditFormEx)(
                  Sub(f)
                      ' The edit form is then given a city before OK saves the contact.
                      f.txtCity.Text = "Dayton"
                      Click(f, "btnOK")
                  End Sub)
            Assert.Equal(0, DbMainModContactNewNet.NewContact(mMain))
        End Using
        ' Single fails if the job made no contact or made more than one.
        Dim c = Pb.Contacts.Values.Single(Function(x) x.Name.Last = "Newcomer")
        ' Checks that the names typed in the search dialog and the city from the edit form all
        ' reached the stored contact.
        Assert.Equal({"Nell", "Fresh Ltd", "Dayton"}, {c.Name.First, c.Name.Company, c.Addresses.Single().City})
    End Sub

    <Fact>
    Public Sub TextPastedWithALineBreakStaysOnOneLineAndKeepsTheCaret()
        ' "Suite 4", a line break and "Floor 2" pasted after "Rear " in a new-contact field.
        Using tb As New FieldTextBox With {.Text = "Rear "}
            Dim iChanges As Integer
            ' Counts Change events, to check that the paste raises exactly one.
            AddHandler tb.Change, Sub(s, e) iChanges += 1
            ' Puts the caret after "Rear ", which is 5 characters.
            tb.SelectionStart = 5
            tb.SelectedText = "Suite 4" & vbCrLf & "Floor 2"
            ' The CR LF pair is dropped, and the two pasted lines are joined with no space.
            Assert.Equal("Rear Suite 4Floor 2", tb.Text)
            ' The caret ends after the pasted text: 5 + 7 + 7 = 19, the whole length.
            Assert.Equal(tb.Text.Length, tb.SelectionStart)
            Assert.Equal(1, iChanges)
        End Using
    End Sub

    ''' <summary>The keys of sKeys as ctl's KeyPress handler lets them through to its box sender, rejected ones left out.</summary>
    Private Shared Function Typed(ctl As Control, sender As Control, sKeys As String) As String
        ' Each key goes through the private KeyPress handler on its own. Keys left unhandled are
        ' kept as e.KeyChar, which the handler may have changed, for example to upper case.
        Dim sPassed As String = ""
        For Each c As Char In sKeys
            Dim e As New KeyPressEventArgs(c)
            CallPrivate(ctl, "Text1_KeyPress", sender, e)
            If Not e.Handled Then sPassed &= e.KeyChar
        Next
        Return sPassed
    End Function

    <Fact>
    Public Sub EuroGreekAndCyrillicLettersAreTypedAsThemselves()
        ' "€", "ж" and "α" typed in a phone or e-mail box, a contact combo box, a search box and a
        ' new-contact box, set to all capitals and to lower case.
        For Each bCaps As Boolean In {True, False}
            ' The same three letters are checked under all-capitals and under lower-case formats.
            Dim uFormat = If(bCaps, DorvaZa.Constants.Custom.FieldText_Enum.AllCaps, DorvaZa.Constants.Custom.FieldText_Enum.LowerCase)
            Using tb As New rbTextBoxThin With {.FieldTextFormat = uFormat}, cb As New rbComboBoxThin With {.FieldTextFormat = uFormat},
                  sc As New rbComboBox With {.FieldTextFormat = uFormat},
                  ft As New FieldTextBox With {.FieldTextFormat = If(bCaps, Enum_oaTextFormat.eAllCaps, Enum_oaTextFormat.eLowercase)}
                ' In capitals ж becomes Ж and α becomes Α, while € has no case and stays as it is.
                Dim sWant As String = If(bCaps, "€ЖΑ", "€жα")
                ' These three controls type through an inner box named "Text1", which is passed as
                ' the sender.
                For Each c As Control In {tb, cb, sc}
                    Assert.Equal(sWant, Typed(c, Member(Of TextBox)(c, "Text1"), "€жα"))
                Next
                ' FieldTextBox is its own box, so it is also the sender.
                Assert.Equal(sWant, Typed(ft, ft, "€жα"))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub SelectAllCopyPasteCutAndUndoWorkInNumberFields()
        ' Ctrl+A, Ctrl+C, Ctrl+V, Ctrl+X and Ctrl+Z in Number, Integer, Currency and Yes/No fields
        ' and in fields of numbers-only text.
        Dim sKeys As String = ChrW(1) & ChrW(3) & ChrW(22) & ChrW(24) & ChrW(26)
        ' Each of the four numeric-style field types must let all five control keys through
        ' unchanged.
        For Each uType In {DorvaZa.Constants.Custom.FieldType_Enum.FloatValue, DorvaZa.Constants.Custom.FieldType_Enum.IntValue,
                           DorvaZa.Constants.Custom.FieldType_Enum.CurrencyValue, DorvaZa.Constants.Custom.FieldType_Enum.BooleanValue}
            Using tb As New rbTextBoxThin With {.FieldType = uType}, cb As New rbComboBoxThin With {.FieldType = uType}
                Assert.Equal(sKeys, Typed(tb, Member(Of TextBox)(tb, "Text1"), sKeys))
                Assert.Equal(sKeys, Typed(cb, Member(Of TextBox)(cb, "Text1"), sKeys))
            End Using
        Next
        ' The same check for text limited to numbers; FieldTextBox uses its own format enum, with
        ' the dollar format.
        Using tb As New rbTextBoxThin With {.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.Numeric},
              cb As New rbComboBoxThin With {.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.Numeric},
              ft As New FieldTextBox With {.FieldTextFormat = Enum_oaTextFormat.eDollar}
            Assert.Equal(sKeys, Typed(tb, Member(Of TextBox)(tb, "Text1"), sKeys))
            Assert.Equal(sKeys, Typed(cb, Member(Of TextBox)(cb, "Text1"), sKeys))
            Assert.Equal(sKeys, Typed(ft, ft, sKeys))
        End Using
    End Sub

    <Fact>
    Public Sub NewContactFromTheSelectedOneKeepsTheCopiedParts()
        ' The source contact is made with a company and an address, then selected, because the
        ' copy job starts from the selection.
        Selected(NewContact("Cole", "Copysource", "Copy Works", sCity:="Austin", sState:="TX", sZip:="73301"))
        Using copy As New DialogAnswer(Of NewCopyContactForm)(
            Sub(f)
                ' The copy form is given new names, and "copy address" is ticked.
                f.txtFirst.Text = "Cara" : f.txtLast.Text = "Copied" : f.chkCopyAddress.Checked = True
                Click(f, "btnOK")
            End Sub)
            ' The job's return value is not checked; the stored result is checked below.
            DbMainModContactNewCopyNet.NewCopyContact(mMain)
        End Using
        Dim c = Pb.Contacts.Values.Single(Function(x) x.Name.Last = "Copied")
        ' The company came over from the source along with its address.
        Assert.Equal({"Cara", "Copy Works", "Austin"}, {c.Name.First, c.Name.Company, c.Addresses.Single().City})
    End Sub

    <Fact>
    Public Sub EditSavesTheChangedNotes()
        Dim sEid As String = NewContact("Ed", "Editable")
        Using edit As New DialogAnswer(Of ContactEditForm8)(
            Sub(f)
                ' The notes box is found by name and filled before Save.
                Ctl(Of TextBox)(f, "txtNotes0").Text = "Met at the fair"
                Click(f, "cmdSave")
            End Sub)
            Assert.Equal(0, DbMainModContactEdit.EditContact(mMain, sEid))
        End Using
        ' The notes are read from the server's store, not from the form.
        Assert.Equal("Met at the fair", Pb.Contacts(sEid).Notes)
    End Sub

    <Fact>
    Public Sub DetailsNameTheCreatorAndTheLastEditor()
        ' Made by admin, then edited by bob; admin opens it and reads the Details tab.
        Dim sEid As String = NewContact("Cy", "Creator")
        ' The edit is made as the second user, so that user is recorded as the last editor.
        Assert.Equal(0, fx.LogIn("bob"))
        Try
            Using edit As New DialogAnswer(Of ContactEditForm8)(
                Sub(f)
                    Ctl(Of TextBox)(f, "txtNotes0").Text = "Called back"
                    Click(f, "cmdSave")
                End Sub)
                Assert.Equal(0, DbMainModContactEdit.EditContact(mMain, sEid))
            End Using
        Finally
            ' Logs back in as admin inside Finally, both for the check below and for later tests.
            Assert.Equal(0, fx.LogIn(StandInFixture.AdminUser))
        End Try
        Dim sShown As String = Nothing
        ' Opens the contact as admin only to read the Details text, then cancels without saving.
        Using edit As New DialogAnswer(Of ContactEditForm8)(
            Sub(f)
                sShown = Ctl(Of Label)(f, "lblDetailRight").Text
                Click(f, "cmdCancel")
            End Sub)
            Assert.Equal(0, DbMainModContactEdit.EditContact(mMain, sEid))
        End Using
        ' Owner, then Created date and by, then Edited date and by.
        Dim lines() As String = sShown.Split({Environment.NewLine}, StringSplitOptions.None)
        ' Following the layout given in the comment above, lines(3) holds the creator's name and
        ' lines(6) the last editor's.
        Assert.Equal({"Alice Admin", "Bob Baker"}, {lines(3), lines(6)})
    End Sub

    <Fact>
    Public Sub DeleteAsksThenDeletesTheSelectedContact()
        Dim sEid As String = Selected(NewContact("Del", "Deletable"))
        Dim texts As New List(Of String)
        ' The messages shown are collected and answered; Single then requires exactly one
        ' confirmation.
        Using messages = AnswerMessages(texts)
            DbMainModContactDelete.DeleteSelectedContactNew(mMain)
        End Using
        Assert.Contains("DELETE the selected contact", texts.Single())
        Assert.True(Pb.Contacts(sEid).IsDeleted)
        ' -1 means the entry is no longer in the current search result.
        Assert.Equal(-1, mMain.SRDisplay.EntryIDIndex(sEid, AccPBSRDisplay.SearchResultIndex_Enum.Current))
    End Sub

    <Fact>
    Public Sub RestoreFindsAndRestoresTheDeletedContact()
        Dim sEid As String = NewContact("Ron", "Restorable")
        Dim del = Req(Of DorvaZa.Contact.DeleteRequest)()
        del.EntryID = sEid
        ' Deleted straight through the API, so only the restore path runs through the user
        ' interface.
        Assert.Equal(0, New OaApiClient.Contact.Delete(ApiHttpClient.gApiHttpClient).DoAction(del))
        Dim texts As New List(Of String)
        Using messages = AnswerMessages(texts),
              undelete As New DialogAnswer(Of frmUndelete)(
                  Sub(f)
                      ' The search lists deleted contacts; each row carries its entry id in Tag,
                      ' and that is how the right row is picked.
                      Click(f, "cmdSearch")
                      Ctl(Of ListView)(f, "ListView1").Items.Cast(Of ListViewItem)().Single(Function(i) CStr(i.Tag) = sEid).Selected = True
                      Click(f, "cmdRestore")
                  End Sub)
            DbMainModContact.UndeleteContacts(mMain)
        End Using
        Assert.False(Pb.Contacts(sEid).IsDeleted)
        ' Two messages are expected: the restore confirmation, then the result.
        Assert.Equal(2, texts.Count)
        Assert.StartsWith("Restore the selected contacts?", texts(0))
        Assert.StartsWith("One contact restored.", texts(1))
    End Sub

    <Fact>
    Public Sub NewCategoryIsMadeAndShownInTheCategoryTree()
        Using cats As New DialogAnswer(Of frmCatNet)(
            Sub(f)
                ' New opens the name box, answered by the second handler; Cancel then closes the
                ' category dialog.
                Click(f, "cmdNew")
                Click(f, "cmdCancel")
            End Sub),
              name As New DialogAnswer(Of frmInputBox)(
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtInput").Text = "Trade Shows"
                      Click(f, "cmdOK")
                  End Sub)
            DbMainModCats.myCatsModify(mMain)
        End Using
        ' Deleted categories with the same name are skipped.
        Dim cat = Pb.Cats.Values.Single(Function(c) c.Name = "Trade Shows" AndAlso Not c.IsDeleted)
        ' The tree's node is keyed by CatID, so exactly one node must carry it.
        Assert.Single(mMain.tvCat.Nodes.Find(cat.CatID, True))
    End Sub

    <Fact>
    Public Sub CategoriesOfTheContactAreSavedFromTheChecks()
        Dim rq = Req(Of DorvaZa.Cat.CreateRequest)()
        rq.Name = "Golf Partners" : rq.ParentCatID = "{00000000-0000-0000-0000-000000000000}"
        Dim api As New OaApiClient.Cat.Create(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(rq))
        ' Reloads the categories, so the new one appears in the pick dialog.
        DbMainModCats.myReloadCats(mMain)
        Dim sEid As String = Selected(NewContact("Gil", "Golfer"))
        Using pick As New DialogAnswer(Of frmAddToCatsNet2)(
            Sub(f)
                ' The category is ticked by finding its node by CatID in the dialog's tree.
                Ctl(Of TreeView)(f, "rbCats1").Nodes.Find(api.ResultObject.CatID, True).Single().Checked = True
                Click(f, "cmdSave")
            End Sub)
            DbMainModCats.ContactAddToCatsNet(mMain)
        End Using
        ' The contact ends up linked to that one category only.
        Assert.Equal({api.ResultObject.CatID}, Pb.Contacts(sEid).CatLinks.Select(Function(l) l.CatID))
    End Sub

    <Fact>
    Public Sub NewFolderAndAListInItAreMadeAndShownInTheFolderTree()
        ' With all folders shown, FOLDERS > New Folder in the user's own folders, then New List with
        ' that folder selected.
        mMain.cboFolders.SelectedItem = "Show All Folders"
        ' Unique id of the user's own folders root, which is the node the dialog selects as the
        ' parent.
        Dim sRoot As String = AccFolderUniqueID.MyFoldersRootUniqueID(ApiCredentials.gApiUid)
        Using messages = AnswerMessages(),
              folder As New DialogAnswer(Of frmNewFolderNet)(
                  Sub(f)
                      Dim roots = Ctl(Of TreeView)(f, "tvRoots")
                      roots.SelectedNode = roots.Nodes(sRoot)
                      Ctl(Of TextBox)(f, "txtName").Text = "Suppliers"
                      Click(f, "cmdOK")
                  End Sub)
            DbMainModFolders.NewFolderNet(mMain)
        End Using
        Dim sFolderID As String = Pb.Folders.Values.Single(Function(x) x.Name = "Suppliers").FolderID
        Dim sFolder As String = AccFolderUniqueID.MyFolderUniqueID(ApiCredentials.gApiUid, sFolderID)
        ' The new folder's node is selected, so New List puts the list inside it.
        mMain.tvFolders.SelectedNode = mMain.tvFolders.Nodes.Find(sFolder, True).Single()
        Using messages = AnswerMessages(),
              list As New DialogAnswer(Of frmNewListNet)(
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtName").Text = "Local Suppliers"
                      Click(f, "cmdOK")
                  End Sub)
            DbMainModFolders.NewFolderListNet(mMain, "", "")
        End Using
        Dim made = Pb.Lists.Values.Single(Function(x) x.Name = "Local Suppliers")
        ' The list was stored under the folder that was selected.
        Assert.Equal(sFolderID, made.FolderID)
        Assert.Single(mMain.tvFolders.Nodes.Find(AccFolderUniqueID.ListUniqueID(sFolder, made.ListID), True))
    End Sub

    <Fact>
    Public Sub MoveOntoMyPhoneBookTakesTheContactOutOfItsListOrFolder()
        ' A contact dropped on a list, then on a folder; with that list or folder shown, it is
        ' Shift-dropped (moved) on My Phone Book.
        Dim rq = Req(Of DorvaZa.Folder.MyFolderCreateRequest)()
        rq.UserID = ApiCredentials.gApiUid : rq.Name = "Prospects"
        Dim folder As New OaApiClient.Folder.MyFolderCreate(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, folder.DoAction(rq))
        Dim lrq = Req(Of DorvaZa.Lists.MyListCreateRequest)()
        lrq.FolderID = folder.ResultObject.FolderID : lrq.Name = "Hot Prospects"
        Dim list As New OaApiClient.Lists.MyListCreate(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, list.DoAction(lrq))
        ' Reloads the folder cache, so the folder and list made through the API are known to the
        ' window.
        Assert.Equal(0, mMain.LoadFolderCacheNet())
        Dim sFolder As String = AccFolderUniqueID.MyFolderUniqueID(ApiCredentials.gApiUid, folder.ResultObject.FolderID)
        Dim sMyPB As String = AccFolderUniqueID.MyPBRootUniqueID(ApiCredentials.gApiUid)
        ' Each pair holds the unique id the window uses (Item1) and the plain id that Pb.Of looks
        ' up (Item2).
        For Each source In {(AccFolderUniqueID.ListUniqueID(sFolder, list.ResultObject.ListID), list.ResultObject.ListID),
                            (sFolder, folder.ResultObject.FolderID)}
            ' A fresh contact for each round, selected so that the add takes it.
            Dim sEid As String = Selected(NewContact("Mo", "Mover"))
            Using messages = AnswerMessages()
                Assert.Equal(0, DbMainModFolders.AddSRToFolderOrListNet(mMain, source.Item1, "Prospects", False, False))
                ' Limits the search to the source, so the result holds the contact that was just
                ' added there.
                mMain.SRDisplay.FolderScopeID = source.Item1
                Assert.Equal(0, mMain.SRDisplay.SearchByLastNameLike("*", True))
                ' Differs from the add above in its target and its last flag; per the comment
                ' above, this is the Shift-drop move.
                Assert.Equal(0, DbMainModFolders.AddSRToFolderOrListNet(mMain, sMyPB, "My Phone Book", False, True))
            End Using
            ' Moved, not copied: it has left the source and is now in My Phone Book.
            Assert.DoesNotContain(sEid, Pb.Of(source.Item2))
            Assert.Contains(sEid, Pb.Of(sMyPB))
        Next
    End Sub

    <Fact>
    Public Sub ContactIsPutInMyPhoneBookFromItsFolderChecks()
        Dim sEid As String = Selected(NewContact("Flo", "Foldered"))
        Dim sMyPB As String = AccFolderUniqueID.MyPBRootUniqueID(ApiCredentials.gApiUid)
        Using pick As New DialogAnswer(Of frmAddToPBNet)(
            Sub(f)
                Ctl(Of TreeView)(f, "rbFolders1").Nodes.Find(sMyPB, True).Single().Checked = True
                Click(f, "cmdSave")
            End Sub)
            ' The job saves the folders ticked in the dialog for the selected contact.
            DbMainModContact.ContactAddToPBNet(mMain)
        End Using
        Assert.Contains(sEid, Pb.Of(sMyPB))
    End Sub

    <Fact>
    Public Sub FolderMadeAMailingListTakesTheContact()
        Dim rq = Req(Of DorvaZa.Folder.MyFolderCreateRequest)()
        rq.UserID = ApiCredentials.gApiUid : rq.Name = "Newsletter"
        Dim api As New OaApiClient.Folder.MyFolderCreate(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(rq))
        ' Reloads the folder cache, so the new folder shows in both dialogs' trees.
        Assert.Equal(0, mMain.LoadFolderCacheNet())
        Dim sFolder As String = AccFolderUniqueID.MyFolderUniqueID(ApiCredentials.gApiUid, api.ResultObject.FolderID)
        Dim sEid As String = Selected(NewContact("Mel", "Mailable"))
        ' FOLDERS > Mailing List Folders, then the contact's mailing lists (dashboard).
        Dim check As Action(Of Form) =
            Sub(f)
                Ctl(Of CYVEVEXControls.cyvevexTreeViewKeyFolders)(f, "rtvMy").SetCheckboxValue(sFolder, True)
                Click(f, "cmdSave")
            End Sub
        Using options As New DialogAnswer(Of frmMailingListOptionsNet)(check), lists As New DialogAnswer(Of frmMailingListEditNet)(check)
            Assert.True(DbMainModOptions.MailingListOptions(mMain))
            DbMainModContact.EditContactMailingListsNet(mMain)
        End Using
        ' Checked against the plain folder id, not the unique id used in the trees.
        Assert.Contains(sEid, Pb.Of(api.ResultObject.FolderID))
    End Sub

    <Fact>
    Public Sub MailingListOptionsAskedForOpenAfterTheListsChange()
        Dim rq = Req(Of DorvaZa.Folder.MyFolderCreateRequest)()
        rq.UserID = ApiCredentials.gApiUid : rq.Name = "Bulletin"
        Dim api As New OaApiClient.Folder.MyFolderCreate(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(rq))
        Dim sFolder As String = AccFolderUniqueID.MyFolderUniqueID(ApiCredentials.gApiUid, api.ResultObject.FolderID)
        Dim ml = Req(Of DorvaZa.ItemList.MailingListsSaveRequest)()
        ml.UniqueFolderIDs = New List(Of String) From {sFolder}
        ' The folder is made a mailing list through the API, so the contact's lists dialog offers
        ' it.
        Assert.Equal(0, New OaApiClient.ItemList.MailingListsSave(ApiHttpClient.gApiHttpClient).DoAction(ml))
        Assert.Equal(0, mMain.LoadFolderCacheNet())
        Selected(NewContact("Mia", "Mailoptions"))
        ' The contact's mailing lists, a list ticked and "show the mailing list options" asked for.
        Dim iOptions As Integer
        ' Only counts how often the options dialog is shown.
        Using options As New DialogAnswer(Of frmMailingListOptionsNet)(Sub(f) iOptions += 1),
              lists As New DialogAnswer(Of frmMailingListEditNet)(
                  Sub(f)
                      Ctl(Of CYVEVEXControls.cyvevexTreeViewKeyFolders)(f, "rtvMy").SetCheckboxValue(sFolder, True)
                      Ctl(Of CheckBox)(f, "chkShowOptions").Checked = True
                      Click(f, "cmdSave")
                  End Sub)
            DbMainModContact.EditContactMailingListsNet(mMain)
        End Using
        ' Asking for the options opens that dialog exactly once after the lists are saved.
        Assert.Equal(1, iOptions)
    End Sub

    <Fact>
    Public Sub ActivityLogEntryIsAdded()
        Dim sEid As String = NewContact("Lou", "Logged")
        Using logs As New DialogAnswer(Of frmEditActivityLogsApi)(
            Sub(f)
                ' Create New opens the entry dialog, answered by the second handler; Close then
                ' ends the logs dialog.
                Click(f, "cmdCreateNew")
                Click(f, "cmdClose")
            End Sub),
              entry As New DialogAnswer(Of frmLogNet)(
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtItem").Text = "Called about the renewal"
                      Click(f, "cmdOK")
                  End Sub)
            Assert.Equal(0, DbMainModContactEditLogs.EditContactLogs(mMain, sEid))
        End Using
        ' Exactly one log entry exists for the contact, and it holds the text typed.
        Assert.Equal({"Called about the renewal"}, Sat.Logs.Values.Where(Function(l) l.EntryID = sEid).Select(Function(l) l.Description))
    End Sub

    <Fact>
    Public Sub ContactLinksOfAContactDeniedToTheUserAreNotOpened()
        ' The name lookup answers that permission is denied.
        Dim sEid As String = NewContact("Dee", "Denied")
        Dim texts As New List(Of String)
        Dim iShown As Integer
        ' Only the name lookup is answered with a permission denial; other calls still reach the
        ' server.
        WithServerAnswers(New ServerAnswers("Contact/EditGet", Net.HttpStatusCode.OK, "{""PermissionDenied"":true}"),
            Sub()
                Using messages = AnswerMessages(texts),
                      links As New DialogAnswer(Of frmEditContactLinksApi)(Sub(f) iShown += 1)
                    ' The job returns -103 for the denial.
                    Assert.Equal(-103, DbMainModContactEditLinks.EditContactLinks(mMain, sEid))
                End Using
            End Sub)
        ' The links dialog was never opened, and the only message shown is the denial.
        Assert.Equal(0, iShown)
        Assert.StartsWith("Permission denied", texts.Single())
    End Sub

    <Fact>
    Public Sub DocumentLinkKeepsTheFolderAndTheFileApart()
        Dim sEid As String = NewContact("Dot", "Documented")
        ' A unique name avoids clashing with leftovers of earlier runs.
        Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "Proposal " & Guid.NewGuid().ToString("N") & ".txt")
        IO.File.WriteAllText(sFile, "proposal")
        Try
            Using links As New DialogAnswer(Of frmEditDocLinksApi)(
                Sub(f)
                    Click(f, "cmdCreateNew")
                    Click(f, "cmdClose")
                End Sub),
                  file = AnswerFileDialog(sFile),
                  desc As New DialogAnswer(Of frmInputBox)(
                      Sub(f)
                          Ctl(Of TextBox)(f, "txtInput").Text = "Proposal"
                          Click(f, "cmdOK")
                      End Sub)
                ' The file dialog returns the temp file, and the name box gives its description.
                Assert.Equal(0, DbMainModContactEditDocLinks.EditContactDocLinks(mMain, sEid))
            End Using
        Finally
            ' The file is deleted whatever happens; the stored link is checked after that.
            IO.File.Delete(sFile)
        End Try
        Dim link = Sat.DocLinks.Values.Single(Function(d) d.EntryID = sEid)
        ' The link keeps the folder and the file name in separate fields.
        Assert.Equal({IO.Path.GetDirectoryName(sFile), IO.Path.GetFileName(sFile), "Proposal"}, {link.DocPath, link.DocFile, link.Description})
    End Sub

    <Fact>
    Public Sub NotationIsDeletedAfterItsConfirmation()
        Dim sEid As String = NewContact("Nat", "Noted")
        Dim rq = Req(Of DorvaZa.ContactNotation.AddRequest)()
        rq.EntryID = sEid : rq.Description = "Sits on the school board"
        Dim api As New OaApiClient.ContactNotation.Add(ApiHttpClient.gApiHttpClient)
        ' The notation is added through the API; its record id is used to pick its row.
        Assert.Equal(0, api.DoAction(rq))
        Using intels As New DialogAnswer(Of frmEditIntelsNetApi)(
            Sub(f)
                Ctl(Of CYVEVEXControls.cyvevexListView)(f, "rbGrid1").SelectRow(api.ResultObject.Item.RecordID)
                ' Delete is confirmed in the second dialog before Close.
                Click(f, "cmdDelete") : Click(f, "cmdClose")
            End Sub),
              confirm As New DialogAnswer(Of frmLogNet)(Sub(f) Click(f, "cmdOK"))
            Assert.Equal(0, DbMainModContactEditIntels.EditContactIntels(mMain, sEid))
        End Using
        ' No notation is left for the contact.
        Assert.DoesNotContain(Sat.Notations.Values, Function(n) n.EntryID = sEid)
    End Sub

    <Fact>
    Public Sub ReferralLinkFromTheDashboardLinksThePickedContact()
        Dim sThis As String = NewContact("Rex", "Referrer")
        Dim sPicked As String = NewContact("Ria", "Referee")
        Using find As New DialogAnswer(Of frmFindContactNet)(
            Sub(f)
                Ctl(Of TextBox)(f, "txtLast").Text = "Referee" : Click(f, "btnSearch")
                Ctl(Of ListBox)(f, "lstSearchResult").SelectedIndex = 0 : Click(f, "btnOK")
            End Sub),
              save As New DialogAnswer(Of frmEMReferralLinkNew)(Sub(f) Click(f, "btnSave"))
            ' The dashboard link newreferrallink of this contact.
            DbMainModDashboard.myWebDatasheet_ExecuteCommand(mMain, "newreferrallink", sThis, "", "")
        End Using
        ' Exactly one referral made by this contact must exist, and it points to the contact
        ' picked in the find dialog.
        Dim link = Sat.Referrals.Values.Single(Function(r) r.ReferredByEid = sThis)
        Assert.Equal(sPicked, link.ReferredEid)
    End Sub

End Class
