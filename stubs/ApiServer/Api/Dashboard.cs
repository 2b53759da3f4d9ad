// Web API stand-in (see ../Program.cs): the phone book's dashboard panels as plain HTML, with the client's own
// command links ("#acc<command>?EID=..?DataID=..?Param=..").
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using DorvaZa;

namespace ApiServer.Api
{
    using DorvaZa.DashboardHtml;

    public static class DashboardHtml
    {
        static string H(string s) => WebUtility.HtmlEncode(s ?? "");
        static string A(string cmd, string eid, string text, string data = "", string param = "") =>
            $"<a href=\"#acc{cmd}?EID={eid}?DataID={data}?Param={H(param)}\">{H(text)}</a>";
        static string Panel(string title, string edit, string eid, IEnumerable<string> rows) =>
            $"<div><b>{H(title)}</b>{(edit == null ? "" : " " + A(edit, eid, "Edit"))}<br/>" + string.Join("<br/>", rows.Where(x => x.Length > 0)) + "</div>";

        /// <summary>The result type's answer: the request's echoed fields and the HTML.</summary>
        static T Page<T>(ApiRequest r, string html) where T : class
        {
            var res = Cal.Convert<T>(r);
            typeof(T).GetProperty("Html").SetValue(res, html);
            return res;
        }

        public static object GetContactInfo(GetContactInfoRequest r, Sess s)
        {
            var c = Pb.Contacts.Get(r.EntryID);
            if (c == null) return new GetContactInfoResult { EntryID = r.EntryID, NotFound = true };
            c = Pb.ForCaller(c, s);
            var n = c.Name;
            var rows = new List<string> { A("contactedit", c.EntryID, Pb.Join(" ", n.Title, n.First, n.Middle, n.Last, n.Post)), H(n.Company) };
            rows.AddRange(c.Addresses.Select(a => $"{H(a.Type)}: {H(Pb.Join(", ", a.Position, a.Dept, a.Company, a.StreetA, a.StreetB, Pb.Join(" ", Pb.Join(", ", a.City, a.State), a.Zip), a.Country))} "
                + A("contactmap", c.EntryID, "Map", a.RecordID) + " " + A("contactdrive", c.EntryID, "Directions", a.RecordID) + (r.ShowLinks ? " " + A("contactaddressdel", c.EntryID, "Delete", a.RecordID) : "")));
            rows.AddRange(c.Phones.Select(p => $"{H(p.Type)}: " + A("contactdial", c.EntryID, Pb.Join(" ", p.Country, p.AreaCode, p.Number, p.Extension), p.RecordID)
                + (r.ShowLinks ? " " + A("contactphonedel", c.EntryID, "Delete", p.RecordID) : "")));
            rows.AddRange(c.Emails.Select(e => $"{H(e.Type)}: " + A("contactsendemail", c.EntryID, e.Address, e.RecordID, e.Address) + (r.ShowLinks ? " " + A("contactemaildel", c.EntryID, "Delete", e.RecordID) : "")));
            rows.AddRange(c.Webs.Select(w => $"{H(w.Type)}: " + A("openhyperlink", c.EntryID, w.Address, w.RecordID, w.Address) + (r.ShowLinks ? " " + A("contactwebdel", c.EntryID, "Delete", w.RecordID) : "")));
            if (r.ShowDetails) rows.Add(H($"Owner: {c.Details.OwnerName}; created {c.Details.CreateDate:g} by {c.Details.CreateName}; edited {c.Details.EditDate:g} by {c.Details.EditName}"));
            rows.Add(A("setdetails", c.EntryID, r.ShowDetails ? "Hide details" : "Show details", "", r.ShowDetails ? "0" : "1") + " " + A("setlink", c.EntryID, r.ShowLinks ? "Hide links" : "Show links", "", r.ShowLinks ? "0" : "1"));
            var res = Page<GetContactInfoResult>(r, Panel("Contact", "contactedit", c.EntryID, rows));
            res.TitleBar = Pb.Listing(c.EntryID);
            return res;
        }

        public static object GetNotes(GetNotesRequest r, Sess s) =>
            Page<GetNotesResult>(r, Panel("Notes", "editnotes", r.EntryID, new[] { H(Pb.Contacts.Get(r.EntryID)?.Notes).Replace("\n", "<br/>") }));
        public static object GetMyNotes(GetMyNotesRequest r, Sess s) =>
            Page<GetMyNotesResult>(r, Panel("Private Notes", "editprinotes", r.EntryID, new[] { H(Pb.Setting<Pb.Note>(s.Uid, "MyNotes|" + r.EntryID).Text).Replace("\n", "<br/>") }));

