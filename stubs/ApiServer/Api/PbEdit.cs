// Web API stand-in (see ../Program.cs): editing contacts, categories, folders, lists and their links, on the
// stores in ../PhoneBook.cs.
using System;
using System.Collections.Generic;
using System.Linq;

namespace ApiServer.Api
{
    using DorvaZa.Contact;

    public static partial class Contact
    {
        /// <summary>Edits, additions and deletions of one section, by RecordID, kept in Order.</summary>
        static bool Apply<T>(List<T> list, List<T> edited, List<T> added, List<T> deleted) where T : OrderedItemBase
        {
            int n = list.Count;
            foreach (var d in deleted ?? new List<T>()) list.RemoveAll(x => Db.Same(x.RecordID, d.RecordID));
            foreach (var e in edited ?? new List<T>()) { int i = list.FindIndex(x => Db.Same(x.RecordID, e.RecordID)); if (i >= 0) list[i] = e; }
            foreach (var a in added ?? new List<T>()) { a.RecordID = Db.NewId(); list.Add(a); }
            list.Sort((a, b) => a.Order.CompareTo(b.Order));
            return n != list.Count || (edited?.Count ?? 0) + (added?.Count ?? 0) > 0;
        }

        /// <summary>Only the flagged parts change; a lock held by another ID refuses the update.</summary>
        public static object EditUpdate(EditUpdateRequest r, Sess s)
        {
            var c = Pb.Contacts.Get(r.EntryID);
            if (c == null) return new EditUpdateResult { EntryID = r.EntryID, NotFound = true };
            if (!string.IsNullOrEmpty(r.LockID) && Pb.Locks.TryGetValue(c.EntryID, out var l) && !Db.Same(l.LockID, r.LockID))
                return new EditUpdateResult { EntryID = c.EntryID, InvalidLockID = true };
            bool changed = false;
            if (r.UpdateAccess && r.Access != null) { c.Access = r.Access; changed = true; }
            if (r.UpdateName && r.Name != null) { var refer = c.Name.ReferBy; c.Name = r.Name; if (!r.UpdateReferBy) c.Name.ReferBy = refer; changed = true; }
            else if (r.UpdateReferBy && r.Name != null) { c.Name.ReferBy = r.Name.ReferBy; changed = true; }
            if (r.UpdateAddress) changed |= Apply(c.Addresses, r.AddressesEdited, r.AddressesNew, r.AddressesDeleted);
            if (r.UpdatePhone) changed |= Apply(c.Phones, r.PhonesEdited, r.PhonesNew, r.PhonesDeleted);
            if (r.UpdateEmail) changed |= Apply(c.Emails, r.EmailsEdited, r.EmailsNew, r.EmailsDeleted);
            if (r.UpdateWeb) changed |= Apply(c.Webs, r.WebsEdited, r.WebsNew, r.WebsDeleted);
            if (r.UpdateCustom)
                foreach (var x in (r.CustomsDeleted ?? new List<CustomItem>()).Concat(r.CustomsEdited ?? new List<CustomItem>()).Concat(r.CustomsNew ?? new List<CustomItem>()))
                { c.Customs.RemoveAll(y => Db.Same(y.FieldID, x.FieldID)); if (r.CustomsDeleted?.Contains(x) != true) c.Customs.Add(x); changed = true; }
            if (r.UpdateCatLink) changed |= CatLinks.Link(c, r.CatLinksAdd, true) | CatLinks.Link(c, r.CatLinksRemove, false);
            if (r.UpdateNotes) { c.Notes = r.Notes ?? ""; changed = true; }
            if (r.UpdateMyNotes) { Pb.Save(s.Uid, new Pb.Note { Text = r.MyNotes ?? "" }, "MyNotes|" + c.EntryID); changed = true; }
            if (changed || r.UpdateEditDate) { c.Created.EditUid = s.Uid; c.Created.EditUTCDate = DateTime.UtcNow; c.Details.EditUTCDate = DateTime.UtcNow; c.Details.EditDate = Cal.Now; }
            if (r.Unlock) Pb.Locks.Remove(c.EntryID);
            return new EditUpdateResult { EntryID = c.EntryID, IsChanged = changed };
        }

