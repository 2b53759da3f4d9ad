// Web API stand-in (see ../Program.cs): what hangs off one contact (activity log, notations, document links,
// contact links, referral links, data sheet), each kept in a table by RecordID.
using System;
using System.Collections.Generic;
using System.Linq;

namespace ApiServer
{
    public class NotationRec : DorvaZa.ContactNotation.ContactNotationItem { public string EntryID { get; set; } }
    public class ReferralRec { public string RecordID, ReferredByEid, ReferredEid; public DateTime CreateUTCDate; public bool IsDeleted; }

    public static class Sat
    {
        public static Table<DorvaZa.ContactLog.ContactLogItem> Logs = new Table<DorvaZa.ContactLog.ContactLogItem>();
        public static Table<NotationRec> Notations = new Table<NotationRec>();
        public static Table<DorvaZa.ContactDocLink.ContactDocLinkItem> DocLinks = new Table<DorvaZa.ContactDocLink.ContactDocLinkItem>();
        public static Table<DorvaZa.ContactLink.ContactLinkItem> Links = new Table<DorvaZa.ContactLink.ContactLinkItem>();
        public static Table<ReferralRec> Referrals = new Table<ReferralRec>();
        public static Table<DorvaZa.DataSheet.DataSheetItem> Sheets = new Table<DorvaZa.DataSheet.DataSheetItem>();

        /// <summary>Stores a new record under a new RecordID, set through set.</summary>
        public static T Add<T>(Table<T> t, T item, Action<T, string> set) where T : class { set(item, t.Add(item)); return item; }
        public static IEnumerable<T> Sorted<T>(IEnumerable<T> list, Func<T, DateTime> date, bool newestFirst) => newestFirst ? list.OrderByDescending(date) : list.OrderBy(date);
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactLog;

    public static class ContactLog
    {
        public static object Add(AddRequest r, Sess s) => new AddResult { IsSaved = true, Item = Db.Copy(Sat.Add(Sat.Logs, new ContactLogItem { EntryID = r.EntryID, LogType = r.LogType,
            Description = r.Description, CreateDate = Cal.Now, CreateUtcDate = DateTime.UtcNow, CreateUserName = Cal.Name(s.Uid) }, (x, id) => x.RecordID = id)) };
        public static object Delete(DeleteRequest r, Sess s) => new DeleteResult { RecordID = r.RecordID, IsSaved = Sat.Logs.Remove(r.RecordID ?? "") };
        public static object GetList(GetListRequest r, Sess s) => new GetListResult { EntryID = r.EntryID,
            ContactLogs = Db.Copy(Sat.Sorted(Sat.Logs.Values.Where(x => Db.Same(x.EntryID, r.EntryID)), x => x.CreateUtcDate, r.SortNewestFirst).ToList()) };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactNotation;

    public static class ContactNotation
    {
        public static object Add(AddRequest r, Sess s) => new AddResult { IsSaved = true, Item = Cal.Convert<ContactNotationItem>(Sat.Add(Sat.Notations, new NotationRec { EntryID = r.EntryID,
            Description = r.Description, CreateUtcDate = DateTime.UtcNow, CreateUserName = Cal.Name(s.Uid) }, (x, id) => x.RecordID = id)) };
        public static object Delete(DeleteRequest r, Sess s) => new DeleteResult { RecordID = r.RecordID, IsSaved = Sat.Notations.Remove(r.RecordID ?? "") };
        public static object GetList(GetListRequest r, Sess s) => new GetListResult { EntryID = r.EntryID,
            ContactNotations = Cal.Convert<List<ContactNotationItem>>(Sat.Sorted(Sat.Notations.Values.Where(x => Db.Same(x.EntryID, r.EntryID)), x => x.CreateUtcDate, r.SortNewestFirst)) };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactDocLink;

    public static class ContactDocLink
    {
        public static object Add(AddRequest r, Sess s) => new AddResult { IsSaved = true, Item = Db.Copy(Sat.Add(Sat.DocLinks, new ContactDocLinkItem { EntryID = r.EntryID, DocPath = r.DocPath,
            DocFile = r.DocFile, Description = r.Description, CreateDate = Cal.Now, CreateUtcDate = DateTime.UtcNow, CreateUserName = Cal.Name(s.Uid) }, (x, id) => x.RecordID = id)) };
        public static object Update(UpdateRequest r, Sess s)
        {
            var d = Sat.DocLinks.Get(r.RecordID);
            if (d != null) d.Description = r.Description;
            return new UpdateResult { RecordID = r.RecordID, IsSaved = d != null, NotFound = d == null };
        }
        public static object Delete(DeleteRequest r, Sess s) => new DeleteResult { RecordID = r.RecordID, IsSaved = Sat.DocLinks.Remove(r.RecordID ?? "") };
        public static object GetList(GetListRequest r, Sess s) => new GetListResult { EntryID = r.EntryID,
            ContactDocLinks = Db.Copy(Sat.Sorted(Sat.DocLinks.Values.Where(x => Db.Same(x.EntryID, r.EntryID)), x => x.CreateUtcDate, r.SortNewestFirst).ToList()) };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactLink;