        public static object GetCatLinks(GetCatLinksRequest r, Sess s) =>
            Page<GetCatLinksResult>(r, Panel("Categories", "editcats", r.EntryID, (Pb.Contacts.Get(r.EntryID)?.CatLinks ?? new List<DorvaZa.Contact.CatLinkItem>()).Select(l => H(Pb.Cats.Get(l.CatID)?.Name ?? l.Name))));

        /// <summary>The folders and lists that hold the contact.</summary>
        public static object GetFolders(GetFoldersRequest r, Sess s)
        {
            var cache = FolderCache.Build(new DorvaZa.FolderCache.CacheListRequest { GetMyPB = true, GetMyFolders = true, GetProxyPB = true, GetProxyFolders = true, GetSharedFolders = true, GetPublicFolders = true, IncludeLists = true }, s, r.EntryID);
            return Page<GetFoldersResult>(r, Panel("Folders", "editfolders", r.EntryID, cache.Roots.SelectMany(x => x.Folders.Count == 0 ? (x.UniqueID.EndsWith("/100") ? new[] { H(x.Name) } : new string[0])
                : x.Folders.SelectMany(f => new[] { H(x.Name + " / " + f.Name) }.Concat(f.Lists.Select(l => H(x.Name + " / " + f.Name + " / " + l.Name)))))));
        }

        public static object GetMailingLists(GetMailingListsRequest r, Sess s) =>
            Page<GetMailingListsResult>(r, Panel("Mailing Lists", "editmailing", r.EntryID, Pb.Folders.Values.Where(f => !f.IsDeleted && Pb.Of(f.FolderID).Contains(r.EntryID) && ItemList.Flag(s, "Mailing", f.FolderID)).Select(f => H(f.Name))));

        public static object GetLogs(GetLogsRequest r, Sess s) => Page<GetLogsResult>(r, Panel("Activity Log", "editlogs", r.EntryID,
            Sat.Sorted(Sat.Logs.Values.Where(x => Db.Same(x.EntryID, r.EntryID)), x => x.CreateUtcDate, r.SortNewestFirst).Select(x => H($"{x.CreateDate:g} {x.CreateUserName}: {x.Description}"))));
        public static object GetNotations(GetNotationsRequest r, Sess s) => Page<GetNotationsResult>(r, Panel("Notations", "editintels", r.EntryID,
            Sat.Sorted(Sat.Notations.Values.Where(x => Db.Same(x.EntryID, r.EntryID)), x => x.CreateUtcDate, r.SortNewestFirst).Select(x => H(x.Description))));
        public static object GetDocLinks(GetDocLinksRequest r, Sess s) => Page<GetDocLinksResult>(r, Panel("Documents", "editdoclinks", r.EntryID,
            Sat.Sorted(Sat.DocLinks.Values.Where(x => Db.Same(x.EntryID, r.EntryID)), x => x.CreateUtcDate, r.SortNewestFirst)
                .Select(x => A("openhyperlink", r.EntryID, x.Description.Length > 0 ? x.Description : x.DocFile, x.RecordID, System.IO.Path.Combine(x.DocPath ?? "", x.DocFile ?? "")))));
        public static object GetContactLinks(GetContactLinksRequest r, Sess s) => Page<GetContactLinksResult>(r, Panel("Contact Links", "editlinks", r.EntryID,
            ((DorvaZa.ContactLink.GetListResult)ContactLink.GetList(new DorvaZa.ContactLink.GetListRequest { EntryID = r.EntryID }, s)).ContactLinks
                .Select(l => A("referrallinkfind", r.EntryID, l.LinkedContactName, l.LinkedEntryID) + " " + H(l.Description))));
        public static object GetReferralLinks(GetReferralLinksRequest r, Sess s) => Page<GetReferralLinksResult>(r, Panel("Referrals", "newreferrallink", r.EntryID,
            ((DorvaZa.ContactReferralLink.GetListResult)ContactReferralLink.GetList(new DorvaZa.ContactReferralLink.GetListRequest { EntryID = r.EntryID }, s)).ContactReferralLinks
                .Select(l => (l.IsReferralSource ? "Referred by " : "Referred ") + A("referrallinkfind", r.EntryID, l.LinkContactName, l.LinkEntryID) + " " + A("referrallinkdelete", l.ReferralLinkID, "Delete"))));

        public static object GetCustoms(GetCustomsRequest r, Sess s)
        {
            var c = Pb.Contacts.Get(r.EntryID);
            var panel = Fields.Panels.Get(r.PanelID);
            var shown = Fields.Custom.Values.Where(f => !f.IsInactive && Fields.Sees(f, s) && (panel == null || panel.FieldIDs.Contains(f.FieldID, StringComparer.OrdinalIgnoreCase))).OrderBy(f => f.FieldName);
            return Page<GetCustomsResult>(r, Panel(panel?.PanelName ?? "Custom Fields", "editfields", r.EntryID,
                Fields.Panels.Values.Where(p => !p.IsInactive).Select(p => A("contactshowpanel", r.EntryID, p.PanelName, p.PanelID))
                    .Concat(shown.Select(f => H($"{f.FieldName}: {c?.Customs.FirstOrDefault(x => Db.Same(x.FieldID, f.FieldID))?.TypedValue}")))));
        }