        public static object Unlock(UnlockRequest r, Sess s)
        {
            foreach (var k in Pb.Locks.Where(p => r.ByEntryID && Db.Same(p.Key, r.EntryID) || r.ByLockID && Db.Same(p.Value.LockID, r.LockID)).Select(p => p.Key).ToList()) Pb.Locks.Remove(k);
            return new UnlockResult();
        }

        public static object Delete(DeleteRequest r, Sess s)
        {
            var c = Pb.Contacts.Get(r.EntryID);
            if (c != null) { c.IsDeleted = true; c.DeleteUid = s.Uid; c.DeleteUTCDate = DateTime.UtcNow; }
            return new DeleteResult { EntryID = r.EntryID, IsDeleted = c != null, NotFound = c == null };
        }

        static bool Drop<T>(string eid, Func<ContactRec, List<T>> list, string rid) where T : OrderedItemBase
        {
            var c = Pb.Contacts.Get(eid);
            return c != null && list(c).RemoveAll(x => Db.Same(x.RecordID, rid)) > 0;
        }
        public static object DeleteAddress(DeleteAddressRequest r, Sess s) => new DeleteAddressResult { EntryID = r.EntryID, RecordID = r.RecordID, IsDeleted = Drop(r.EntryID, c => c.Addresses, r.RecordID) };
        public static object DeletePhone(DeletePhoneRequest r, Sess s) => new DeletePhoneResult { EntryID = r.EntryID, RecordID = r.RecordID, IsDeleted = Drop(r.EntryID, c => c.Phones, r.RecordID) };
        public static object DeleteEmail(DeleteEmailRequest r, Sess s) => new DeleteEmailResult { EntryID = r.EntryID, RecordID = r.RecordID, IsDeleted = Drop(r.EntryID, c => c.Emails, r.RecordID) };
        public static object DeleteWeb(DeleteWebRequest r, Sess s) => new DeleteWebResult { EntryID = r.EntryID, RecordID = r.RecordID, IsDeleted = Drop(r.EntryID, c => c.Webs, r.RecordID) };

        /// <summary>Brings contacts back, into a new My Folder when asked.</summary>
        public static object UndeleteList(UndeleteListRequest r, Sess s)
        {
            var back = (r.EntryIDs ?? new List<string>()).Select(Pb.Contacts.Get).Where(c => c != null && c.IsDeleted).ToList();
            back.ForEach(c => c.IsDeleted = false);
            var res = new UndeleteListResult { RestoredEntryIDs = back.Select(c => c.EntryID).ToList() };
            if (r.DoRestoreToFolder)
            {
                var f = Folder.New(s, r.RestoreFolderName, false);
                Pb.Of(f.FolderID).UnionWith(res.RestoredEntryIDs);
                res.RestoreFolderCreated = true; res.RestoreRootID = s.Uid; res.RestoreRootType = 201; res.RestoreFolderID = f.FolderID; res.RestoreFolderType = 300; res.RestoreFolderName = f.Name;
            }
            return res;
        }

        /// <summary>A new contact with the given name, and the chosen parts of another.</summary>
        public static object CopyContact(CopyContactRequest r, Sess s)
        {
            var from = Pb.Contacts.Get(r.CopyEntryID);
            if (from == null) return new CopyContactResult { NotFound = true };
            var c = Pb.New(s);
            var d = Db.Copy(from);
            c.Name = new NameItem { Title = r.Title ?? "", First = r.FirstName ?? "", Middle = r.MiddleName ?? "", Last = r.LastName ?? "", Post = r.PostName ?? "", Company = r.Company ?? "" };
            c.Notes = r.Notes ?? "";
            c.Access = d.Access;
            if (r.CopyAddress) c.Addresses = d.Addresses;
            if (r.CopyPhone) c.Phones = d.Phones;
            if (r.CopyEmail) c.Emails = d.Emails;
            if (r.CopyWeb) c.Webs = d.Webs;
            if (r.CopyCustom) c.Customs = d.Customs;
            if (r.CopyCats) c.CatLinks = d.CatLinks;
            foreach (var x in c.Addresses.Cast<OrderedItemBase>().Concat(c.Phones).Concat(c.Emails).Concat(c.Webs)) x.RecordID = Db.NewId();
            if (r.CopyFolders) foreach (var m in Pb.Members.Values.Where(m => m.Contains(from.EntryID)).ToList()) m.Add(c.EntryID);
            if (r.AddToMyPB) Pb.Of(s.Uid + "/100").Add(c.EntryID);
            return new CopyContactResult { IsSaved = true, NewEntryID = c.EntryID, NewFirstName = c.Name.First, NewLastName = c.Name.Last, NewCompanyListing = c.Name.Company };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Cat;

