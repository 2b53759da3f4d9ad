Imports System.Reflection
Imports QUAVABEX

''' <summary>
''' The phone book's core jobs, each through the program's own helpers and API client against the
''' stand-in, on contacts the test makes.
''' </summary>
<Collection("StandIn")>
Public Class CoreJobTests

    Public Sub New(fixture As StandInFixture)
    End Sub

    ''' <summary>A new contact as the new-contact form saves it (Contact/NewContact).</summary>
    Private Shared Function NewContact(sFirst As String, sLast As String, sCompany As String, Optional bMyPB As Boolean = False) As String
        Dim req As New DorvaZa.Contact.NewContactRequest With {
            .aid = ApiCredentials.gApiAid, .sid = ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id,
            .AddToMyPB = bMyPB, .FirstName = sFirst, .LastName = sLast, .Company = sCompany, .City = "Springfield", .Zip = "62701"}
        Dim api As New OaApiClient.Contact.NewContact(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(req))
        Return api.ResultObject.NewEntryID
    End Function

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
        Assert.Equal({sEid}, Search("PNA_Eid", Chr(34) & sEid & Chr(34)).GetEntryIDListCollection().ToArray())
    End Sub

    <Fact>
    Public Sub SortByCompanyKeepsEveryContactAndOrdersThem()
        ' RESULTS > Sort by "Company (then Last Name, First Name)" sorts on the server (SortByCompany).
        NewContact("Zed", "Sorter", "Bravo Sort")
        NewContact("Amy", "Sorter", "Alpha Sort")
        NewContact("Bea", "Aasorter", "Bravo Sort")
        Dim sr As AccPBSearchResult = Search("PNA_Last", "*sorter")
        sr.SortByFieldsClear()
        Assert.True(sr.SortByFieldsAdd("SortByCompany", False))
        Assert.Equal(0, sr.SearchSortByFields(True))
        Dim firsts = sr.GetEntryIDListCollection().Select(Function(id) ContactFirst(id)).ToArray()
        Assert.Equal({"Amy", "Bea", "Zed"}, firsts)
    End Sub

    Private Shared Function ContactFirst(sEid As String) As String
        Dim req As New DorvaZa.Contact.EditGetRequest With {.aid = ApiCredentials.gApiAid, .sid = ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id, .EntryID = sEid}
        Dim api As New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, api.DoAction(req))
        Return api.ResultObject.Name.First
    End Function

    <Fact>
    Public Sub ContactFolderCacheHoldsOnlyTheFoldersOfTheContact()
        ' The editor's Folders tab and its Modify dialog check every root the cache returns.
        Dim sEid As String = NewContact("Fay", "Folders", "Roots Ltd", True)
        Dim fc As DorvaZa.FolderCache.Cache = Nothing
        Assert.Equal(0, DbMainModContact.LoadFolderCacheContact(sEid, fc))
        Assert.Equal({ApiCredentials.gApiUid & "/100"}, Api.ModelsEx.FolderCacheToListEx.UniqueIDs(fc).ToArray())
    End Sub

    <Fact>
    Public Sub DashboardHtmlIsMadeFromTheContact()
        Dim sEid As String = NewContact("Dan", "Dashboard", "Panel Works")
        Dim sError As String = ""
        Dim r = ApiDashboardHtml.GetContactInfo(sEid, True, True, "", False, sError)
        Assert.True(r IsNot Nothing, sError)
        Assert.Contains("Dashboard", r.Html)
        Assert.Contains("Panel Works", r.Html)
    End Sub

    <Fact>
    Public Sub ContactEditorLaysOutWithoutEnd()
        ' The editor's data panel is docked Fill; its Resize must not fight the dock (J10 hung).
        Using frm As New Form With {.Size = New Drawing.Size(700, 400)}
            Dim con As New apiContactDataThin With {.Dock = DockStyle.Fill}
            Dim n As Integer = 0
            AddHandler con.SizeChanged, Sub() n += 1
            frm.Controls.Add(con)
            frm.Show()
            For i As Integer = 1 To 50
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Next
            n = 0
            For i As Integer = 1 To 30
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Next
            Assert.Equal(0, n)
            Assert.Equal(frm.ClientSize.Height, con.Height)
        End Using
    End Sub

    <Fact>
    Public Sub WindowLeftDisabledByAHiddenDialogIsEnabledAgain()
        ' Under Mono a dialog that ends with Hide leaves the window under it disabled; the start's
        ' Idle handler enables it once no dialog is shown.
        Dim handler As MethodInfo = GetType(DbmainFrm).Assembly.GetType("QUAVABEX.modFormsAfterDialog").GetMethod("EnableFormsAfterDialog", BindingFlags.NonPublic Or BindingFlags.Static)
        Using frm As New Form
            frm.Show()
            frm.Enabled = False
            handler.Invoke(Nothing, {Nothing, EventArgs.Empty})
            Assert.True(frm.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CompositeFolderIDsNameTheirRootFolderAndList()
        Dim sUid As String = "{11111111-1111-1111-1111-111111111111}", sFid As String = "{22222222-2222-2222-2222-222222222222}"
        Dim sFolder As String = AccFolderUniqueID.MyFolderUniqueID(sUid, sFid)
        Dim sList As String = AccFolderUniqueID.ListUniqueID(sFolder, "{33333333-3333-3333-3333-333333333333}")
        Assert.Equal(sUid & "/201:" & sFid & "/300", sFolder)
        Assert.True(AccFolderUniqueID.IsMyPBRootUniqueID(AccFolderUniqueID.MyPBRootUniqueID(sUid)))
        Assert.Equal({False, True, False}, {AccFolderUniqueID.IsRootUniqueID(sFolder), AccFolderUniqueID.IsFolderUniqueID(sFolder), AccFolderUniqueID.IsListUniqueID(sFolder)})
        Assert.True(AccFolderUniqueID.IsListUniqueID(sList))
        Assert.Equal(sFolder, AccFolderUniqueID.ParseFolderUniqueIDFromList(sList))
        Dim sRoot As String = "", sF As String = "", sL As String = "", iRootType As Integer, iFolderType As Integer
        Assert.True(AccFolderUniqueID.ParseListUniqueID(sList, sRoot, iRootType, sF, iFolderType, sL))
        Assert.Equal({sUid, "201", sFid, "300", "{33333333-3333-3333-3333-333333333333}"}, {sRoot, iRootType.ToString(), sF, iFolderType.ToString(), sL})
    End Sub

    <Fact>
    Public Sub NamesFormatByTheirTokens()
        Dim n As New AccContactNameFormat With {.Title = "Dr", .First = "Ann", .Middle = "Lee", .Last = "Moss", .Post = "PhD", .Nickname = "Annie", .Company = "Moss Co"}
        Assert.Equal("Moss, Ann", n.FormatName("<Last, First>"))
        Assert.Equal("Dr Ann L. Moss", n.FormatName("<Title First MidInit Last>"))
        Assert.Equal("Dear Ann:", n.FormatName("Dear <First>:"))
        Assert.Equal("Ann Moss (Annie)", n.FormatName("<First Last (Nick)>"))
    End Sub

End Class