        public static object GetDataSheet(GetDataSheetRequest r, Sess s)
        {
            var uid = string.IsNullOrEmpty(r.UserID) ? s.Uid : r.UserID;
            var res = Page<GetDataSheetResult>(r, Panel("Data Sheet", null, r.EntryID, Db.Acc.Users.Select(u => A("dsuser", r.EntryID, Cal.Name(u.UserID), u.UserID))
                .Concat(Fields.Custom.Values.Where(f => !f.IsInactive).OrderBy(f => f.FieldName).Select(f => A("dsedit", r.EntryID, f.FieldName, f.FieldID) + ": "
                    + H(Sat.Sheets.Values.FirstOrDefault(x => Db.Same(x.EntryID, r.EntryID) && Db.Same(x.UserID, uid) && Db.Same(x.FieldID, f.FieldID))?.DataValue)))));
            res.IsUserMe = Db.Same(uid, s.Uid);
            res.MyUserID = s.Uid;
            return res;
        }

        /// <summary>The contact's open tasks and appointments from today on, in the user's calendar.</summary>
        public static object GetCalendar(GetCalendarRequest r, Sess s)
        {
            var today = Cal.Today(r.TodayDate);
            var uid = string.IsNullOrEmpty(r.UserID) ? s.Uid : r.UserID;
            Func<List<DorvaZa.CalEdit.CalContactItem>, bool> linked = l => (l ?? new List<DorvaZa.CalEdit.CalContactItem>()).Any(x => Db.Same(x.EntryID, r.EntryID));
            var rows = new[] { A("calnewitem", r.EntryID, "New calendar item"), A("acttoday", r.EntryID, "Today") }
                .Concat(Cal.Occurring(a => Db.Same(a.AssignedToUid, uid) && linked(a.ContactList), today, today.AddYears(1), false, null).Take(20)
                    .Select(o => A("apptedit", r.EntryID, $"{o.st.ToString(r.Show24HourClock ? "d HH:mm" : "g")} {o.a.Subject}", o.a.ApptID)))
                .Concat(Cal.Tasks.Values.Where(t => !t.IsDeleted && t.Status != 1 && Db.Same(t.AssignedToUid, uid) && linked(t.ContactList)).OrderBy(t => t.StartDate)
                    .Select(t => A("taskedit", r.EntryID, $"{t.StartDate:d} {t.Subject}", t.TaskID)));
            var res = Page<GetCalendarResult>(r, Panel("Calendar", null, r.EntryID, rows));
            res.IsUserMe = Db.Same(uid, s.Uid);
            res.MyUserID = s.Uid;
            return res;
        }

        /// <summary>The e-mails the mail service stand-in keeps for the contact (see ../Em.cs), newest first.</summary>
        public static object GetSentEmails(GetSentEmailsRequest r, Sess s) => Page<GetSentEmailsResult>(r, Panel("Sent E-mails", null, r.EntryID,
            Em.Sent.Values.Where(m => Db.Same(m.EntryID, r.EntryID)).OrderByDescending(m => m.CreateUTCDate).Select(m =>
                H($"{m.CreateUTCDate.ToLocalTime():g} {(m.IsTest ? "Test: " : "")}{Em.Campaigns.Get(m.CampaignID)?.Name ?? m.DocName} - {m.Subject} ({(DorvaZa.Constants.EmSentEmail.Status_Enum)m.Status}) ")
                + A("viewsentemail", r.EntryID, "View", m.SentEmailID) + (m.Status == 4 ? " " + A("showbouncedemaildetail", r.EntryID, "Bounce details", m.SentEmailID) : ""))));
        public static object GetWebsiteLinks(GetWebsiteLinksRequest r, Sess s) => Page<GetWebsiteLinksResult>(r, Panel("Marketing Websites", "editwebsitecontactlinks", r.EntryID,
            ((DorvaZa.ContactWebsiteLink.GetListResult)ContactWebsiteLink.GetList(new DorvaZa.ContactWebsiteLink.GetListRequest { EntryID = r.EntryID }, s)).ContactWebsiteLinks
                .Where(l => r.ShowInactive || !l.IsHidden).Select(l => H($"{l.WebsiteName}: {l.FolderTypeString} ") + (l.CanEdit ? A("editwebsitecontactlinks", r.EntryID, "Edit", l.WebsiteID) : ""))));
    }
}
