// E-mail marketing stores of the web API stand-in (see Program.cs): websites and their contact folders, verified
// sender addresses, e-mail documents (the hosted editor can't be had, so they come from "EmailDocs" in
// apiserver-data.json), campaigns, campaign groups, outbox groups, and the e-mails "sent". The mail service is a
// server that can't be had: what would be sent (recipient, sender, subject, merged body) is kept in Sent, its
// recipient, sender and subject printed in the log, and nothing leaves the machine. So no recipient ever opens, clicks or unsubscribes: activity counters stay 0.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace ApiServer
{
    /// <summary>One user's (or, with UserID null, every user's) rights on a marketing record.</summary>
    public class EmRights { public string UserID; public bool CanView, CanDelete, CanEdit, CanSetRights, CanSend, CanEditContactFolders; }

    /// <summary>A marketing record: owner, hidden flag, rights and audit; Id is its WebsiteID, CampaignID ...</summary>
    public abstract class EmRec : Audit
    {
        [JsonIgnore] public abstract string Id { get; }
        public string OwnerUid { get; set; }
        public bool IsHidden { get; set; }
        public EmRights AllUserRights { get; set; } = new EmRights();
        public List<EmRights> UserRights { get; set; } = new List<EmRights>();
    }

    public class WebsiteRec : EmRec
    {
        public override string Id => WebsiteID;
        public string WebsiteID { get; set; }
        public string Name = "", Header = "", Subheader1 = "", Subheader2 = "", Company = "",
            WebsiteUrl = "", Street1 = "", Street2 = "", City = "", State = "", Zip = "",
            Country = "", PrivacyPolicy = "", AboutUs = "", TimeZoneID = "";
        public DorvaZa.EWebsite.NotifyItem NotifyOwner { get; set; } = new DorvaZa.EWebsite.NotifyItem();
        public List<DorvaZa.EWebsite.NotifyUser> NotifyUsers { get; set; } = new List<DorvaZa.EWebsite.NotifyUser>();
    }

    public class VerifiedRec : EmRec
    {
        public override string Id => VerifiedEmailID;
        public string VerifiedEmailID { get; set; }
        public string EmailName = "", EmailAddress = "", AssignedToUid = "";
        public bool IsVerified { get; set; }
    }

    public class DocRec : EmRec
    {
        public override string Id => EmailMergeDocID;
        public string EmailMergeDocID { get; set; }
        public string DocName = "", Subject = "", Body = "";
        public bool IsBodyHtml { get; set; }
    }

    public class CampaignRec : EmRec
    {
        public override string Id => CampaignID;
        public string CampaignID { get; set; }
        public string Name = "", Description = "", Goal = "", NextAction = "",
            EmailDocID = "", VerifiedEmailID = "", WebsiteID = "";
        public bool StatusIsClosed { get; set; }
        public int ContactNameFormat { get; set; }
        public int ExpireSentEmailDays { get; set; }
        public bool IsExpireDateValid { get; set; }
        public DateTime ExpireDate { get; set; }
        public DorvaZa.ECampaign.NotifyItem NotifyFrom { get; set; } = new DorvaZa.ECampaign.NotifyItem();
        public List<DorvaZa.ECampaign.NotifyUser> NotifyUsers { get; set; } = new List<DorvaZa.ECampaign.NotifyUser>();
        public bool IsLastSentDateValid { get; set; }
        public DateTime LastSentUTCDate { get; set; }
        public List<DorvaZa.ECampaign.LogItem> Logs { get; set; } = new List<DorvaZa.ECampaign.LogItem>();
    }

    public class GroupRec : EmRec
    {
        public override string Id => CampaignGroupID;
        public string CampaignGroupID { get; set; }
        public string Name = "", Description = "";
        public List<string> CampaignIDs { get; set; } = new List<string>();
    }

    /// <summary>A bulk send: the contacts queued for a campaign, and what became of them.</summary>
    public class OutboxRec : DorvaZa.EOutboxGroup.ConsoleItem
    {
        public string Uid;
        public List<string> Queued = new List<string>();
        public List<string> Done = new List<string>();
    }

    /// <summary>One e-mail as it would have gone out.</summary>
    public class SentRec
    {
        public string SentEmailID, EntryID, CampaignID, OutboxGroupID, WebsiteID, DocID, DocName, Subject, Body, FromName, FromAddress, ToName, ToAddress, SentUid, VerifiedEmailID;
        public bool IsBodyHtml, IsTest;
        /// <summary>Constants.EmSentEmail.Status_Enum; SentEmailType 0 = campaign, 1 = single e-mail, 2 = sender verification.</summary>
        public int Status, SentEmailType;
        public DateTime CreateUTCDate;
    }

    /// <summary>A contact in one of a website's folders (Constants.EmWebsiteContactLink.FolderType_Enum).</summary>
    public class WebLink { public string EntryID, WebsiteID; public int FolderType; public DateTime CreateUTCDate; }

    public static class Em
    {
        public static Table<WebsiteRec> Websites = new Table<WebsiteRec>();
        public static Table<VerifiedRec> Verified = new Table<VerifiedRec>();
        public static Table<DocRec> Docs = new Table<DocRec>();
        public static Table<CampaignRec> Campaigns = new Table<CampaignRec>();
        public static Table<GroupRec> Groups = new Table<GroupRec>();
        public static Table<OutboxRec> Outbox = new Table<OutboxRec>();
        public static Table<SentRec> Sent = new Table<SentRec>();
        public static Table<DorvaZa.EBounce.ListItem> Bounces = new Table<DorvaZa.EBounce.ListItem>();
        public static List<WebLink> Links = new List<WebLink>();
        public static Table<string> Tokens = new Table<string>();

        /// <summary>The e-mail documents of the data file, owned by its first admin and open to all users.</summary>
        static Em()
        {
            var path = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "apiserver-data.json");
            var owner = Db.Acc?.Users.FirstOrDefault(u => u.IsAdmin)?.UserID;
            if (File.Exists(path))
                foreach (var d in (JObject.Parse(File.ReadAllText(path))["EmailDocs"] as JArray ?? new JArray()).Select(x => x.ToObject<DocRec>()))
                {
                    d.OwnerUid = owner; d.CreateUid = d.EditUid = owner; d.CreateUTCDate = d.EditUTCDate = DateTime.UtcNow;
                    d.AllUserRights = new EmRights { CanView = true, CanSend = true };
                    d.EmailMergeDocID = d.EmailMergeDocID ?? Db.NewId();
                    Docs[d.EmailMergeDocID] = d;
                }
        }

        /// <summary>A new record of the caller, open to all users for viewing when the account's option says so.</summary>
        public static T New<T>(Table<T> t, Sess s, Func<DorvaZa.Options.EmailMarketingSettings, bool> allView, Action<T, string> setId) where T : EmRec, new()
        {
            var r = new T { OwnerUid = s.Uid };
            r.AllUserRights.CanView = allView(Pb.Setting<DorvaZa.Options.EmailMarketingSettings>(s.Aid));
            r.Touch(s);
            setId(r, t.Add(r));
            return r;
        }

        /// <summary>"New Copy": an unsaved record of the caller's with the values of one they may view, or null.</summary>
        public static T CopyOf<T>(T r, Sess s) where T : EmRec
        {
            if (r == null || !CanView(s, r)) return null;
            var c = Db.Copy(r);
            c.OwnerUid = s.Uid; c.IsHidden = false; c.AllUserRights = new EmRights(); c.UserRights = new List<EmRights>();
            return c;
        }

        public static bool Can(Sess s, EmRec r, Func<EmRights, bool> f) =>
            r != null && (Db.Same(r.OwnerUid, s.Uid) || s.User.IsAdmin || f(r.AllUserRights) || r.UserRights.Any(u => Db.Same(u.UserID, s.Uid) && f(u)));
        public static bool CanView(Sess s, EmRec r) => Can(s, r, x => x.CanView || x.CanEdit || x.CanSend);

        /// <summary>UserAccess: -1 all (who may view all), 0 view, 1 send, 2 edit the website's contact folders.</summary>
        public static bool Access(Sess s, EmRec r, int access) =>
            access == 1 ? Can(s, r, x => x.CanSend) : access == 2 ? Can(s, r, x => x.CanEditContactFolders) : CanView(s, r);

        /// <summary>The records a console or list shows, by name.</summary>
        public static IEnumerable<T> Listed<T>(IEnumerable<T> all, Sess s, int access, bool deletedOnly, Func<T, string> name) where T : EmRec =>
            all.Where(r => r.IsDeleted == deletedOnly && Access(s, r, access)).OrderBy(name, StringComparer.CurrentCultureIgnoreCase);

        static readonly JsonMergeSettings Over = new JsonMergeSettings { MergeArrayHandling = MergeArrayHandling.Replace };

        /// <summary>The echoed request with the answer's values laid over it, as the result type.</summary>
        public static T Make<T>(object echo, object more = null)
        {
            var j = JObject.FromObject(echo);
            if (more != null) j.Merge(JObject.FromObject(more), Over);
            return j.ToObject<T>();
        }

        /// <summary>A record as the caller sees it: names, "is it mine" and rights worked out for them.</summary>
        public static JObject View(EmRec r, Sess s)
        {
            var j = JObject.FromObject(r);
            j.Merge(JObject.FromObject(new
            {
                IsOwnerMe = Db.Same(r.OwnerUid, s.Uid), OwnerName = Cal.Name(r.OwnerUid), CreateName = Cal.Name(r.CreateUid), EditName = Cal.Name(r.EditUid),
                CanDelete = Can(s, r, x => x.CanDelete), CanEdit = Can(s, r, x => x.CanEdit), CanSetRights = Can(s, r, x => x.CanSetRights),
                CanSend = Can(s, r, x => x.CanSend), CanEditOwner = Db.Same(r.OwnerUid, s.Uid) || s.User.IsAdmin
            }), Over);
            return j;
        }

        public static T Answer<T>(EmRec r, Sess s, object more = null) { var j = View(r, s); if (more != null) j.Merge(JObject.FromObject(more), Over); return j.ToObject<T>(); }

        public static List<T> Views<T>(IEnumerable<EmRec> list, Sess s) => list.Select(r => View(r, s).ToObject<T>()).ToList();

        /// <summary>Delete or undelete: needs the delete right; a second delete answers AlreadyDeleted.</summary>
        public static T Flag<T>(object req, EmRec r, Sess s, bool delete)
        {
            bool denied = r != null && !Can(s, r, x => x.CanDelete), ok = r != null && !denied && r.IsDeleted != delete;
            if (ok) r.Touch(s, delete);
            return Make<T>(req, new { IsSaved = ok, NotFound = r == null, PermissionDenied = denied, AlreadyDeleted = delete && r?.IsDeleted == true && !ok });
        }

        /// <summary>Hidden flag, owner and rights, each when asked for; only who may set rights may change them.</summary>
        public static T PropSave<T>(object req, EmRec r, Sess s, bool saveHidden, bool hidden, bool saveOwner, string owner, bool saveRights, object all, object users)
        {
            bool denied = r != null && !Can(s, r, x => x.CanSetRights);
            if (r != null && !denied)
            {
                if (saveHidden) r.IsHidden = hidden;
                if (saveOwner && Db.UserOf(owner) != null) r.OwnerUid = Db.UserOf(owner).UserID;
                if (saveRights) { r.AllUserRights = Cal.Convert<EmRights>(all) ?? new EmRights(); r.UserRights = Cal.Convert<List<EmRights>>(users) ?? new List<EmRights>(); }
                r.Touch(s);
            }
            return Make<T>(req, new { IsSaved = r != null && !denied, NotFound = r == null, PermissionDenied = denied });
        }

        public static object PropGet<T>(object req, EmRec r, Sess s, object more = null)
        {
            if (r == null) return Make<T>(req, new { NotFound = true });
            var j = View(r, s);
            j["Users"] = JArray.FromObject(Db.Acc.Users.Select(Api.UserName.Item));
            if (more != null) j.Merge(JObject.FromObject(more), Over);
            return j.ToObject<T>();
        }

        /// <summary>The request's values laid over a record, but for its ID and owner.</summary>
        public static void Fill(object req, EmRec r, Sess s, string idName)
        {
            var j = JObject.FromObject(req);
            j.Remove(idName); j.Remove("OwnerUid");
            JsonConvert.PopulateObject(j.ToString(), r, new JsonSerializerSettings { NullValueHandling = NullValueHandling.Ignore });
            r.Touch(s);
        }

        /// <summary>An edit form's save: a new record, or one the caller may edit, takes the request's values (before and after the hooks).</summary>
        public static TRes Save<TRes, T>(object req, Table<T> t, Sess s, bool isNew, string id, string idName, string invalid, Func<DorvaZa.Options.EmailMarketingSettings, bool> allView,
            Action<T, string> setId, Action<T> before = null, Action<T> after = null) where T : EmRec, new()
        {
            if (invalid != null) return Make<TRes>(req, new { ErrorMessage = invalid });
            var r = isNew ? New(t, s, allView, setId) : t.Get(id);
            if (r == null || !isNew && !Can(s, r, x => x.CanEdit)) return Make<TRes>(req, new { NotFound = r == null, PermissionDenied = r != null });
            before?.Invoke(r);
            Fill(req, r, s, idName);
            after?.Invoke(r);
            return Make<TRes>(req, new Dictionary<string, object> { [idName] = r.Id, ["IsSaved"] = true });
        }

        /// <summary>Sets the ...Max lengths of an edit form's answer: the long texts 4000, the rest 100 (addresses 250).</summary>
        public static T Maxes<T>(T o)
        {
            foreach (var p in typeof(T).GetProperties().Where(p => p.Name.EndsWith("Max") && p.PropertyType == typeof(int)))
                p.SetValue(o, p.Name.StartsWith("PrivacyPolicy") || p.Name.StartsWith("AboutUs") || p.Name.StartsWith("Description") ? 4000 : p.Name.Contains("Address") || p.Name.Contains("Url") ? 250 : 100);
            return o;
        }

        public static DateTime Local(DateTime utc) => DateTime.SpecifyKind(utc.ToLocalTime(), DateTimeKind.Unspecified);

        public static bool IsAddress(string a) => Regex.IsMatch(a ?? "", @"^[^@\s]+@[^@\s]+\.[^@\s]+$");

        /// <summary>The contact's first e-mail address, or "".</summary>
        public static string AddressOf(ContactRec c) => c?.Emails.OrderBy(e => e.Order).Select(e => e.Address?.Trim()).FirstOrDefault(a => !string.IsNullOrEmpty(a)) ?? "";

        /// <summary>The recipient's name in a campaign's Constants.EmCampaign.ContactNameFormat_Enum.</summary>
        public static string NameOf(ContactRec c, int format)
        {
            var n = c.Name;
            string fl = Pb.Join(" ", n.First, n.Last), co = n.Company ?? "";
            switch (format)
            {
                case 1: return fl;
                case 2: return n.First ?? "";
                case 3: return Pb.Join(" ", n.Title, n.First, n.Last);
                case 4: return Pb.Join(" ", n.Title, n.Last);
                case 5: return co;
                case 6: return string.IsNullOrWhiteSpace(n.First) ? co : n.First;
                case 7: return co.Length > 0 ? co : fl;
                case 8: return co.Length > 0 ? co : n.First ?? "";
                case 9: return "";
                default: return fl.Length > 0 ? fl : co;
            }
        }

        /// <summary>Field codes in braces ({PNA_First}, {PAD_City} ...) take the contact's values; without a contact they stay.</summary>
        public static string Merge(string text, ContactRec c) =>
            c == null ? text ?? "" : Regex.Replace(text ?? "", @"\{([A-Z]{3}_\w+)\}", m => Pb.Value(c, m.Groups[1].Value, 1));

        /// <summary>
        /// "Sends" one e-mail: keeps it in Sent. A malformed address is BadAddress; a domain under the reserved .invalid
        /// top-level domain can receive nothing, so that mail comes back as a bounce (EBounce) and the contact goes to the
        /// website's Bounced folder. Any other address is SendSuccess.
        /// </summary>
        public static SentRec Deliver(Sess s, ContactRec c, DocRec d, VerifiedRec from, string websiteId, int nameFormat, string campaignId, string outboxId, bool test, int type)
        {
            var m = new SentRec
            {
                EntryID = c?.EntryID, CampaignID = campaignId, OutboxGroupID = outboxId, WebsiteID = websiteId, DocID = d.EmailMergeDocID, DocName = d.DocName,
                Subject = Merge(d.Subject, c), Body = Merge(d.Body, c), IsBodyHtml = d.IsBodyHtml, FromName = from?.EmailName, FromAddress = from?.EmailAddress,
                ToName = test ? from?.EmailName : NameOf(c, nameFormat), ToAddress = test ? from?.EmailAddress : AddressOf(c), SentUid = s.Uid, IsTest = test,
                SentEmailType = type, CreateUTCDate = DateTime.UtcNow
            };
            m.SentEmailID = Sent.Add(m);
            var domain = m.ToAddress.Substring(m.ToAddress.IndexOf('@') + 1).TrimEnd('.');
            m.Status = !IsAddress(m.ToAddress) ? 5 : domain.EndsWith(".invalid", StringComparison.OrdinalIgnoreCase) ? 4 : 2;
            if (m.Status == 4)
            {
                var b = new DorvaZa.EBounce.ListItem { SentEmailID = m.SentEmailID, ErrorMessage = $"550 5.1.2 Host unknown: {domain} ({m.ToAddress})", BounceUTCDate = DateTime.UtcNow };
                b.BounceID = Bounces.Add(b);
            }
            if (!test && c != null && (m.Status == 4 || m.Status == 5)) Link(c.EntryID, websiteId, m.Status == 4 ? 8 : 7);
            Console.WriteLine($"Kept e-mail to {m.ToAddress} from {m.FromAddress}: {m.Subject}");
            return m;
        }

        public static bool Link(string eid, string websiteId, int folderType)
        {
            if (Websites.Get(websiteId) == null || Pb.Contacts.Get(eid) == null || Links.Any(l => Db.Same(l.EntryID, eid) && Db.Same(l.WebsiteID, websiteId) && l.FolderType == folderType)) return false;
            Links.Add(new WebLink { EntryID = Pb.Contacts.Get(eid).EntryID, WebsiteID = Websites.Get(websiteId).WebsiteID, FolderType = folderType, CreateUTCDate = DateTime.UtcNow });
            return true;
        }

        public static bool Unlink(string eid, string websiteId, int folderType) =>
            Links.RemoveAll(l => Db.Same(l.EntryID, eid) && Db.Same(l.WebsiteID, websiteId) && (folderType == 0 || l.FolderType == folderType)) > 0;

        /// <summary>For a phone-book search on a campaign, campaign group or website node: is the contact in it (for other searches, yes).</summary>
        public static Func<ContactRec, bool> InSearch(object request)
        {
            var q = JObject.FromObject(request);
            Func<string, string> v = k => (string)q[k] ?? "";
            bool camp = (bool?)q["IsSearchCampaign"] ?? false, group = (bool?)q["IsSearchCampaignGroup"] ?? false, web = (bool?)q["IsSearchWebsite"] ?? false;
            if (!camp && !group && !web) return c => true;
            var ids = new HashSet<string>(web ? ByActivity(null, v("WebsiteID"), v("WebsiteActivity")) : group ? ByActivity(CampaignsOf(v("CampaignGroupID")), null, v("CampaignGroupActivity"))
                : ByActivity(new[] { v("CampaignID") }, null, v("CampaignActivity")), StringComparer.OrdinalIgnoreCase);
            return c => ids.Contains(c.EntryID);
        }

        public static IEnumerable<string> CampaignsOf(string groupId) => Groups.Get(groupId)?.CampaignIDs ?? new List<string>();

        /// <summary>
        /// The contacts of a search-tab node: for campaigns (and groups), "SS" sent to, "SS&lt;status&gt;", "SSA" all
        /// failures, "AL…"/"OEM…" recipient activity (none here); for websites, "WC&lt;folder type&gt;" or "" (all folders).
        /// </summary>
        public static IEnumerable<string> ByActivity(IEnumerable<string> campaignIds, string websiteId, string activity)
        {
            activity = activity ?? "";
            if (websiteId != null)
                return Links.Where(l => Db.Same(l.WebsiteID, websiteId) && (activity.Length < 3 || l.FolderType.ToString() == activity.Substring(2))).Select(l => l.EntryID);
            var ids = new HashSet<string>(campaignIds, StringComparer.OrdinalIgnoreCase);
            Func<int, bool> status = activity == "SSA" ? (x => x >= 3) : activity.StartsWith("SS") && activity.Length > 2 ? (x => x.ToString() == activity.Substring(2))
                : activity.StartsWith("AL") || activity.StartsWith("OEM") ? (Func<int, bool>)(x => false) : (x => true);
            return Sent.Values.Where(m => !m.IsTest && m.CampaignID != null && ids.Contains(m.CampaignID) && status(m.Status)).Select(m => m.EntryID).Distinct(StringComparer.OrdinalIgnoreCase);
        }
    }
}
