// Web API stand-in (see ../Program.cs): what the phone book's start and searches read, and the contact
// calls the calendar makes, on the stores in ../PhoneBook.cs.
using System;
using System.Collections.Generic;
using System.Linq;

namespace ApiServer.Api
{
    using DorvaZa.Options;

    public static partial class Options
    {
        public static object PBViewGet(PBViewGetRequest r, Sess s) => new PBViewGetResult { UserID = r.UserID ?? s.Uid, IsDefaultOnly = r.GetDefaultOnly,
            Settings = r.GetDefaultOnly ? null : Pb.Setting<PBViewSettings>(r.UserID ?? s.Uid), DefaultSettings = new PBViewSettings() };
        public static object PBViewSave(PBViewSaveRequest r, Sess s) { Pb.Save(r.UserID ?? s.Uid, r.Settings); return new PBViewSaveResult(); }
        public static object AddinGet(AddinGetRequest r, Sess s) => new AddinGetResult { UserID = r.UserID ?? s.Uid, IsDeprecatedOnly = r.GetDeprecatedOnly,
            Settings = Pb.Setting<AddinSettings>(r.UserID ?? s.Uid), Deprecated = new AddinSettings() };
        public static object AddinSave(AddinSaveRequest r, Sess s) { Pb.Save(r.UserID ?? s.Uid, r.Settings); return new AddinSaveResult(); }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.CatCache;

    public static class CatCache
    {
        /// <summary>Categories the caller may see, with whether they may link contacts to each.</summary>
        public static IEnumerable<CatRec> Seen(Sess s) => Pb.Cats.Values.Where(c => !c.IsAccessOwner || Db.Same(c.OwnerUid, s.Uid) || s.User.IsAdmin
            || c.IsAccessProxy && s.User.ProxyTo.Any(n => Db.Same(n, Db.UserOf(c.OwnerUid)?.UserName)));
        public static bool CanLink(CatRec c, Sess s) => s.User.IsAdmin || Db.Same(c.OwnerUid, s.Uid) || !c.IsAccessPublicReadOnly;
        static CacheItem Item(CatRec c, Sess s) => new CacheItem { CatID = c.CatID, Name = c.Name, ParentCatID = c.ParentCatID, IsDeleted = c.IsDeleted, CanEditLink = CanLink(c, s) };

        public static object CacheList(CacheListRequest r, Sess s) => new CacheListResult { CreateUTCDate = DateTime.UtcNow, CanManageCats = s.User.IsAdmin,
            CatList = Seen(s).Where(c => r.IncludeDeleted || !c.IsDeleted).OrderBy(c => c.Name).Select(c => Item(c, s)).ToList() };

        public static object GetChildren(GetChildrenRequest r, Sess s) => new GetChildrenResult { CreateUTCDate = DateTime.UtcNow, ParentCatID = r.ParentCatID,
            CatList = Seen(s).Where(c => (r.IncludeDeleted || !c.IsDeleted) && Db.Same(c.ParentCatID ?? "", r.ParentCatID ?? "")).OrderBy(c => c.Name).Select(c => Item(c, s)).ToList() };

        public static object DeletedList(DeletedListRequest r, Sess s) => new DeletedListResult { CreateUTCDate = DateTime.UtcNow, CanManageCats = s.User.IsAdmin,
            CatList = Seen(s).Where(c => c.IsDeleted && (r.DaysBack <= 0 || c.DeleteUTCDate >= DateTime.UtcNow.AddDays(-r.DaysBack))).OrderBy(c => c.Name)
                .Select(c => new DeletedItem { CatID = c.CatID, Name = c.Name, ParentCatID = c.ParentCatID, IsDeleted = true, DeleteUid = c.DeleteUid, DeleteUserName = Cal.Name(c.DeleteUid), DeleteUTCDate = c.DeleteUTCDate }).ToList() };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.FolderCache;