    public static class Cat
    {
        public static object Create(CreateRequest r, Sess s)
        {
            var c = new CatRec { Name = r.Name, ParentCatID = r.ParentCatID, OwnerUid = r.OwnerUid ?? s.Uid, IsAccessOwner = r.IsAccessOwner, IsAccessProxy = r.IsAccessProxy,
                IsAccessPublicReadOnly = r.IsAccessPublicReadOnly, IsAccessPublic = !(r.IsAccessOwner || r.IsAccessProxy || r.IsAccessPublicReadOnly) };
            c.Touch(s);
            c.CatID = Pb.Cats.Add(c);
            return new CreateResult { CatID = c.CatID, Name = c.Name, ParentCatID = c.ParentCatID };
        }

        /// <summary>Deletes the category and those under it.</summary>
        public static object Delete(DeleteRequest r, Sess s)
        {
            var c = Pb.Cats.Get(r.CatID);
            foreach (var x in Tree(c)) x.Touch(s, true);
            return new DeleteResult { CatID = r.CatID, NotFound = c == null };
        }

        static IEnumerable<CatRec> Tree(CatRec c) => c == null ? new CatRec[0] : new[] { c }.Concat(Pb.Cats.Values.Where(x => Db.Same(x.ParentCatID, c.CatID)).SelectMany(Tree));

        public static object Undelete(UndeleteRequest r, Sess s)
        {
            var c = Pb.Cats.Get(r.CatID);
            foreach (var x in r.IncludeSubCats ? Tree(c) : new[] { c }.Where(x => x != null)) x.Touch(s, false);
            return new UndeleteResult { CatID = r.CatID, NotFound = c == null };
        }

        public static object Properties(PropertiesRequest r, Sess s)
        {
            var c = Pb.Cats.Get(r.CatID);
            if (c == null) return new PropertiesResult { CatID = r.CatID, NotFound = true };
            var p = Cal.Convert<PropertiesResult>(c);
            bool mine = Db.Same(c.OwnerUid, s.Uid) || s.User.IsAdmin;
            p.CanEditCatName = p.CanEditAccess = mine;
            p.OwnerName = Cal.Name(c.OwnerUid); p.CreateName = Cal.Name(c.CreateUid); p.EditName = Cal.Name(c.EditUid);
            p.CreateUtcDate = c.CreateUTCDate; p.EditUtcDate = c.EditUTCDate; p.CreateDate = c.CreateUTCDate.ToLocalTime(); p.EditDate = c.EditUTCDate.ToLocalTime();
            p.Owners = Cal.Users(s);
            return p;
        }

        public static object Update(UpdateRequest r, Sess s)
        {
            var c = Pb.Cats.Get(r.CatID);
            if (c == null) return new UpdateResult { CatID = r.CatID, NotFound = true };
            if (r.UpdateName) c.Name = r.Name;
            if (r.UpdateOwner) c.OwnerUid = r.OwnerUid;
            if (r.UpdateAccess) { c.IsAccessOwner = r.IsAccessOwner; c.IsAccessProxy = r.IsAccessProxy; c.IsAccessPublicReadOnly = r.IsAccessPublicReadOnly; c.IsAccessPublic = r.IsAccessPublic; }
            c.Touch(s);
            return new UpdateResult { CatID = c.CatID, IsSaved = true };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.CatLinks;

    public static class CatLinks
    {
        /// <summary>Links (add) or unlinks a contact and categories; true when something changed.</summary>
        public static bool Link(ContactRec c, List<string> cats, bool add)
        {
            bool changed = false;
            foreach (var id in cats ?? new List<string>())
            {
                bool has = c.CatLinks.Any(l => Db.Same(l.CatID, id));
                if (add && !has && Pb.Cats.Get(id) is CatRec k) { c.CatLinks.Add(new DorvaZa.Contact.CatLinkItem { CatID = k.CatID, Name = k.Name, ParentCatID = k.ParentCatID ?? "" }); changed = true; }
                if (!add && has) { c.CatLinks.RemoveAll(l => Db.Same(l.CatID, id)); changed = true; }
            }
            return changed;
        }

