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
        OnMainForm(
            Sub(frm)
                Answering(
                    Function(f)
                        If TypeOf f Is frmEditContactLinksApi Then
                            Ctl(Of Button)(f, "cmdCreateNew").PerformClick()
                            f.Enabled = True ' as after any dialog (see Answering)
                            Ctl(Of Button)(f, "cmdClose").PerformClick()
                        ElseIf TypeOf f Is frmFindContactNet Then
                            Ctl(Of TextBox)(f, "txtLast").Text = "Linkpicked"
                            Ctl(Of Button)(f, "btnSearch").PerformClick()
                            Ctl(Of Button)(f, "btnOK").PerformClick()
                        ElseIf TypeOf f Is frmInterRel2 Then
                            Ctl(Of ComboBox)(f, "cboRel").Text = "advises"
                            Ctl(Of Button)(f, "cmdDone").PerformClick()
                        Else
                            Return False
                        End If
                        Return True
                    End Function,
                    Sub() Assert.Equal(0, DbMainModContactEditLinks.EditContactLinks(frm, sThis)))
            End Sub)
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
        OnMainForm(
            Sub(frm)
                Answering(
                    Function(f)
                        If Not TypeOf f Is frmSearchByZipDistance Then Return False
                        Ctl(Of TextBox)(f, "txtZipCode").Text = "10001"
                        Ctl(Of TextBox)(f, "txtDistance").Text = "5"
                        Ctl(Of Button)(f, "btnFindZips").PerformClick()
                        Ctl(Of Button)(f, "cmdSearch").PerformClick()
                        Return True
                    End Function,
                    Sub() DbMainModSearch.ZipDistance(frm))
                found = frm.CurrentSREidList()
            End Sub)
        Assert.Contains(sNear, found)
        Assert.Contains(sRiver, found)
        Assert.DoesNotContain(sFar, found)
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
    End Sub

    <Fact>
    Public Sub AutoDuplicateMergeKeepsOneOfTwoContactsWithTheSameEmail()
        ' TOOLS > Auto Duplicate Contact Merge, "Email Address", confirmed twice.
        Dim sOld As String = NewContact("Dora", "Dupmatch", sCity:="Boston", sState:="MA", sZip:="02108", sEmail:="dora@dup.example")
        Dim sNew As String = NewContact("Dorothy", "Dupmatch", sCity:="Boston", sState:="MA", sZip:="02108", sEmail:="DORA@dup.example")
        Dim sOther As String = NewContact("Dan", "Dupmatch", sCity:="Boston", sState:="MA", sZip:="02108", sEmail:="dan@dup.example")
        OnMainForm(
            Sub(frm)
                Answering(
                    Function(f)
                        If TypeOf f Is DupAutoMergeForm Then
                            Ctl(Of RadioButton)(f, "radEmail").Checked = True
                            Ctl(Of Button)(f, "cmdOK").PerformClick()
                        ElseIf TypeOf f Is frmMsg AndAlso Ctl(Of Button)(f, "cmdYes").Visible Then
                            Ctl(Of Button)(f, "cmdYes").PerformClick()
                        ElseIf TypeOf f Is DupAutoMergeStatusForm Then
                            Ctl(Of Button)(f, "btnClose").PerformClick()
                        Else
                            Return False
                        End If
                        Return True
                    End Function,
                    Sub() Assert.Equal(0, DbMainModDupAutoMergeNet.DupContactAutoMerge(frm)))
            End Sub)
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