    public static class FolderCache
    {
        /// <summary>The roots the request asks for, each with its folders and their lists; with a contact, only the roots, folders and lists holding it.</summary>
        public static Cache Build(CacheRequestBase r, Sess s, string eid = null)
        {
            Func<string, string, RootItem> root = (id, name) => new RootItem { UniqueID = id, Name = name, CanSearch = true, CanEditContactLinks = true, Folders = new List<FolderItem>() };
            var roots = new List<RootItem>();
            if (r.GetMyPB) { var x = root(s.Uid + "/100", "My Phone Book"); x.IsMyPB = true; x.UserID = s.Uid; roots.Add(x); }
            if (r.GetMyFolders) { var x = root(s.Uid + "/201", "My Folders"); x.IsMyFolders = true; x.UserID = s.Uid; x.CanHaveFolders = x.CanManageFolders = true; roots.Add(x); }
            foreach (var u in Db.Acc.Users.Where(u => s.User.ProxyTo.Any(n => Db.Same(n, u.UserName))))
            {
                if (r.GetProxyPB) { var x = root(u.UserID + "/100", Cal.Name(u.UserID) + " Phone Book"); x.IsProxyPB = true; x.UserID = u.UserID; roots.Add(x); }
                if (r.GetProxyFolders && (string.IsNullOrEmpty(r.GetProxyFoldersUserID) || Db.Same(r.GetProxyFoldersUserID, u.UserID)))
                { var x = root(u.UserID + "/201", Cal.Name(u.UserID) + " Folders"); x.IsProxyFolders = x.CanHaveFolders = x.CanManageFolders = true; x.UserID = u.UserID; roots.Add(x); }
            }
            if (r.GetSharedFolders) { var x = root(Pb.NullGuid + "/1", "Shared Folders"); x.IsSharedFolders = true; roots.Add(x); }
            if (r.GetPublicFolders) { var x = root(Pb.NullGuid + "/2", "Public Folders"); x.IsPublicFolders = x.CanHaveFolders = true; x.CanManageFolders = s.User.IsAdmin; roots.Add(x); }
            if (r is CacheListRequest l && l.GetAllContactsFolder) { var x = root(Pb.NullGuid + "/0", "All Contacts"); x.IsAllContacts = true; x.CanEditContactLinks = false; roots.Add(x); }
            foreach (var x in roots.Where(x => x.CanHaveFolders || x.IsSharedFolders))
                x.Folders = Pb.InRoot(x.UniqueID, s.Uid).Where(f => (r.IncludeDeleted || !f.IsDeleted) && (eid == null || Pb.Of(f.FolderID).Contains(eid))).OrderBy(f => f.Name).Select(f =>
                {
                    bool edit = Pb.MayLink(f, s);
                    bool manage = f.IsPublic ? s.User.IsAdmin : !x.IsSharedFolders || f.AccessFullUserIDs.Any(u => Db.Same(u, s.Uid));
                    var uid = x.UniqueID + ":" + f.FolderID + "/300";
                    return new FolderItem { FolderID = f.FolderID, Name = f.Name, UniqueID = uid, IsDeleted = f.IsDeleted, IsInactive = r.IncludeInactiveFolderStatus && ItemList.Flag(s, "Inactive", f.FolderID),
                        IsKeyFolderUser = r.IncludeKeyFolderStatus && ItemList.Flag(s, "Key", f.FolderID), IsKeyFolderCompany = r.IncludeKeyFolderStatus && ItemList.Flag(s, "Key", f.FolderID, true),
                        IsMailingListUser = r.IncludeMailingListStatus && ItemList.Flag(s, "Mailing", f.FolderID), IsMailingListCompany = r.IncludeMailingListStatus && ItemList.Flag(s, "Mailing", f.FolderID, true), IsShared = !f.IsPublic && f.AccessFullUserIDs.Count + f.AccessEditLinksOnlyUserIDs.Count + f.AccessReadOnlyUserIDs.Count > 0,
                        CanSearch = true, CanEditContactLinks = edit, CanDelete = manage, CanManageFolders = manage, CanCreateLists = manage, CanEditProperties = manage,
                        Lists = !r.IncludeLists ? new List<ListItem>() : Pb.Lists.Values.Where(li => Db.Same(li.FolderID, f.FolderID) && (r.IncludeDeleted || !li.IsDeleted) && (eid == null || Pb.Of(li.ListID).Contains(eid)))
                            .OrderBy(li => li.Name).Select(li => new ListItem { ListID = li.ListID, ParentListID = li.ParentListID, Name = li.Name, UniqueID = uid + ";" + li.ListID, IsDeleted = li.IsDeleted,
                                CanSearch = true, CanEditContactLinks = edit, CanDelete = manage, CanEditProperties = manage }).ToList() };
                }).ToList();
            roots.ForEach(x => x.IsInactive = r.IncludeInactiveFolderStatus && ItemList.Flag(s, "Inactive", x.UniqueID));
            if (eid != null) roots.RemoveAll(x => x.UniqueID.EndsWith("/100") ? !Pb.Of(x.UniqueID).Contains(eid) : x.Folders.Count == 0);
            return new Cache { CreateUTCDate = DateTime.UtcNow, Roots = roots };
        }