    /// <summary>Links between two contacts (A first, B second), seen from either side.</summary>
    public static class ContactLink
    {
        static ContactLinkItem Seen(ContactLinkItem l, string eid)
        {
            var v = Db.Copy(l);
            v.EntryID = eid; v.LinkedEntryID = Db.Same(l.EntryIDA, eid) ? l.EntryIDB : l.EntryIDA; v.LinkedContactName = Pb.Listing(v.LinkedEntryID) ?? "";
            return v;
        }

        public static object Add(AddRequest r, Sess s)
        {
            var l = Sat.Add(Sat.Links, new ContactLinkItem { EntryIDA = r.IsEntryIDFirst ? r.EntryID : r.LinkedEntryID, EntryIDB = r.IsEntryIDFirst ? r.LinkedEntryID : r.EntryID,
                Description = r.Description, CreateDate = Cal.Now, CreateUtcDate = DateTime.UtcNow, CreateUserName = Cal.Name(s.Uid) }, (x, id) => x.RecordID = id);
            // The answer is the link as the contact whose list the caller adds it to sees it: LinkedEntryID's.
            return new AddResult { IsSaved = true, Item = Seen(l, r.LinkedEntryID) };
        }
        public static object Delete(DeleteRequest r, Sess s) => new DeleteResult { RecordID = r.RecordID, IsSaved = Sat.Links.Remove(r.RecordID ?? "") };
        public static object GetList(GetListRequest r, Sess s) => new GetListResult { EntryID = r.EntryID,
            ContactLinks = Sat.Links.Values.Where(l => Db.Same(l.EntryIDA, r.EntryID) || Db.Same(l.EntryIDB, r.EntryID)).Select(l => Seen(l, r.EntryID)).OrderBy(l => l.LinkedContactName).ToList() };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactReferralLink;

    public static class ContactReferralLink
    {
        public static object Add(AddRequest r, Sess s)
        {
            var l = Sat.Add(Sat.Referrals, new ReferralRec { ReferredByEid = r.ReferredByEid, ReferredEid = r.ReferredEid, CreateUTCDate = DateTime.UtcNow }, (x, id) => x.RecordID = id);
            return new AddResult { ReferredByEid = r.ReferredByEid, ReferredEid = r.ReferredEid, RecordID = l.RecordID, IsSaved = true };
        }
        public static object Delete(DeleteRequest r, Sess s)
        {
            var l = Sat.Referrals.Get(r.RecordID);
            if (l != null) l.IsDeleted = true;
            return new DeleteResult { RecordID = r.RecordID, IsSaved = l != null };
        }
        /// <summary>Who referred the contact (IsReferralSource) and whom it referred.</summary>
        public static object GetList(GetListRequest r, Sess s) => new GetListResult { EntryID = r.EntryID,
            ContactReferralLinks = Sat.Referrals.Values.Where(l => (r.IncludeDeleted || !l.IsDeleted) && (Db.Same(l.ReferredByEid, r.EntryID) || Db.Same(l.ReferredEid, r.EntryID))).OrderBy(l => l.CreateUTCDate)
                .Select(l => { bool src = Db.Same(l.ReferredEid, r.EntryID); var other = src ? l.ReferredByEid : l.ReferredEid;
                    return new ContactReferralLinkItem { EntryID = r.EntryID, ReferralLinkID = l.RecordID, LinkEntryID = other, LinkContactName = Pb.Listing(other) ?? "", IsReferralSource = src,
                        CreateUTCDate = l.CreateUTCDate, CreateDate = l.CreateUTCDate.ToLocalTime() }; }).ToList() };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.DataSheet;

    /// <summary>Per-user values of custom fields on a contact.</summary>
    public static class DataSheet
    {
        public static object Add(AddRequest r, Sess s) => new AddResult { IsSaved = true, Item = Db.Copy(Sat.Add(Sat.Sheets, new DataSheetItem { EntryID = r.EntryID, UserID = r.UserID ?? s.Uid,
            FieldID = r.FieldID, DataValue = r.DataValue }, (x, id) => x.RecordID = id)) };
        public static object Update(UpdateRequest r, Sess s)
        {
            var d = Sat.Sheets.Get(r.RecordID);
            if (d != null) d.DataValue = r.DataValue;
            return new UpdateResult { RecordID = r.RecordID, IsSaved = d != null, NotFound = d == null };
        }
        public static object Delete(DeleteRequest r, Sess s) => new DeleteResult { RecordID = r.RecordID, IsSaved = Sat.Sheets.Remove(r.RecordID ?? "") };
        public static object GetList(GetListRequest r, Sess s) => new GetListResult
        {
            EntryID = r.EntryID, UserID = r.UserID, IncludeFieldNames = r.IncludeFieldNames,
            DataSheets = Db.Copy(Sat.Sheets.Values.Where(x => Db.Same(x.EntryID, r.EntryID) && (string.IsNullOrEmpty(r.UserID) || Db.Same(x.UserID, r.UserID))).ToList()),
            FieldNames = r.IncludeFieldNames ? Fields.Custom.Values.Where(f => !f.IsInactive).Select(f => new FieldName { FieldID = f.FieldID, Name = f.FieldName }).ToList() : null
        };
    }
}