        public static object Add(AddRequest r, Sess s)
        {
            foreach (var c in (r.EntryIDs ?? new List<string>()).Select(Pb.Contacts.Get).Where(c => c != null)) Link(c, new List<string> { r.CatID }, true);
            return new AddResult { CatID = r.CatID };
        }

        public static object Delete(DeleteRequest r, Sess s)
        {
            foreach (var c in (r.EntryIDs ?? new List<string>()).Select(Pb.Contacts.Get).Where(c => c != null)) Link(c, new List<string> { r.CatID }, false);
            return new DeleteResult { CatID = r.CatID };
        }

        public static object Clear(ClearRequest r, Sess s)
        {
            foreach (var c in Pb.Contacts.Values) Link(c, new List<string> { r.CatID }, false);
            return new ClearResult { CatID = r.CatID };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Folder;

    public static class Folder
    {
        public static FolderRec New(Sess s, string name, bool isPublic, string owner = null)
        {
            var f = new FolderRec { Name = name, IsPublic = isPublic, OwnerUid = isPublic ? null : owner ?? s.Uid };
            f.Touch(s);
            f.FolderID = Pb.Folders.Add(f);
            return f;
        }

        public static object MyFolderCreate(MyFolderCreateRequest r, Sess s) => new MyFolderCreateResult { FolderID = New(s, r.Name, false, string.IsNullOrEmpty(r.UserID) ? null : r.UserID).FolderID };
        public static object PublicCreate(PublicCreateRequest r, Sess s) => new PublicCreateResult { FolderID = New(s, r.Name, true).FolderID };

        /// <summary>Who may edit a folder (and its lists): a public one the administrator, another the owner and those with full access.</summary>
        public static bool MayEdit(FolderRec f, Sess s) => f != null && (f.IsPublic ? s.User.IsAdmin : Db.Same(f.OwnerUid, s.Uid) || f.AccessFullUserIDs.Any(u => Db.Same(u, s.Uid)));

        static T EditGet<T>(string id, Sess s) where T : ResultBaseEditGet, new()
        {
            var f = Pb.Folders.Get(id);
            if (f == null) return new T { FolderID = id ?? "", NotFound = true };
            var g = Cal.Convert<T>(f);
            g.CanEdit = MayEdit(f, s);
            return g;
        }
        public static object MyFolderEditGet(MyFolderEditGetRequest r, Sess s) => EditGet<MyFolderEditGetResult>(r.FolderID, s);
        public static object PublicEditGet(PublicEditGetRequest r, Sess s) => EditGet<PublicEditGetResult>(r.FolderID, s);

        public static object MyFolderEditUpdate(MyFolderEditUpdateRequest r, Sess s)
        {
            var f = Pb.Folders.Get(r.FolderID);
            if (f == null) return new MyFolderEditUpdateResult { FolderID = r.FolderID, NotFound = true };
            f.Name = r.Name ?? f.Name;
            if (r.UpdateAccess) { f.AccessFullUserIDs = r.AccessFullUserIDs ?? new List<string>(); f.AccessEditLinksOnlyUserIDs = r.AccessEditLinksOnlyUserIDs ?? new List<string>(); f.AccessReadOnlyUserIDs = r.AccessReadOnlyUserIDs ?? new List<string>(); }
            f.Touch(s);
            return new MyFolderEditUpdateResult { FolderID = f.FolderID };
        }

        public static object PublicEditUpdate(PublicEditUpdateRequest r, Sess s)
        {
            var f = Pb.Folders.Get(r.FolderID);
            if (f == null) return new PublicEditUpdateResult { FolderID = r.FolderID, NotFound = true };
            f.Name = r.Name ?? f.Name;
            if (r.UpdateAccess) { f.IsAccessReadOnly = r.IsAccessReadOnly; f.AccessFullUserIDs = r.AccessFullUserIDs ?? new List<string>(); }
            f.Touch(s);
            return new PublicEditUpdateResult { FolderID = f.FolderID };
        }

