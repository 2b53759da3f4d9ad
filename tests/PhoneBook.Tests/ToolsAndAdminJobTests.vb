Imports System.Reflection
Imports QUAVABEX

''' <summary>
''' The phone book's contact satellites, tools and admin jobs, through the program's own helpers and
''' API client against the stand-in, on contacts the test makes (names unique to this class).
''' </summary>
<Collection("StandIn")>
Public Class ToolsAndAdminJobTests

    Public Sub New(fixture As StandInFixture)
    End Sub

    ''' <summary>A Private function of a program module, called as the module's menu handler calls it.</summary>
    Private Shared Function CallModule(sModule As String, sName As String, ParamArray args() As Object) As Object
        Return GetType(DbmainFrm).Assembly.GetType("QUAVABEX." & sModule, True).GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    <Fact>
    Public Sub ContactLinkIsMadeToThePickedContact()
        ' CONTACT > Edit Contact Links > Create New: find the other contact, then describe the relation.
        Dim sThis As String = NewContact("Lina", "Linkthis", sCity:="Boston", sState:="MA", sZip:="02108")
        Dim sPicked As String = NewContact("Pete", "Linkpicked", sCity:="Boston", sState:="MA", sZip:="02108")
        Using frm = MainForm(),
              links As New DialogAnswer(Of frmEditContactLinksApi)(
                  Sub(f)
                      Click(f, "cmdCreateNew")
                      Click(f, "cmdClose")
                  End Sub),
              find As New DialogAnswer(Of frmFindContactNet)(
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtLast").Text = "Linkpicked"
                      Click(f, "btnSearch")
                      Click(f, "btnOK")
                  End Sub),
              relation As New DialogAnswer(Of frmInterRel2)(
                  Sub(f)
                      Ctl(Of ComboBox)(f, "cboRel").Text = "advises"
                      Click(f, "cmdDone")
                  End Sub)
            Assert.Equal(0, DbMainModContactEditLinks.EditContactLinks(frm, sThis))
        End Using
        Dim link = ApiContactLink.GetContactLinks(sThis).ContactLinks.Single()
        Assert.Equal({sPicked, sThis, "advises"}, {link.EntryIDA, link.EntryIDB, link.Description})
    End Sub

    <Fact>
    Public Sub ZipDistanceSearchFindsContactsInEveryNearbyZip()
        ' TOOLS > ZIP Code Distance Search: the ZIP codes found, then all contacts in any of them.
        Dim sNear As String = NewContact("Nora", "Zipdist", sCity:="New York", sState:="NY", sZip:="10001")
        Dim sRiver As String = NewContact("Hank", "Zipdist", sCity:="Hoboken", sState:="NJ", sZip:="07030-1234")
        Dim sFar As String = NewContact("Fay", "Zipdist", sCity:="Chicago", sState:="IL", sZip:="60601")
        Dim found As List(Of String) = Nothing
        Using frm = MainForm(),
              search As New DialogAnswer(Of frmSearchByZipDistance)(
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtZipCode").Text = "10001"
                      Ctl(Of TextBox)(f, "txtDistance").Text = "5"
                      Click(f, "btnFindZips")
                      Click(f, "cmdSearch")
                  End Sub)
            DbMainModSearch.ZipDistance(frm)
            found = frm.CurrentSREidList()
        End Using
        Assert.Contains(sNear, found)
        Assert.Contains(sRiver, found)
        Assert.DoesNotContain(sFar, found)
    End Sub

    <Fact>
    Public Sub UserRightSettingsSavesThePresetPickedForTheUser()
        ' FILE > Administrator > User Right Settings: pick bob, Modify, the Power preset, Save, Done.
        Dim bob = ApiServer.Db.Acc.Users.Single(Function(u) u.UserName = "bob")
        Try
            Using frm = MainForm(),
                  messages = AnswerMessages(),
                  admin As New DialogAnswer(Of frmAdminOptApi)(
                      Sub(f)
                          Dim users = Ctl(Of ListBox)(f, "lstUsers")
                          users.SelectedItem = users.Items.Cast(Of AccListBoxItem)().Single(Function(i) i.ItemKey = bob.UserID)
                          Click(f, "cmdModify")
                          Click(f, "cmdDone")
                      End Sub),
                  rights As New DialogAnswer(Of frmUserRightsOptApi)(
                      Sub(f)
                          Ctl(Of RadioButton)(f, "optAssign2").Checked = True
                          Click(f, "cmdSave")
                      End Sub)
                DbmainModAdmin.myAdminUserSettings(frm)
            End Using
            Dim saved = ApiServer.Api.Rights.Of(bob)
            Assert.Equal(ApiRights.UserLevelPower(), saved.UserLevel)
            Assert.True(saved.Contact_GroupDelete AndAlso saved.ImportData)
        Finally
            ApiServer.Pb.PerUser.Remove(bob.UserID & "|Rights")
        End Try
    End Sub

    <Fact>
    Public Sub AutoDuplicateMergeKeepsOneOfTwoContactsWithTheSameEmail()
        ' TOOLS > Auto Duplicate Contact Merge, "Email Address", confirmed twice.
        Dim sOld As String = NewContact("Dora", "Dupmatch", sCity:="Boston", sState:="MA", sZip:="02108", sEmail:="dora@dup.example")
        Dim sNew As String = NewContact("Dorothy", "Dupmatch", sCity:="Boston", sState:="MA", sZip:="02108", sEmail:="DORA@dup.example")
        Dim sOther As String = NewContact("Dan", "Dupmatch", sCity:="Boston", sState:="MA", sZip:="02108", sEmail:="dan@dup.example")
        Using frm = MainForm(),
              merge As New DialogAnswer(Of DupAutoMergeForm)(
                  Sub(f)
                      Ctl(Of RadioButton)(f, "radEmail").Checked = True
                      Click(f, "cmdOK")
                  End Sub),
              messages = AnswerMessages(),
              status As New DialogAnswer(Of DupAutoMergeStatusForm)(Sub(f) Click(f, "btnClose"))
            Assert.Equal(0, DbMainModDupAutoMergeNet.DupContactAutoMerge(frm))
        End Using
        ' The newer of the two is merged into the older one and deleted.
        Dim ids As New AccItemIDs
        ids.Add(New AccItemID With {.ItemID = "PNA_Last", .ItemData = "Dupmatch"})
        Dim sr As New AccPBSearchResult
        Assert.Equal(0, sr.SearchByCriteriaApi(ids, "test"))
        Assert.Equal({sOld, sOther}.OrderBy(Function(x) x), sr.GetEntryIDListCollection().OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub ContactReferenceSearchFindsTheContactsReferredByThePerson()
        ' ADD-INS > Contact Reference Search lists the contacts that have the person as reference.
        Dim sRef As String = NewContact("Rita", "Refsource", sCity:="Boston", sState:="MA", sZip:="02108")
        Dim sReferred As String = NewContact("Ray", "Refreferred", sCity:="Boston", sState:="MA", sZip:="02108")
        NewContact("Ron", "Refother", sCity:="Boston", sState:="MA", sZip:="02108")
        Dim r = Req(Of DorvaZa.ContactReferralLink.AddRequest)()
        r.ReferredByEid = sRef : r.ReferredEid = sReferred
        Assert.Equal(0, New OaApiClient.ContactReferralLink.Add(ApiHttpClient.gApiHttpClient).DoAction(r))
        Dim found = CType(CallModule("DbMainModSearch", "SearchContactRefApi", "Rita", "Refsource", ""), List(Of String))
        Assert.Equal({sReferred}, found.ToArray())
    End Sub

    <Fact>
    Public Sub WebSiteAndDialGoToTheDesktopOpener()
        ' CONTACT > Go To Contact Web Site / Dial Phone hand the URL or tel: to the desktop (xdg-open here).
        Assert.Equal({"tel:2125550101", "http://www.acme.example/a b"}, OpenedByDesktop(
            Sub()
                Assert.Equal(0, New clsShellExec3().StartProcessAndWait(10, "tel:2125550101"))
                Assert.Equal(0, New clsShellExec3().StartProcessAndWait(10, "http://www.acme.example/a b"))
            End Sub))
    End Sub

End Class