        public static object CacheList(CacheListRequest r, Sess s) => new CacheListResult { Cache = Build(r, s) };
        public static object CacheContact(CacheContactRequest r, Sess s) => new CacheContactResult { EntryID = r.EntryID, Cache = Build(r, s, r.EntryID) };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ListItems;

    /// <summary>Per-user lists of strings by list type.</summary>
    public static class ListItems
    {
        public static object GetList(GetListRequest r, Sess s)
        {
            r.Key.UserID = r.Key.UserID ?? s.Uid;
            var sel = Pb.Setting<List<string>>(r.Key.UserID, "List" + r.Key.ListType);
            if (sel.Count == 0 && Defaults.TryGetValue(r.Key.ListType, out var d)) sel = d.ToList();
            return new GetListResult { Key = r.Key, Selection = sel };
        }

        /// <summary>What a user's Accelerator Menu picklists hold until the user saves his own.</summary>
        static readonly Dictionary<ListKey.ListType_Enum, string[]> Defaults = new Dictionary<ListKey.ListType_Enum, string[]>
        {
            [ListKey.ListType_Enum.AccMenuEnvelopeContactNames] = Names, [ListKey.ListType_Enum.AccMenuLabelContactNames] = Names,
            [ListKey.ListType_Enum.AccMenuLetterContactNames] = Names, [ListKey.ListType_Enum.AccMenuReportContactNames] = Names,
            [ListKey.ListType_Enum.AccMenuLetterSalutations] = new[] { "Dear <Title Last>:", "Dear <First>:" },
            [ListKey.ListType_Enum.AccMenuLetterClosings] = new[] { "Sincerely,", "Best regards," },
        };
        static string[] Names => new[] { "<Title First Last>", "<First Last>", "<Full Name>" };

        public static object GetLists(GetListsRequest r, Sess s) =>
            new GetListsResult { Results = (r.Requests ?? new List<GetListRequest>()).Select(x => (GetListResult)GetList(x, s)).ToList() };

        public static object SaveList(SaveListRequest r, Sess s)
        {
            r.Key.UserID = r.Key.UserID ?? s.Uid;
            Pb.Save(r.Key.UserID, r.Selection ?? new List<string>(), "List" + r.Key.ListType);
            return new SaveListResult { Key = r.Key, IsSaved = true };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.PBSearchSQL;

    public static class PBSearchSQL
    {
        static List<ResultContact> Rows(IEnumerable<ContactRec> list, int limit) =>
            list.Take(limit > 0 ? limit : int.MaxValue).Select(c => new ResultContact { id = c.EntryID, fn = c.Name.First, ln = c.Name.Last, co = c.Name.Company }).ToList();

        public static T Found<T>(IEnumerable<ContactRec> list, bool byCompany, int limit) where T : SearchResultBase, new() => new T
        {
            IsSortedByCompany = byCompany, IsSortedByName = !byCompany, IsSortedByLastName = !byCompany,
            ResultContacts = Rows(byCompany ? list.OrderBy(c => c.Name.Company).ThenBy(c => c.Name.Last).ThenBy(c => c.Name.First) : list.OrderBy(c => c.Name.Last).ThenBy(c => c.Name.First).ThenBy(c => c.Name.Company), limit)
        };

        /// <summary>Last names that start with the text ("*" for all), in the folder scope.</summary>
        public static object SearchLastNameLike(SearchLastNameLikeRequest r, Sess s)
        {
            var q = (r.LastName ?? "").Trim();
            return Found<SearchLastNameLikeResult>(Pb.Visible(s, r.IsSearchImportFolder ? r.ImportFolderID : r.FolderScopeID).Where(Em.InSearch(r)).Where(c => q == "*" || c.Name.Last.StartsWith(q, StringComparison.OrdinalIgnoreCase)), r.SortByCompany, r.LimitSize);
        }