        public static object Delete(DeleteRequest r, Sess s)
        {
            var f = Pb.Folders.Get(r.FolderID);
            bool may = f != null && (f.IsPublic ? s.User.IsAdmin : Db.Same(f.OwnerUid, s.Uid) || s.User.ProxyTo.Any(n => Db.Same(n, Db.UserOf(f.OwnerUid)?.UserName)));
            if (may && !r.TestForRightsOnly) f.Touch(s, true);
            return new DeleteResult { FolderID = r.FolderID, NotFound = f == null, PermissionDenied = f != null && !may };
        }

        public static object DeletedItems(DeletedItemsRequest r, Sess s) => new DeletedItemsResult
        {
            DaysBack = r.DaysBack,
            Folders = Pb.Folders.Values.Where(f => f.IsDeleted && (f.IsPublic || Db.Same(f.OwnerUid, s.Uid)) && (r.DaysBack <= 0 || f.DeleteUTCDate >= DateTime.UtcNow.AddDays(-r.DaysBack)))
                .Select(f => new DeletedItem { RootID = f.IsPublic ? Pb.NullGuid : f.OwnerUid, RootType = f.IsPublic ? 2 : 201, RootName = f.IsPublic ? "Public Folders" : "My Folders",
                    FolderID = f.FolderID, FolderName = f.Name, DeleteUid = f.DeleteUid, DeleteUserName = Cal.Name(f.DeleteUid), DeleteUTCDate = f.DeleteUTCDate }).ToList()
        };

        public static object Undelete(UndeleteRequest r, Sess s)
        {
            var f = Pb.Folders.Get(r.FolderID);
            if (f == null) return new UndeleteResult { FolderID = r.FolderID, NotFound = true };
            f.Touch(s, false);
            if (r.IncludeLists) foreach (var l in Pb.Lists.Values.Where(l => Db.Same(l.FolderID, f.FolderID) && l.IsDeleted)) l.Touch(s, false);
            return new UndeleteResult { FolderID = f.FolderID, FolderName = f.Name, IsPublicFolder = f.IsPublic.ToString() };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Lists;

    public static class Lists
    {
        static ListRec New(Sess s, string name, string folder, string parent)
        {
            // A list at the top of its folder has the all-zero parent, as the folder tree looks for it.
            var l = new ListRec { Name = name, FolderID = folder, ParentListID = string.IsNullOrEmpty(parent) ? Pb.NullGuid : parent };
            l.Touch(s);
            l.ListID = Pb.Lists.Add(l);
            return l;
        }
        public static object MyListCreate(MyListCreateRequest r, Sess s) => new MyListCreateResult { ListID = New(s, r.Name, r.FolderID, r.ParentListID).ListID };
        public static object PublicCreate(PublicCreateRequest r, Sess s) => new PublicCreateResult { ListID = New(s, r.Name, r.FolderID, r.ParentListID).ListID };

        static T EditGet<T>(string id, Sess s) where T : ResultBaseEditGet, new()
        {
            var l = Pb.Lists.Get(id);
            if (l == null) return new T { ListID = id, NotFound = true };
            var g = Cal.Convert<T>(l);
            g.CanEdit = Folder.MayEdit(Pb.Folders.Get(l.FolderID), s);
            return g;
        }
        public static object MyListEditGet(MyListEditGetRequest r, Sess s) => EditGet<MyListEditGetResult>(r.ListID, s);
        public static object PublicEditGet(PublicEditGetRequest r, Sess s) => EditGet<PublicEditGetResult>(r.ListID, s);

        static bool Rename(string id, string name, Sess s)
        {
            var l = Pb.Lists.Get(id);
            if (l != null) { l.Name = name ?? l.Name; l.Touch(s); }
            return l != null;
        }
        public static object MyListEditUpdate(MyListEditUpdateRequest r, Sess s) => new MyListEditUpdateResult { ListID = r.ListID, NotFound = !Rename(r.ListID, r.Name, s) };
        public static object PublicEditUpdate(PublicEditUpdateRequest r, Sess s) => new PublicEditUpdateResult { ListID = r.ListID, NotFound = !Rename(r.ListID, r.Name, s) };

        public static object Delete(DeleteRequest r, Sess s)
        {
            var l = Pb.Lists.Get(r.ListID);
            if (l != null && !r.TestForRightsOnly) l.Touch(s, true);
            return new DeleteResult { ListID = r.ListID, NotFound = l == null };
        }

