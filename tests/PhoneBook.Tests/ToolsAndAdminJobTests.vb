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
    Public Sub ContactLinkAddedShowsThePickedContactInThisContactsList()
        ' CONTACT > Edit Contact Links sends the picked contact as EntryID (side A) and appends the answer
        ' to this contact's grid, which names the other contact from LinkedContactName.
        Dim sThis As String = NewContact("Lina", "Linkthis", sCity:="Boston", sState:="MA", sZip:="02108")
        Dim sPicked As String = NewContact("Pete", "Linkpicked", sCity:="Boston", sState:="MA", sZip:="02108")
        Dim r = Req(Of DorvaZa.ContactLink.AddRequest)()
        r.EntryID = sPicked : r.LinkedEntryID = sThis : r.IsEntryIDFirst = True : r.Description = "advises"
        Dim api As New OaApiClient.ContactLink.Add(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(r))
        Dim item = api.ResultObject.Item
        Assert.Equal(sPicked, item.EntryIDA)
        Assert.Equal("Pete Linkpicked", item.LinkedContactName)
    End Sub

    <Fact>
    Public Sub ZipDistanceSearchFindsContactsInEveryNearbyZip()
        ' TOOLS > ZIP Code Distance Search: Zipcode/Distance, then the program's PAD_Zip OR criteria.
        Dim sNear As String = NewContact("Nora", "Zipdist", sCity:="New York", sState:="NY", sZip:="10001")
        Dim sRiver As String = NewContact("Hank", "Zipdist", sCity:="Hoboken", sState:="NJ", sZip:="07030-1234")
        Dim sFar As String = NewContact("Fay", "Zipdist", sCity:="Chicago", sState:="IL", sZip:="60601")
        Dim r = Req(Of DorvaZa.Zipcode.DistanceRequest)()
        r.Zipcode = "10001" : r.Distance = 5
        Dim api As New OaApiClient.Zipcode.Distance(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(r))
        Assert.Equal({"07030", "10001", "10002"}, api.ResultObject.Items.Select(Function(z) z.Zipcode).OrderBy(Function(z) z).ToArray())
        Dim ids = CType(CallModule("DbMainModSearch", "myZipCreateSearchCriteria", api.ResultObject), AccItemIDs)
        ids.Add(New AccItemID With {.ItemID = "PNA_Last", .ItemData = "Zipdist"})
        Dim sr As New AccPBSearchResult
        Assert.Equal(0, sr.SearchByCriteriaApi(ids, "test"))
        Dim found = sr.GetEntryIDListCollection().ToList()
        Assert.Contains(sNear, found)
        Assert.Contains(sRiver, found)
        Assert.DoesNotContain(sFar, found)
    End Sub

    <Fact>
    Public Sub ZipDistanceHonoursTheDistanceAndUnknownZips()
        Dim api As New OaApiClient.Zipcode.Distance(ApiHttpClient.gApiHttpClient)
        Dim r = Req(Of DorvaZa.Zipcode.DistanceRequest)()
        ' Springfield IL is about 180 miles from Chicago.
        r.Zipcode = "60601" : r.Distance = 150
        Assert.Equal(0, api.DoAction(r))
        Assert.Equal({"60601"}, api.ResultObject.Items.Select(Function(z) z.Zipcode).ToArray())
        r.Distance = 200
        Assert.Equal(0, api.DoAction(r))
        Assert.Equal(2, api.ResultObject.Items.Count)
        r.Zipcode = "99999"
        Assert.Equal(0, api.DoAction(r))
        Assert.Empty(If(api.ResultObject.Items, New List(Of DorvaZa.Zipcode.ZipcodeItem)))
    End Sub

    <Fact>
    Public Sub RightsPresetsAreReadAsTheirOwnLevel()
        ' User Right Settings shows each user's level and picks the preset option from UserLevel.
        Dim api As New OaApiClient.Rights.GetLevels(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(Req(Of DorvaZa.Rights.GetLevelsRequest)()))
        Dim lv = api.ResultObject
        Assert.True(ApiRights.IsUserLevelReadOnly(New DorvaZa.Rights.UserRights With {.UserLevel = lv.ReadonlyRights.UserLevel}))
        Assert.True(ApiRights.IsUserLevelStandard(New DorvaZa.Rights.UserRights With {.UserLevel = lv.StandardRights.UserLevel}))
        Assert.True(ApiRights.IsUserLevelPower(New DorvaZa.Rights.UserRights With {.UserLevel = lv.PowerRights.UserLevel}))
        Assert.True(ApiRights.IsUserLevelMaxRights(New DorvaZa.Rights.UserRights With {.UserLevel = lv.MaxRights.UserLevel}))
        ' Each level adds rights to the one below.
        Assert.False(lv.ReadonlyRights.Contact_Edit)
        Assert.True(lv.StandardRights.Contact_Edit AndAlso Not lv.StandardRights.Contact_GroupChange)
        Assert.True(lv.PowerRights.Contact_GroupChange AndAlso Not lv.PowerRights.Fields_ManageStandard)
        Assert.True(lv.MaxRights.Fields_ManageStandard)
    End Sub

    <Fact>
    Public Sub AutoDuplicateSearchPairsContactsWithTheSameEmail()
        ' TOOLS > Auto Duplicate Contact Merge, "Email Address".
        Dim sOld As String = NewContact("Dora", "Dupmatch", sCity:="Boston", sState:="MA", sZip:="02108", sEmail:="dora@dup.example")
        Dim sNew As String = NewContact("Dorothy", "Dupmatch", sCity:="Boston", sState:="MA", sZip:="02108", sEmail:="DORA@dup.example")
        Dim sOther As String = NewContact("Dan", "Dupmatch", sCity:="Boston", sState:="MA", sZip:="02108", sEmail:="dan@dup.example")
        Dim r = Req(Of DorvaZa.ContactDup.SearchRequest)()
        r.SameEmail = True
        Dim api As New OaApiClient.ContactDup.Search(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(r))
        Dim pairs = api.ResultObject.Items.Where(Function(p) {p.Item1, p.Item2}.Intersect({sOld, sNew, sOther}).Any()).ToList()
        Assert.Single(pairs)
        Assert.Equal({sNew, sOld}.OrderBy(Function(x) x), {pairs(0).Item1, pairs(0).Item2}.OrderBy(Function(x) x))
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
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then Return
        Dim sDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "pbopen" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(sDir)
        Dim sLog As String = IO.Path.Combine(sDir, "opened.txt")
        IO.File.WriteAllText(IO.Path.Combine(sDir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & sLog & "'" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(sDir, "xdg-open")).WaitForExit()
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", sDir & ":" & sPath)
        Try
            Assert.Equal(0, New clsShellExec3().StartProcessAndWait(10, "tel:2125550101"))
            Assert.Equal(0, New clsShellExec3().StartProcessAndWait(10, "http://www.acme.example/a b"))
        Finally
            Environment.SetEnvironmentVariable("PATH", sPath)
        End Try
        Assert.Equal({"tel:2125550101", "http://www.acme.example/a b"}, IO.File.ReadAllLines(sLog))
    End Sub

End Class