        public static object SearchCompanyLike(SearchCompanyLikeRequest r, Sess s)
        {
            var q = (r.Company ?? "").Trim();
            return Found<SearchCompanyLikeResult>(Pb.Visible(s, r.IsSearchImportFolder ? r.ImportFolderID : r.FolderScopeID).Where(Em.InSearch(r)).Where(c => q == "*" || c.Name.Company.StartsWith(q, StringComparison.OrdinalIgnoreCase)), true, r.LimitSize);
        }

        /// <summary>Contacts that meet every criterion (see Pb.Match).</summary>
        public static object SearchByCriteria(SearchByCriteriaRequest r, Sess s) => Found<SearchByCriteriaResult>(Pb.Visible(s, r.IsSearchImportFolder ? r.ImportFolderID : r.FolderScopeID).Where(Em.InSearch(r))
            .Where(c => (r.CriteriaIDs ?? new List<SearchCriteriaID>()).All(k => Pb.Match(c, k.ItemID ?? "", k.ItemData ?? ""))), r.SortByCompany, r.LimitSize);

        public static object SearchEntryIDList(SearchEntryIDListRequest r, Sess s) => Found<SearchEntryIDListResult>(Pb.Visible(s, r.IsSearchImportFolder ? r.ImportFolderID : r.FolderScopeID).Where(Em.InSearch(r))
            .Where(c => (r.EntryIDs ?? new List<string>()).Any(id => Db.Same(id, c.EntryID))), r.SortByCompany, r.LimitSize);

        /// <summary>The caller's saved IDs (UserTemp/AddList), sorted by up to three fields (SortByName / SortByCompany stand for name, company).</summary>
        public static object SearchSortUserTemp(SearchSortUserTempRequest r, Sess s)
        {
            var ids = Pb.Setting<List<string>>(s.Uid, "UserTemp" + r.ItemType);
            var list = Pb.Visible(s).Where(c => ids.Contains(c.EntryID, StringComparer.OrdinalIgnoreCase)).OrderBy(c => 0);
            Func<string, string[]> keys = f => f == "SortByName" ? new[] { "PNA_Last", "PNA_First", "PNA_Company" } : f == "SortByCompany" ? new[] { "PNA_Company", "PNA_Last", "PNA_First" } : new[] { f };
            foreach (var (f, desc) in new[] { (r.FieldID1, r.SortDescendingFieldID1), (r.FieldID2, r.SortDescendingFieldID2), (r.FieldID3, r.SortDescendingFieldID3) }
                .Where(x => !string.IsNullOrEmpty(x.Item1)).SelectMany(x => keys(x.Item1).Select(k => (k, x.Item2))))
                list = desc ? list.ThenByDescending(c => Pb.Value(c, f, 1)) : list.ThenBy(c => Pb.Value(c, f, 1));
            if (r.ClearUserTempAfterSearch) Pb.Save(s.Uid, new List<string>(), "UserTemp" + r.ItemType);
            return new SearchSortUserTempResult { ResultContacts = Rows(list, r.LimitSize) };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.UserTemp;

    public static class UserTemp
    {
        public static object AddList(AddListRequest r, Sess s)
        {
            var uid = r.UserID ?? s.Uid;
            var ids = r.ClearFirst ? new List<string>() : Pb.Setting<List<string>>(uid, "UserTemp" + r.ItemType);
            ids.AddRange(r.Ids ?? new List<string>());
            Pb.Save(uid, ids, "UserTemp" + r.ItemType);
            return new AddListResult { UserID = uid, ItemType = r.ItemType };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactData;

    public static class ContactData
    {
        static ContactItem Item(string id, List<FieldItem> fields, Sess s)
        {
            var c = Pb.Contacts.Get(id);
            bool denied = c != null && c.Access.IsOwnerOnly && !Db.Same(c.OwnerUid, s.Uid);
            return new ContactItem { EntryID = id, ContactNotFound = c == null, ContactAccessDenied = denied, IsDeleted = c?.IsDeleted ?? false,
                Values = c == null || denied ? new List<string>() : (fields ?? new List<FieldItem>()).Select(f => Pb.Value(c, f.FieldID, f.FieldOrder + 1)).ToList() };
        }