        public static object DeletedItems(DeletedItemsRequest r, Sess s) => new DeletedItemsResult
        {
            DaysBack = r.DaysBack,
            Lists = (from l in Pb.Lists.Values
                     let f = Pb.Folders.Get(l.FolderID)
                     where l.IsDeleted && f != null && (r.DaysBack <= 0 || l.DeleteUTCDate >= DateTime.UtcNow.AddDays(-r.DaysBack))
                     select new DeletedItem { RootID = f.IsPublic ? Pb.NullGuid : f.OwnerUid, RootType = f.IsPublic ? 2 : 201, RootName = f.IsPublic ? "Public Folders" : "My Folders",
                         FolderID = f.FolderID, FolderName = f.Name, IsSubList = !Db.Same(l.ParentListID, Pb.NullGuid), ListID = l.ListID, ListName = l.Name,
                         DeleteUid = l.DeleteUid, DeleteUserName = Cal.Name(l.DeleteUid), DeleteUTCDate = l.DeleteUTCDate }).ToList()
        };

        public static object Undelete(UndeleteRequest r, Sess s)
        {
            var l = Pb.Lists.Get(r.ListID);
            if (l == null) return new UndeleteResult { ListID = r.ListID, NotFound = true };
            l.Touch(s, false);
            if (r.IncludeSubLists) foreach (var x in Pb.Lists.Values.Where(x => Db.Same(x.ParentListID, l.ListID))) x.Touch(s, false);
            return new UndeleteResult { ListID = l.ListID, ListName = l.Name };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.FolderLinks;

    public static class FolderLinks
    {
        public static object Add(AddRequest r, Sess s) { Pb.Of(r.FolderID).UnionWith(r.EntryIDs ?? new List<string>()); return new AddResult { FolderID = r.FolderID }; }
        public static object Delete(DeleteRequest r, Sess s) { Pb.Of(r.FolderID).ExceptWith(r.EntryIDs ?? new List<string>()); return new DeleteResult { FolderID = r.FolderID }; }
        public static object MyPBAdd(MyPBAddRequest r, Sess s) { Pb.Of((r.UserID ?? s.Uid) + "/100").UnionWith(r.EntryIDs ?? new List<string>()); return new MyPBAddResult { UserID = r.UserID ?? s.Uid }; }
        public static object MyPBDelete(MyPBDeleteRequest r, Sess s) { Pb.Of((r.UserID ?? s.Uid) + "/100").ExceptWith(r.EntryIDs ?? new List<string>()); return new MyPBDeleteResult { UserID = r.UserID ?? s.Uid }; }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ListLinks;

    public static class ListLinks
    {
        public static object Add(AddRequest r, Sess s) { Pb.Of(r.ListID).UnionWith(r.EntryIDs ?? new List<string>()); return new AddResult { ListID = r.ListID }; }
        public static object Delete(DeleteRequest r, Sess s) { Pb.Of(r.ListID).ExceptWith(r.EntryIDs ?? new List<string>()); return new DeleteResult { ListID = r.ListID }; }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactFolderLinks;

    public static class ContactFolderLinks
    {
        /// <summary>Puts one contact in and out of folders, lists and phone books named by UniqueID; a folder or list whose contacts
        /// the caller may not change is left as it is and listed as denied.</summary>
        public static object Update(UpdateRequest r, Sess s)
        {
            bool changed = false;
            var add = r.AddUniqueIDs ?? new List<string>(); var remove = r.RemoveUniqueIDs ?? new List<string>();
            Func<string, bool> may = u => !(Pb.Folders.Get(Pb.Lists.Get(Pb.Key(u))?.FolderID ?? Pb.Key(u)) is FolderRec f) || Pb.MayLink(f, s);
            foreach (var u in add.Where(may)) changed |= Pb.Of(Pb.Key(u)).Add(r.EntryID);
            foreach (var u in remove.Where(may)) changed |= Pb.Of(Pb.Key(u)).Remove(r.EntryID);
            var denied = add.Concat(remove).Where(u => !may(u)).ToList();
            return new UpdateResult { EntryID = r.EntryID, IsChanged = changed, PermissionDenied = denied.Count > 0, FolderDenied = denied.Count > 0, DeniedFolderUniqueIDs = denied };
        }
    }
}
