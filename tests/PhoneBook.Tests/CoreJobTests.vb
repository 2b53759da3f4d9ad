Imports QUAVABEX

''' <summary>
''' The phone book's core jobs, each through the program's own helpers and API client against the
''' stand-in, on contacts the test makes.
''' </summary>
<Collection("StandIn")>
Public Class CoreJobTests

    ''' <summary>
    ''' Accepting the fixture joins this class to its xUnit collection, so the fixture is built once
    ''' and shared with the other classes in the "StandIn" collection, and those tests don't run in
    ''' parallel with these. Nothing here reads it.
    ''' </summary>
    Public Sub New(fixture As StandInFixture)
    End Sub

    ''' <summary>
    ''' Builds a search with one criterion, where ItemID names the field and ItemData holds the
    ''' value. The test fails unless SearchByCriteriaApi returns 0. The returned result is what
    ''' callers read entry IDs or sort orders from.
    ''' </summary>
    Private Shared Function Search(ByVal sItemID As String, ByVal sData As String) As AccPBSearchResult
        Dim sr As New AccPBSearchResult
        Dim ids As New AccItemIDs
        ids.Add(New AccItemID With {.ItemID = sItemID, .ItemData = sData})
        Assert.Equal(0, sr.SearchByCriteriaApi(ids, "test"))
        Return sr
    End Function

    <Fact>
    Public Sub LookupByQuotedEntryIDFindsTheContact()
        ' History, pipe LOOKUPCONTACT and links look a contact up as PNA_Eid = "{id}" (quoted).
        Dim sEid As String = NewContact("Ann", "Lookup", "Quoted Inc")
        ' The ID is wrapped in Chr(34) double quotes to match the quoted form. Expecting an array
        ' of exactly one ID means the quoted value must match this contact and no other.
        Assert.Equal({sEid}, Search("PNA_Eid", Chr(34) & sEid & Chr(34)).GetEntryIDListCollection().ToArray())
    End Sub

    <Fact>
    Public Sub SortByCompanyKeepsEveryContactAndOrdersThem()
        ' RESULTS > Sort by "Company (then Last Name, First Name)" sorts on the server (SortByCompany).
        NewContact("Zed", "Sorter", "Bravo Sort")
        ' The contacts are made in the order Zed, Amy, Bea, which differs from the expected order.
        ' A result left in creation order would fail the check below.
        NewContact("Amy", "Sorter", "Alpha Sort")
        NewContact("Bea", "Aasorter", "Bravo Sort")
        ' "*sorter" is meant to catch both "Sorter" and "Aasorter". Other contacts with such last
        ' names would also land in the result and break the exact three-name check.
        Dim sr As AccPBSearchResult = Search("PNA_Last", "*sorter")
        sr.SortByFieldsClear()
        Assert.True(sr.SortByFieldsAdd("SortByCompany", False))
        Assert.Equal(0, sr.SearchSortByFields(True))
        ' The result carries only entry IDs, so each one is turned back into a first name with its
        ' own API call.
        Dim firsts = sr.GetEntryIDListCollection().Select(Function(id) ContactFirst(id)).ToArray()
        ' Trace: "Alpha Sort" comes before "Bravo Sort", so Amy is first. Bea and Zed share "Bravo
        ' Sort", and the last name breaks the tie ("Aasorter" before "Sorter"), giving Amy, Bea,
        ' Zed.
        Assert.Equal({"Amy", "Bea", "Zed"}, firsts)
    End Sub

    ''' <summary>
    ''' Loads the contact through the EditGet client and returns its first name. A nonzero DoAction
    ''' result fails the test rather than returning a name.
    ''' </summary>
    Private Shared Function ContactFirst(sEid As String) As String
        Dim r = Req(Of DorvaZa.Contact.EditGetRequest)()
        r.EntryID = sEid
        Dim api As New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(r))
        Return api.ResultObject.Name.First
    End Function

    <Fact>
    Public Sub ContactFolderCacheHoldsOnlyTheFoldersOfTheContact()
        ' The editor's Folders tab and its Modify dialog check every root the cache returns.
        Dim sEid As String = NewContact("Fay", "Folders", "Roots Ltd", bMyPB:=True)
        Dim fc As DorvaZa.FolderCache.Cache = Nothing
        ' fc starts as Nothing and is only read after LoadFolderCacheContact returns 0.
        Assert.Equal(0, DbMainModContact.LoadFolderCacheContact(sEid, fc))
        ' Exactly one unique ID is expected: the current user's ID and "100" joined by a slash, in
        ' the same id/type shape the composite IDs test builds. A second root in the cache fails
        ' the array match.
        Assert.Equal({ApiCredentials.gApiUid & "/100"}, Api.ModelsEx.FolderCacheToListEx.UniqueIDs(fc).ToArray())
    End Sub

    <Fact>
    Public Sub DashboardShowsTheContactTheResultsShow()
        ' The dashboard follows the search result's active contact.
        Dim sEid As String = NewContact("Dan", "Dashboard", "Panel Works", bMyPB:=True)
        Using frm = MainForm()
            frm.SRDisplay.SearchByLastNameLike("Dashboard", False, AccPBSRDisplay.SearchResultIndex_Enum.Current, False, False)
            ' The check goes through WaitFor, so the dashboard's loaded ID may settle after
            ' SearchByLastNameLike returns. The title is then expected to read first name, last
            ' name and " - Personal Dashboard".
            Assert.True(WaitFor(Function() frm.DashboardLoadedRecordID = sEid))
            Assert.Equal("Dan Dashboard - Personal Dashboard", frm.lblDashboardTitleBar.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ContactEditorLaysOutWithoutEnd()
        ' The editor's data panel is docked Fill; its Resize must not fight the dock (editing a contact hung when it did).
        Using frm As New Form With {.Size = New Drawing.Size(700, 400)}
            Dim con As New apiContactDataThin With {.Dock = DockStyle.Fill}
            Dim n As Integer = 0
            ' Counts every SizeChanged on the docked panel.
            AddHandler con.SizeChanged, Sub() n += 1
            frm.Controls.Add(con)
            frm.Show()
            ' About half a second of message pumping lets showing and docking finish first, so the
            ' size changes they cause are not counted.
            For i As Integer = 1 To 50
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Next
            ' The count restarts once layout has settled. In the next 0.3 seconds any SizeChanged
            ' means the panel's Resize and the Fill dock keep changing each other.
            n = 0
            For i As Integer = 1 To 30
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Next
            Assert.Equal(0, n)
            ' Equal heights show the dock, not the Resize handler, set the final size.
            Assert.Equal(frm.ClientSize.Height, con.Height)
        End Using
    End Sub

    <Fact>
    Public Sub CompositeFolderIDsNameTheirRootFolderAndList()
        ' Fixed GUIDs make every composite string below predictable.
        Dim sUid As String = "{11111111-1111-1111-1111-111111111111}", sFid As String = "{22222222-2222-2222-2222-222222222222}"
        Dim sFolder As String = AccFolderUniqueID.MyFolderUniqueID(sUid, sFid)
        Dim sList As String = AccFolderUniqueID.ListUniqueID(sFolder, "{33333333-3333-3333-3333-333333333333}")
        ' A folder ID is the user ID with "/201", a colon, then the folder ID with "/300".
        Assert.Equal(sUid & "/201:" & sFid & "/300", sFolder)
        Assert.True(AccFolderUniqueID.IsMyPBRootUniqueID(AccFolderUniqueID.MyPBRootUniqueID(sUid)))
        ' The folder ID must be classified as a folder only, and as neither a root nor a list.
        Assert.Equal({False, True, False}, {AccFolderUniqueID.IsRootUniqueID(sFolder), AccFolderUniqueID.IsFolderUniqueID(sFolder), AccFolderUniqueID.IsListUniqueID(sFolder)})
        Assert.True(AccFolderUniqueID.IsListUniqueID(sList))
        ' Getting sFolder back unchanged from the list ID shows the list ID embeds the whole
        ' folder ID.
        Assert.Equal(sFolder, AccFolderUniqueID.ParseFolderUniqueIDFromList(sList))
        Dim sRoot As String = "", sF As String = "", sL As String = "", iRootType As Integer, iFolderType As Integer
        Assert.True(AccFolderUniqueID.ParseListUniqueID(sList, sRoot, iRootType, sF, iFolderType, sL))
        ' Trace: sList splits into root sUid with type 201, folder sFid with type 300, and the
        ' third GUID as the list part.
        Assert.Equal({sUid, "201", sFid, "300", "{33333333-3333-3333-3333-333333333333}"}, {sRoot, iRootType.ToString(), sF, iFolderType.ToString(), sL})
    End Sub

    <Fact>
    Public Sub NamesFormatByTheirTokens()
        Dim n As New AccContactNameFormat With {.Title = "Dr", .First = "Ann", .Middle = "Lee", .Last = "Moss", .Post = "PhD", .Nickname = "Annie", .Company = "Moss Co"}
        ' Tokens inside the angle brackets are replaced, and the punctuation between them is kept:
        ' "<Last, First>" gives "Moss, Ann".
        Assert.Equal("Moss, Ann", n.FormatName("<Last, First>"))
        ' MidInit shortens "Lee" to "L." with a period. Post, Nickname and Company are set but
        ' must not appear unless a token asks for them.
        Assert.Equal("Dr Ann L. Moss", n.FormatName("<Title First MidInit Last>"))
        ' Text outside the brackets ("Dear " and ":") passes through unchanged.
        Assert.Equal("Dear Ann:", n.FormatName("Dear <First>:"))
        Assert.Equal("Ann Moss (Annie)", n.FormatName("<First Last (Nick)>"))
    End Sub

End Class