        /// <summary>The asked fields' values of each contact, in the order asked (FieldOrder counts from 0).</summary>
        public static object GetList(GetListRequest r, Sess s) => new GetListResult { Contacts = (r.EntryIDs ?? new List<string>()).Select(id => Item(id, r.Fields, s)).ToList() };
        public static object GetContact(GetContactRequest r, Sess s) => new GetContactResult { Contact = Item(r.EntryID, r.Fields, s) };

        /// <summary>Which of the contacts are in the given (key) folders.</summary>
        public static object GetColorList(GetColorListRequest r, Sess s)
        {
            Func<List<string>, List<string>> inAny = f => (r.EntryIDs ?? new List<string>()).Where(e => (f ?? new List<string>()).Any(x => Pb.Of(Pb.Key(x)).Contains(e))).ToList();
            return new GetColorListResult { UserFolderEntryIDs = inAny(r.UserFolderIDs), CompanyFolderEntryIDs = inAny(r.CompanyFolderIDs) };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.PBSearch;

    public static partial class PBSearch
    {
        static ContactItem Item(ContactRec c) => new ContactItem { EntryID = c.EntryID, FirstName = c.Name.First, LastName = c.Name.Last, Company = c.Name.Company };

        /// <summary>Contacts that share the first and last name, or the company, of a new one.</summary>
        public static object SearchDup(SearchDupRequest r, Sess s)
        {
            Func<string, string, bool> eq = (a, b) => !string.IsNullOrWhiteSpace(b) && string.Equals((a ?? "").Trim(), b.Trim(), StringComparison.OrdinalIgnoreCase);
            return new SearchDupResult { Contacts = Pb.Visible(s).Where(c => eq(c.Name.Last, r.LastName) && (string.IsNullOrWhiteSpace(r.FirstName) || eq(c.Name.First, r.FirstName)) || eq(c.Name.Company, r.Company))
                .OrderBy(c => c.Name.Last).ThenBy(c => c.Name.First).Take(r.MaxCount > 0 ? r.MaxCount : int.MaxValue).Select(Item).ToList() };
        }

        /// <summary>Deleted contacts of the given owners (or creators), newest first.</summary>
        public static object DeletedContact(DeletedContactRequest r, Sess s) => new DeletedContactResult
        {
            Contacts = Pb.Visible(s, null, true).Where(c => (r.DaysBack <= 0 || c.DeleteUTCDate >= DateTime.UtcNow.AddDays(-r.DaysBack))
                    && (r.UserIDs == null || r.UserIDs.Count == 0 || r.UserIDs.Any(u => Db.Same(u, r.SearchByOwnerUserID ? c.OwnerUid : c.Created.CreateUid))))
                .OrderByDescending(c => c.DeleteUTCDate).Take(r.MaxCount > 0 ? r.MaxCount : int.MaxValue)
                .Select(c => new DeletedContactItem { EntryID = c.EntryID, FirstName = c.Name.First, LastName = c.Name.Last, Company = c.Name.Company, OwnerUid = c.OwnerUid, DeleteUid = c.DeleteUid, DeleteUTCDate = c.DeleteUTCDate }).ToList()
        };

        /// <summary>Names that start with each given part, in the caller's phone book or everywhere.</summary>
        public static object Simple(SimpleRequest r, Sess s)
        {
            Func<string, string, bool> starts = (v, q) => string.IsNullOrWhiteSpace(q) || (v ?? "").StartsWith(q.Trim(), StringComparison.OrdinalIgnoreCase);
            return new SimpleResult { Contacts = Pb.Visible(s, r.MyPhoneBook ? s.Uid + "/100" : null)
                .Where(c => starts(c.Name.First, r.FirstName) && starts(c.Name.Last, r.LastName) && starts(c.Name.Company, r.Company))
                .OrderBy(c => c.Name.Last).ThenBy(c => c.Name.First).Take(r.MaxCount > 0 ? r.MaxCount : int.MaxValue)
                .Select(Item).ToList() };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Contact;

    public static partial class Contact
    {
        /// <summary>The asked sections (others come back empty); a lock when asked, unless another user holds one.</summary>
        public static object EditGet(EditGetRequest r, Sess s)
        {
            var c = Pb.Contacts.Get(r.EntryID);
            if (c == null) return new EditGetResult { EntryID = r.EntryID, NotFound = true };
            var v = Pb.ForCaller(c, s);
            if (!r.GetAddress) v.Addresses.Clear();
            if (!r.GetPhone) v.Phones.Clear();
            if (!r.GetEmail) v.Emails.Clear();
            if (!r.GetWeb) v.Webs.Clear();
            if (!r.GetNotes) v.Notes = "";
            if (!r.GetMyNotes) v.MyNotes = "";
            if (!r.GetCustoms) v.Customs.Clear();
            if (!r.GetCatLinks) v.CatLinks.Clear();
            v.LockRequest = r.LockRequest;
            if (r.LockRequest && Pb.Locks.TryGetValue(c.EntryID, out var l) && !Db.Same(l.Uid, s.Uid))
            { v.LockDenied = v.CanForceUnlockNow = true; v.LockedByLockID = l.LockID; v.LockedByUserName = Cal.Name(l.Uid); v.LockedByUTCDate = l.Utc; }
            else if (r.LockRequest) { v.IsLocked = true; v.LockID = Db.NewId(); Pb.Locks[c.EntryID] = (v.LockID, s.Uid, DateTime.UtcNow); }
            v.AlreadyDeleted = c.IsDeleted;
            return Cal.Convert<EditGetResult>(v);
        }

        public static object NewContact(NewContactRequest r, Sess s)
        {
            var c = Pb.New(s);
            c.Name = new NameItem { Title = r.Title ?? "", First = r.FirstName ?? "", Middle = r.MiddleName ?? "", Last = r.LastName ?? "", Post = r.PostName ?? "", Company = r.Company ?? "" };
            foreach (var (type, no) in new[] { ("Mobile", r.PhoneMobile), ("Business", r.PhoneBusiness), ("Home", r.PhoneHome), ("Other", r.PhoneOther) })
                if (!string.IsNullOrWhiteSpace(no)) c.Phones.Add(new PhoneItem { RecordID = Db.NewId(), Order = c.Phones.Count + 1, Type = type, Number = no });
            if (!string.IsNullOrWhiteSpace(r.Email)) c.Emails.Add(new EmailItem { RecordID = Db.NewId(), Order = 1, Type = "Business", Address = r.Email });
            if (!string.IsNullOrWhiteSpace(r.Website)) c.Webs.Add(new WebItem { RecordID = Db.NewId(), Order = 1, Type = "Business", Address = r.Website });
            if (new[] { r.StreetA, r.StreetB, r.City, r.State, r.Zip, r.County, r.Country, r.Position, r.Dept }.Any(x => !string.IsNullOrWhiteSpace(x)))
                c.Addresses.Add(new AddressItem { RecordID = Db.NewId(), Order = 1, Type = r.IsHomeAddress ? "Home" : "Business", Company = r.IsHomeAddress ? "" : r.Company ?? "",
                    Position = r.Position ?? "", Dept = r.Dept ?? "", StreetA = r.StreetA ?? "", StreetB = r.StreetB ?? "", City = r.City ?? "", State = r.State ?? "", Zip = r.Zip ?? "", County = r.County ?? "", Country = r.Country ?? "" });
            c.Notes = r.Notes ?? "";
            if (r.AddToMyPB) Pb.Of(s.Uid + "/100").Add(c.EntryID);
            return new NewContactResult { IsSaved = true, NewEntryID = c.EntryID, NewFirstName = c.Name.First, NewLastName = c.Name.Last, NewCompanyListing = c.Name.Company };
        }

        /// <summary>A new owner, or none (an empty or null-GUID owner leaves the contact unowned).</summary>
        public static object SetOwner(SetOwnerRequest r, Sess s)
        {
            var c = Pb.Contacts.Get(r.EntryID);
            bool change = c != null && !Db.Same(c.OwnerUid, r.NewOwnerUid ?? "");
            if (change) { c.OwnerUid = r.NewOwnerUid ?? ""; c.Created.EditUid = s.Uid; c.Created.EditUTCDate = DateTime.UtcNow; }
            return new SetOwnerResult { EntryID = r.EntryID, IsChanged = change, NotFound = c == null };
        }
    }
}
