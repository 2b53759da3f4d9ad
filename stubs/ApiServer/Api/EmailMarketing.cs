// Web API stand-in (see ../Program.cs): e-mail marketing on the stores in ../Em.cs: websites, verified senders,
// e-mail documents, campaigns and groups with their consoles, checks and scores, and the e-mail service, which
// keeps what it would send instead of sending it.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;

namespace ApiServer.Api
{
    using DorvaZa.EWebsite;

    public static class EWebsite
    {
        static IEnumerable<WebsiteRec> Listed(Sess s, int access, bool deleted) => Em.Listed(Em.Websites.Values, s, access, deleted, w => w.Name);
        public static object GetConsole(GetConsoleRequest r, Sess s) =>
            Em.Make<GetConsoleResult>(r, new { CanViewAll = s.User.IsAdmin, Websites = Em.Views<ConsoleItem>(Listed(s, r.UserAccess, r.DeletedOnly), s) });
        public static object GetList(GetListRequest r, Sess s) => Em.Make<GetListResult>(r, new { Websites = Em.Views<ListItem>(Listed(s, r.UserAccess, r.DeletedOnly), s) });
        public static object Delete(DeleteRequest r, Sess s) => Em.Flag<DeleteResult>(r, Em.Websites.Get(r.WebsiteID), s, true);
        public static object Undelete(UndeleteRequest r, Sess s) => Em.Flag<UndeleteResult>(r, Em.Websites.Get(r.WebsiteID), s, false);
        public static object PropEditGet(PropEditGetRequest r, Sess s) => Em.PropGet<PropEditGetResult>(r, Em.Websites.Get(r.WebsiteID), s);
        public static object PropEditSave(PropEditSaveRequest r, Sess s) =>
            Em.PropSave<PropEditSaveResult>(r, Em.Websites.Get(r.WebsiteID), s, r.SaveHidden, r.IsHidden, r.SaveOwner, r.OwnerUid, r.SaveRights, r.AllUserRights, r.UserRights);

        public static object EditGet(EditGetRequest r, Sess s)
        {
            var w = r.IsNewWebsite ? Em.CopyOf(Em.Websites.Get(r.WebsiteID), s) ?? new WebsiteRec { OwnerUid = s.Uid, TimeZoneID = r.tzid ?? TimeZoneInfo.Local.Id } : Em.Websites.Get(r.WebsiteID);
            if (w == null || !r.IsNewWebsite && !Em.Can(s, w, x => x.CanEdit)) return new EditGetResult { WebsiteID = r.WebsiteID, NotFound = w == null, PermissionDenied = w != null };
            var res = Em.Maxes(Em.Answer<EditGetResult>(w, s, new { r.IsNewWebsite }));
            res.TimeZones = TimeZoneInfo.GetSystemTimeZones().Select(z => new TimeZoneItem { TimeZoneID = z.Id, DisplayName = z.DisplayName }).ToList();
            return res;
        }

        public static object EditSave(EditSaveRequest r, Sess s) => Em.Save<EditSaveResult, WebsiteRec>(r, Em.Websites, s, r.IsNewWebsite, r.WebsiteID, "WebsiteID",
            string.IsNullOrWhiteSpace(r.Name) ? "The website needs a name." : null, o => o.AllUsersViewWebsite, (x, id) => x.WebsiteID = id);
    }
}

namespace ApiServer.Api
{
    using DorvaZa.EVerifiedEmail;

    public static class EVerifiedEmail
    {
        static IEnumerable<VerifiedRec> Listed(Sess s, int access, bool deleted) => Em.Listed(Em.Verified.Values, s, access, deleted, v => v.EmailName + " " + v.EmailAddress);
        static object Named(VerifiedRec v) => new { AssignedToName = Cal.Name(v.AssignedToUid) };
        public static object GetConsole(GetConsoleRequest r, Sess s) => Em.Make<GetConsoleResult>(r, new { CanViewAll = s.User.IsAdmin,
            VerifiedEmails = Listed(s, r.UserAccess, r.DeletedOnly).Select(v => Em.Answer<ConsoleItem>(v, s, Named(v))).ToList() });
        public static object GetList(GetListRequest r, Sess s) => Em.Make<GetListResult>(r, new { VerifiedEmails = Em.Views<ListItem>(Listed(s, r.UserAccess, r.DeletedOnly), s) });
        public static object Delete(DeleteRequest r, Sess s) => Em.Flag<DeleteResult>(r, Em.Verified.Get(r.VerifiedEmailID), s, true);
        public static object Undelete(UndeleteRequest r, Sess s) => Em.Flag<UndeleteResult>(r, Em.Verified.Get(r.VerifiedEmailID), s, false);
        public static object PropEditGet(PropEditGetRequest r, Sess s) { var v = Em.Verified.Get(r.VerifiedEmailID); return Em.PropGet<PropEditGetResult>(r, v, s, v == null ? null : Named(v)); }
        public static object PropEditSave(PropEditSaveRequest r, Sess s) =>
            Em.PropSave<PropEditSaveResult>(r, Em.Verified.Get(r.VerifiedEmailID), s, r.SaveHidden, r.IsHidden, r.SaveOwner, r.OwnerUid, r.SaveRights, r.AllUserRights, r.UserRights);

        public static object EditGet(EditGetRequest r, Sess s)
        {
            bool isNew = r.IsNewVerifiedEmail || string.IsNullOrEmpty(r.VerifiedEmailID);
            var v = isNew ? Em.CopyOf(Em.Verified.Get(r.VerifiedEmailID), s) ?? new VerifiedRec { OwnerUid = s.Uid, AssignedToUid = s.Uid } : Em.Verified.Get(r.VerifiedEmailID);
            if (v == null || !isNew && !Em.Can(s, v, x => x.CanEdit)) return new EditGetResult { VerifiedEmailID = r.VerifiedEmailID, NotFound = v == null, PermissionDenied = v != null };
            return Em.Maxes(Em.Answer<EditGetResult>(v, s, new { IsNewVerifiedEmail = isNew, Users = Db.Acc.Users.Select(UserName.Item) }));
        }

        /// <summary>A changed address has to be verified again.</summary>
        public static object EditSave(EditSaveRequest r, Sess s) => Em.Save<EditSaveResult, VerifiedRec>(r, Em.Verified, s, r.IsNewVerifiedEmail || string.IsNullOrEmpty(r.VerifiedEmailID),
            r.VerifiedEmailID, "VerifiedEmailID", Em.IsAddress(r.EmailAddress?.Trim()) ? null : "The e-mail address is not valid.", o => o.AllUsersViewVerifiedEmail, (x, id) => x.VerifiedEmailID = id,
            v => v.IsVerified &= string.Equals(v.EmailAddress, r.EmailAddress.Trim(), StringComparison.OrdinalIgnoreCase),
            v => { v.EmailAddress = v.EmailAddress.Trim(); if (Db.UserOf(v.AssignedToUid) == null) v.AssignedToUid = s.Uid; });

        public static object SetVerify(SetVerifyRequest r, Sess s)
        {
            var v = Em.Verified.Get(r.VerifiedEmailID);
            bool ok = Em.Can(s, v, x => x.CanEdit);
            if (ok) { v.IsVerified = r.IsVerified; v.Touch(s); }
            return new SetVerifyResult { VerifiedEmailID = r.VerifiedEmailID, IsSaved = ok, NotFound = v == null, PermissionDenied = v != null && !ok };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.EEmailMergeDoc;

    /// <summary>The e-mail documents; they are written in the hosted editor (EEditor), which can't be had.</summary>
    public static class EEmailMergeDoc
    {
        public static object GetConsole(GetConsoleRequest r, Sess s) => Em.Make<GetConsoleResult>(r, new { CanViewAll = s.User.IsAdmin,
            EmailMergeDocs = Em.Views<ConsoleItem>(Em.Listed(Em.Docs.Values, s, r.UserAccess, r.DeletedOnly, d => d.DocName), s) });
        public static object Delete(DeleteRequest r, Sess s) => Em.Flag<DeleteResult>(r, Em.Docs.Get(r.EmailMergeDocID), s, true);
        public static object Undelete(UndeleteRequest r, Sess s) => Em.Flag<UndeleteResult>(r, Em.Docs.Get(r.EmailMergeDocID), s, false);
        public static object PropEditGet(PropEditGetRequest r, Sess s) => Em.PropGet<PropEditGetResult>(r, Em.Docs.Get(r.EmailMergeDocID), s);
        public static object PropEditSave(PropEditSaveRequest r, Sess s) =>
            Em.PropSave<PropEditSaveResult>(r, Em.Docs.Get(r.EmailMergeDocID), s, r.SaveHidden, r.IsHidden, r.SaveOwner, r.OwnerUid, r.SaveRights, r.AllUserRights, r.UserRights);
    }
}

namespace ApiServer.Api
{
    using DorvaZa.EEditor;

    /// <summary>Sessions of the hosted e-mail editor: the token is kept, but no editor here ever saves a document.</summary>
    public static class EEditor
    {
        public static object CreateToken(CreateTokenRequest r, Sess s)
        {
            var d = Em.Docs.Get(r.DocID);
            if (r.CreateType != 0 && d == null) return new CreateTokenResult { NotFound = true };
            if (r.CreateType == 1 && !Em.Can(s, d, x => x.CanEdit) || r.CreateType == 2 && !Em.CanView(s, d)) return new CreateTokenResult { PermissionDenied = true };
            return new CreateTokenResult { TokenID = Em.Tokens.Add(r.DocID ?? ""), IsCreated = true };
        }
        public static object CloseToken(CloseTokenRequest r, Sess s) => new CloseTokenResult { TokenID = r.TokenID, NotFound = !Em.Tokens.Remove(r.TokenID ?? ""), SavedDocID = "" };
        public static object CleanupToken(CleanupTokenRequest r, Sess s) => new CleanupTokenResult { TokenID = r.TokenID, NotFound = !Em.Tokens.Remove(r.TokenID ?? "") };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ECampaign;

    public static class ECampaign
    {
        static IEnumerable<CampaignRec> Listed(Sess s, int access, bool deleted) => Em.Listed(Em.Campaigns.Values, s, access, deleted, c => c.Name);
        public static object GetConsole(GetConsoleRequest r, Sess s) =>
            Em.Make<GetConsoleResult>(r, new { CanViewAll = s.User.IsAdmin, Campaigns = Em.Views<ConsoleItem>(Listed(s, r.UserAccess, r.DeletedOnly), s) });
        public static object GetList(GetListRequest r, Sess s) => Em.Make<GetListResult>(r, new { Campaigns = Em.Views<ListItem>(Listed(s, r.UserAccess, r.DeletedOnly), s) });
        public static object Delete(DeleteRequest r, Sess s) => Em.Flag<DeleteResult>(r, Em.Campaigns.Get(r.CampaignID), s, true);
        public static object Undelete(UndeleteRequest r, Sess s) => Em.Flag<UndeleteResult>(r, Em.Campaigns.Get(r.CampaignID), s, false);
        public static object PropEditGet(PropEditGetRequest r, Sess s) => Em.PropGet<PropEditGetResult>(r, Em.Campaigns.Get(r.CampaignID), s,
            new { Logs = Em.Campaigns.Get(r.CampaignID)?.Logs.OrderByDescending(l => l.CreateUTCDate) });
        public static object PropEditSave(PropEditSaveRequest r, Sess s) =>
            Em.PropSave<PropEditSaveResult>(r, Em.Campaigns.Get(r.CampaignID), s, r.SaveHidden, r.IsHidden, r.SaveOwner, r.OwnerUid, r.SaveRights, r.AllUserRights, r.UserRights);

        /// <summary>The campaign with its document's name and the senders and websites the caller may send with.</summary>
        public static object EditGet(EditGetRequest r, Sess s)
        {
            var c = r.IsNewCampaign ? Em.CopyOf(Em.Campaigns.Get(r.CampaignID), s) ?? new CampaignRec { OwnerUid = s.Uid, ContactNameFormat = Pb.Setting<DorvaZa.Options.EmailMarketingSettings>(s.Aid).ContactNameFormat } : Em.Campaigns.Get(r.CampaignID);
            if (c == null || !r.IsNewCampaign && !Em.Can(s, c, x => x.CanEdit)) return new EditGetResult { CampaignID = r.CampaignID, NotFound = c == null, PermissionDenied = c != null };
            var d = Em.Docs.Get(c.EmailDocID);
            return Em.Maxes(Em.Answer<EditGetResult>(c, s, new { r.IsNewCampaign, EmailDocName = d?.DocName ?? "", IsEmailDocDeleted = d?.IsDeleted ?? false, CanViewEmailDoc = Em.CanView(s, d),
                VerifiedEmails = Em.Views<DorvaZa.EVerifiedEmail.ListItem>(Em.Listed(Em.Verified.Values, s, 1, false, v => v.EmailName), s),
                Websites = Em.Views<DorvaZa.EWebsite.ListItem>(Em.Listed(Em.Websites.Values, s, 1, false, w => w.Name), s) }));
        }

        public static object EditSave(EditSaveRequest r, Sess s) => Em.Save<EditSaveResult, CampaignRec>(r, Em.Campaigns, s, r.IsNewCampaign, r.CampaignID, "CampaignID",
            string.IsNullOrWhiteSpace(r.Name) ? "The campaign needs a name." : null, o => o.AllUsersViewCampaign, (x, id) => x.CampaignID = id);
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ECampaignGroup;

    public static class ECampaignGroup
    {
        static IEnumerable<GroupRec> Listed(Sess s, int access, bool deleted) => Em.Listed(Em.Groups.Values, s, access, deleted, g => g.Name);
        static IEnumerable<CampaignRec> Members(GroupRec g) => g.CampaignIDs.Select(Em.Campaigns.Get).Where(c => c != null);
        public static object GetConsole(GetConsoleRequest r, Sess s) =>
            Em.Make<GetConsoleResult>(r, new { CanViewAll = s.User.IsAdmin, CampaignGroups = Em.Views<ConsoleItem>(Listed(s, r.UserAccess, r.DeletedOnly), s) });
        public static object GetList(GetListRequest r, Sess s) => Em.Make<GetListResult>(r, new { CampaignGroups = Em.Views<ListItem>(Listed(s, r.UserAccess, r.DeletedOnly), s) });
        public static object Delete(DeleteRequest r, Sess s) => Em.Flag<DeleteResult>(r, Em.Groups.Get(r.CampaignGroupID), s, true);
        public static object Undelete(UndeleteRequest r, Sess s) => Em.Flag<UndeleteResult>(r, Em.Groups.Get(r.CampaignGroupID), s, false);
        public static object PropEditGet(PropEditGetRequest r, Sess s)
        {
            var g = Em.Groups.Get(r.CampaignGroupID);
            return Em.PropGet<PropEditGetResult>(r, g, s, g == null ? null : new { LinkedCampaignNames = Members(g).Select(c => c.Name) });
        }
        public static object PropEditSave(PropEditSaveRequest r, Sess s) =>
            Em.PropSave<PropEditSaveResult>(r, Em.Groups.Get(r.CampaignGroupID), s, r.SaveHidden, r.IsHidden, r.SaveOwner, r.OwnerUid, r.SaveRights, r.AllUserRights, r.UserRights);

        public static object EditGet(EditGetRequest r, Sess s)
        {
            var g = r.IsNewCampaignGroup ? new GroupRec { OwnerUid = s.Uid } : Em.Groups.Get(r.CampaignGroupID);
            if (g == null || !r.IsNewCampaignGroup && !Em.Can(s, g, x => x.CanEdit)) return new EditGetResult { CampaignGroupID = r.CampaignGroupID, NotFound = g == null, PermissionDenied = g != null };
            return Em.Maxes(Em.Answer<EditGetResult>(g, s, new { r.IsNewCampaignGroup,
                Campaigns = Members(g).Select(c => new CampaignItem { CampaignID = c.CampaignID, Name = c.Name, IsDeleted = c.IsDeleted }) }));
        }

        public static object EditSave(EditSaveRequest r, Sess s) => Em.Save<EditSaveResult, GroupRec>(r, Em.Groups, s, r.IsNewCampaignGroup, r.CampaignGroupID, "CampaignGroupID",
            string.IsNullOrWhiteSpace(r.Name) ? "The campaign group needs a name." : null, o => o.AllUsersViewCampaignGroup, (x, id) => x.CampaignGroupID = id,
            after: g => g.CampaignIDs = (r.CampaignIDs ?? new List<string>()).Where(id => Em.Campaigns.Get(id) != null).Distinct(StringComparer.OrdinalIgnoreCase).ToList());
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ESendCampaign;

    /// <summary>The send wizard's checks of a campaign, document, sender and website, and its quick campaigns and logs.</summary>
    public static class ESendCampaign
    {
        static object Check(EmRec x, Sess s, string name) => new { NotFound = x == null, IsDeleted = x?.IsDeleted ?? false, Name = name ?? "",
            CanSend = Em.Can(s, x, y => y.CanSend), OwnerName = Cal.Name(x?.OwnerUid) };

        public static object CampaignCheck(CampaignCheckRequest r, Sess s)
        {
            var c = Em.Campaigns.Get(r.CampaignID);
            return Em.Make<CampaignCheckResult>(r, Check(c, s, c?.Name)).With(x => { if (c != null) { x.StatusIsClosed = c.StatusIsClosed; x.WebsiteID = c.WebsiteID; x.VerifiedEmailID = c.VerifiedEmailID; x.EmailMergeDocID = c.EmailDocID; } });
        }
        public static object EmailMergeDocCheck(EmailMergeDocCheckRequest r, Sess s)
        {
            var d = Em.Docs.Get(r.EmailMergeDocID);
            return Em.Make<EmailMergeDocCheckResult>(r, Check(d, s, d?.DocName)).With(x => x.Subject = d?.Subject ?? "");
        }
        public static object VerifiedEmailCheck(VerifiedEmailCheckRequest r, Sess s)
        {
            var v = Em.Verified.Get(r.VerifiedEmailID);
            return Em.Make<VerifiedEmailCheckResult>(r, Check(v, s, null)).With(x => { x.EmailAddress = v?.EmailAddress ?? ""; x.EmailName = v?.EmailName ?? ""; x.IsVerified = v?.IsVerified ?? false; });
        }
        public static object WebsiteCheck(WebsiteCheckRequest r, Sess s) { var w = Em.Websites.Get(r.WebsiteID); return Em.Make<WebsiteCheckResult>(r, Check(w, s, w?.Name)); }

        public static object CreateQuick(CreateQuickRequest r, Sess s)
        {
            if (string.IsNullOrWhiteSpace(r.Name)) return new CreateQuickResult { ErrorMessage = "The campaign needs a name." };
            var c = Em.New(Em.Campaigns, s, o => r.SetAllUsersView, (x, id) => x.CampaignID = id);
            Em.Fill(r, c, s, "CampaignID");
            c.EmailDocID = r.EmailMergeDocID;
            c.NotifyFrom.Email_Opened = r.NotifyOnOpenEmail;
            return new CreateQuickResult { CampaignID = c.CampaignID, IsSaved = true };
        }

        public static object SaveLog(SaveLogRequest r, Sess s)
        {
            var c = Em.Campaigns.Get(r.CampaignID);
            if (c == null) return new SaveLogResult { CampaignID = r.CampaignID, NotFound = true, IsSaved = "false" };
            var l = new DorvaZa.ECampaign.LogItem { LogID = Db.NewId(), CreateUTCDate = DateTime.UtcNow, Details = Pb.Join(Environment.NewLine, r.Description, r.Details) };
            c.Logs.Add(l);
            return new SaveLogResult { CampaignID = c.CampaignID, CampaignLogID = l.LogID, IsSaved = "true" };
        }

        static T With<T>(this T o, Action<T> a) { a(o); return o; }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.EmailMarketing;

    public static class EmailMarketing
    {
        /// <summary>Folders, categories, mailing lists, SR lists, campaigns, websites and groups, added or taken away in order.</summary>
        public static object ContactSearch(ContactSearchRequest r, Sess s)
        {
            var ids = new List<string>();
            foreach (var i in r.SearchItems ?? new List<ContactSearchItem>())
            {
                IEnumerable<string> found;
                switch (i.SearchType)
                {
                    case ContactSearchItem.SearchType_Enum.Folder:
                    case ContactSearchItem.SearchType_Enum.MailingList: found = Pb.Visible(s, i.SearchID ?? "").Select(c => c.EntryID); break;
                    case ContactSearchItem.SearchType_Enum.Category: found = Pb.Contacts.Values.Where(c => c.CatLinks.Any(l => Db.Same(l.CatID, i.SearchID))).Select(c => c.EntryID); break;
                    case ContactSearchItem.SearchType_Enum.ContactList: found = i.ContactIDs ?? new List<string>(); break;
                    case ContactSearchItem.SearchType_Enum.MarketingWebsite: found = Em.ByActivity(null, i.SearchID ?? "", i.SearchID2); break;
                    case ContactSearchItem.SearchType_Enum.SentEmailCampaignGroup: found = Em.ByActivity(Em.CampaignsOf(i.SearchID), null, i.SearchID2); break;
                    default: found = Em.ByActivity(new[] { i.SearchID ?? "" }, null, i.SearchID2); break;
                }
                var set = new HashSet<string>(found.Where(x => x != null), StringComparer.OrdinalIgnoreCase);
                if (i.IsRemove) ids.RemoveAll(set.Contains);
                else ids.AddRange(Pb.Visible(s).Where(c => set.Contains(c.EntryID) && !ids.Contains(c.EntryID, StringComparer.OrdinalIgnoreCase)).Select(c => c.EntryID));
            }
            if (r.RemoveWebsiteUnsubscribes) ids.RemoveAll(id => Em.Links.Any(l => l.FolderType == 2 && Db.Same(l.WebsiteID, r.WebsiteID) && Db.Same(l.EntryID, id)));
            return new ContactSearchResult { ContactIDs = ids };
        }

        /// <summary>First time: the caller sees no website and no sender address yet.</summary>
        public static object FirstTime(FirstTimeRequest r, Sess s) => new FirstTimeResult { UserID = r.UserID,
            IsFirstTime = !Em.Websites.Values.Any(w => !w.IsDeleted && Em.CanView(s, w)) && !Em.Verified.Values.Any(v => !v.IsDeleted && Em.CanView(s, v)) };

        /// <summary>The setup wizard's website and sender address, new or changed; "all users" may view and send with them.</summary>
        public static object SetupWizardSave(SetupWizardSaveRequest r, Sess s)
        {
            var w = r.IsNewWebsite ? Em.New(Em.Websites, s, o => r.IsAllUsersWebsite, (x, id) => x.WebsiteID = id) : Em.Websites.Get(r.WebsiteID);
            var v = r.IsNewVerifiedEmail ? null : Em.Verified.Get(r.VerifiedEmailID);
            if (w == null || !r.IsNewVerifiedEmail && v == null) return new SetupWizardSaveResult { NotFound = true };
            if (!Em.Can(s, w, x => x.CanEdit) || v != null && !Em.Can(s, v, x => x.CanEdit)) return new SetupWizardSaveResult { PermissionDenied = true };
            if (!Em.IsAddress(r.EmailAddress?.Trim())) return new SetupWizardSaveResult { ErrorMessage = "The e-mail address is not valid." };
            Em.Fill(new { Name = string.IsNullOrWhiteSpace(w.Name) ? r.CompanyName : w.Name, Company = r.CompanyName, WebsiteUrl = r.CompanyWebsite, r.Street1, r.Street2, r.City, r.State,
                r.Zip, r.Country, r.PrivacyPolicy, r.TimeZoneID }, w, s, "WebsiteID");
            w.AllUserRights.CanView = w.AllUserRights.CanSend = r.IsAllUsersWebsite;
            v = v ?? Em.New(Em.Verified, s, o => r.IsAllUsersVerifiedEmail, (x, id) => x.VerifiedEmailID = id);
            if (!string.Equals(v.EmailAddress, r.EmailAddress.Trim(), StringComparison.OrdinalIgnoreCase)) v.IsVerified = false;
            Em.Fill(new { r.EmailName, EmailAddress = r.EmailAddress.Trim(), AssignedToUid = Db.UserOf(r.AssignedToUid)?.UserID ?? s.Uid }, v, s, "VerifiedEmailID");
            v.AllUserRights.CanView = v.AllUserRights.CanSend = r.IsAllUsersVerifiedEmail;
            return new SetupWizardSaveResult { IsNewWebsiteCreated = r.IsNewWebsite, SavedWebsiteID = w.WebsiteID, IsNewVerifiedEmailCreated = r.IsNewVerifiedEmail,
                SavedVerifiedEmailID = v.VerifiedEmailID, SavedVerifiedEmailAddress = v.EmailAddress, IsSavedVerified = v.IsVerified };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.EmailService;

    /// <summary>The mail service: merges and "sends" into Em.Sent (see ../Em.cs); nothing leaves the machine.</summary>
    public static class EmailService
    {
        static int NameFormat(Sess s) => Pb.Setting<DorvaZa.Options.EmailMarketingSettings>(s.Aid).ContactNameFormat;

        public static object MergePreviewEmail(MergePreviewEmailRequest r, Sess s)
        {
            var d = r.UseDocID ? Em.Docs.Get(r.DocID) : null;
            var c = r.UseEntryID ? Pb.Contacts.Get(r.EntryID) : null;
            if (d == null || r.UseEntryID && c == null) return new MergePreviewEmailResult { NotFound = true };
            if (!Em.CanView(s, d)) return new MergePreviewEmailResult { PermissionDenied = true };
            return new MergePreviewEmailResult { DocName = d.DocName, Subject = Em.Merge(d.Subject, c), Body = Em.Merge(d.Body, c), IsBodyHtml = d.IsBodyHtml,
                SentToName = c == null ? "" : Em.NameOf(c, NameFormat(s)), SentToAddress = Em.AddressOf(c) };
        }

        public static object MergeSentEmail(MergeSentEmailRequest r, Sess s)
        {
            var m = Em.Sent.Get(r.SentEmailID);
            return m == null ? new MergeSentEmailResult { NotFound = true }
                : new MergeSentEmailResult { DocName = m.DocName, Subject = m.Subject, Body = m.Body, IsBodyHtml = m.IsBodyHtml, SentToName = m.ToName, SentToAddress = m.ToAddress };
        }

        /// <summary>One e-mail to a contact (SendType 1), or a test (0) to the sender's own address with the contact's values.</summary>
        public static object SendSingleEmail(SendSingleEmailRequest r, Sess s)
        {
            var c = Pb.Contacts.Get(r.EntryID);
            var d = Em.Docs.Get(r.DocID);
            var v = Em.Verified.Get(r.VerifiedEmailID);
            var w = string.IsNullOrEmpty(r.WebsiteID) ? null : Em.Websites.Get(r.WebsiteID);
            if (c == null || d == null || v == null || w == null && !string.IsNullOrEmpty(r.WebsiteID)) return new SendSingleEmailResult { NotFound = true };
            if (!Em.Can(s, d, x => x.CanSend) || !Em.Can(s, v, x => x.CanSend) || w != null && !Em.Can(s, w, x => x.CanSend)) return new SendSingleEmailResult { PermissionDenied = true };
            string error = d.IsDeleted ? "The e-mail document is deleted." : v.IsDeleted || !v.IsVerified ? "The sender address is not verified." : w?.IsDeleted == true ? "The website is deleted."
                : r.SendType != 0 && Em.AddressOf(c).Length == 0 ? "The contact has no e-mail address." : null;
            if (error != null) return new SendSingleEmailResult { SendError = error };
            var m = Em.Deliver(s, c, d, v, w?.WebsiteID, NameFormat(s), null, null, r.SendType == 0, 1);
            return new SendSingleEmailResult { SentEmailID = m.SentEmailID, SentToName = m.ToName, SentToAddress = m.ToAddress, DocName = m.DocName, Subject = m.Subject,
                SendResult = m.Status == 5 ? 0 : (int)ApiConstants.SingleEmailResult.eSent, SendError = m.Status == 5 ? "The e-mail address is not valid: " + m.ToAddress : null };
        }

        /// <summary>Keeps the verification message for the sender address; the address is marked verified with EVerifiedEmail/SetVerify.</summary>
        public static object SendVerificationEmail(SendVerificationEmailRequest r, Sess s)
        {
            var v = Em.Verified.Get(r.VerifiedEmailID);
            if (v == null) return new SendVerificationEmailResult { VerifiedEmailID = r.VerifiedEmailID, NotFound = true };
            if (!Em.Can(s, v, x => x.CanSend || x.CanEdit)) return new SendVerificationEmailResult { VerifiedEmailID = r.VerifiedEmailID, PermissionDenied = true };
            var res = new SendVerificationEmailResult { VerifiedEmailID = v.VerifiedEmailID, WebsiteID = r.WebsiteID, SentToAddress = v.EmailAddress, SentToName = v.EmailName, SentToUserID = v.AssignedToUid };
            res.VerifyStatus = (int)(v.IsVerified ? ApiConstants.EmailVerifyStatus.eVerified : v.IsDeleted || Db.UserOf(v.AssignedToUid) == null ? ApiConstants.EmailVerifyStatus.eNonGrata
                : !Em.IsAddress(v.EmailAddress) ? ApiConstants.EmailVerifyStatus.eInvalid : ApiConstants.EmailVerifyStatus.eSent);
            if (res.VerifyStatus != (int)ApiConstants.EmailVerifyStatus.eSent) return res;
            var m = new SentRec { WebsiteID = r.WebsiteID, DocName = "Sender verification", Subject = "Please verify your e-mail address", FromName = Em.Websites.Get(r.WebsiteID)?.Name ?? "",
                ToName = v.EmailName, ToAddress = v.EmailAddress, SentUid = s.Uid, Status = 2, SentEmailType = 2, CreateUTCDate = DateTime.UtcNow };
            res.VerifySentID = m.SentEmailID = Em.Sent.Add(m);
            m.Body = $"{v.EmailName},\r\n\r\n{Cal.Name(s.Uid)} asked to send e-mail marketing from {v.EmailAddress}. To verify the address, open {Program.Url}Verify/{m.SentEmailID}";
            m.VerifiedEmailID = v.VerifiedEmailID;
            Console.WriteLine($"Kept e-mail to {m.ToAddress}: {m.Subject}\r\n{m.Body}");
            return res;
        }

        /// <summary>The recipient opened the link of a verification e-mail: its sender address is verified.</summary>
        public static string Verify(string sentEmailId)
        {
            var m = Em.Sent.Get(sentEmailId);
            var v = m?.SentEmailType == 2 ? Em.Verified.Get(m.VerifiedEmailID) : null;
            if (v == null || !string.Equals(v.EmailAddress, m.ToAddress, StringComparison.OrdinalIgnoreCase)) return "This verification link is not valid.";
            v.IsVerified = true;
            return $"{v.EmailAddress} is verified.";
        }

        /// <summary>The website's index page, written from its stored texts to a local file that the browser opens.</summary>
        public static object GetWebsitePageUrl(GetWebsitePageUrlRequest r, Sess s)
        {
            var w = Em.Websites.Get(r.WebsiteID);
            if (w == null || !Em.CanView(s, w)) return new GetWebsitePageUrlResult { WebsiteID = r.WebsiteID, NotFound = w == null, PermissionDenied = w != null };
            Func<string, string> h = x => WebUtility.HtmlEncode(x ?? "").Replace("\n", "<br/>");
            var file = Path.Combine(Path.GetTempPath(), $"apiserver-website-{Guid.Parse(w.WebsiteID):N}.html");
            File.WriteAllText(file, $"<!DOCTYPE html><html><head><meta charset=\"utf-8\"><title>{h(w.Name)}</title></head><body><h1>{h(w.Header)}</h1><h2>{h(w.Subheader1)}</h2><h3>{h(w.Subheader2)}</h3>"
                + $"<p><a href=\"{h(w.WebsiteUrl)}\">{h(w.Company)}</a><br/>{h(Pb.Join(", ", w.Street1, w.Street2, w.City, w.State, w.Zip, w.Country))}</p><p>{h(w.AboutUs)}</p><hr/><small>{h(w.PrivacyPolicy)}</small></body></html>");
            return new GetWebsitePageUrlResult { WebsiteID = w.WebsiteID, PageUrl = new Uri(file).AbsoluteUri };
        }

        public static object OutboxGroupNew(OutboxGroupNewRequest r, Sess s)
        {
            var c = Em.Campaigns.Get(r.CampaignID);
            if (c == null || c.IsDeleted) return new OutboxGroupNewResult { CampaignID = r.CampaignID, NotFound = true };
            if (!Em.Can(s, c, x => x.CanSend)) return new OutboxGroupNewResult { CampaignID = r.CampaignID, PermissionDenied = true };
            if (c.StatusIsClosed) return new OutboxGroupNewResult { CampaignID = r.CampaignID, ErrorMessage = "The campaign is closed." };
            var o = new OutboxRec { Uid = s.Uid, CampaignID = c.CampaignID, CampaignName = c.Name, CreateUTCDate = DateTime.UtcNow, IsAddingToOutbox = true };
            o.OutboxGroupID = Em.Outbox.Add(o);
            return new OutboxGroupNewResult { CampaignID = c.CampaignID, OutboxGroupID = o.OutboxGroupID };
        }

        /// <summary>Queues the first EntryIDCount contacts; those already sent, repeated, unsubscribed or without a usable address are counted, not queued.</summary>
        public static object OutboxGroupAdd(OutboxGroupAddRequest r, Sess s)
        {
            var o = Em.Outbox.Get(r.OutboxGroupID);
            if (o == null) return new OutboxGroupAddResult { OutboxGroupID = r.OutboxGroupID, NotFound = true };
            if (!Db.Same(o.Uid, s.Uid)) return new OutboxGroupAddResult { OutboxGroupID = r.OutboxGroupID, PermissionDenied = true };
            var res = new OutboxGroupAddResult { OutboxGroupID = o.OutboxGroupID };
            if (o.IsAborted || !o.IsAddingToOutbox) { res.Aborted = true; res.AbortMessage = o.IsAborted ? "The send was aborted." : "The outbox is closed."; return res; }
            var c = Em.Campaigns.Get(o.CampaignID);
            foreach (var id in (r.EntryIDs ?? new List<string>()).Take(r.EntryIDCount).Where(x => !string.IsNullOrEmpty(x)))
            {
                var k = Pb.Contacts.Get(id);
                var a = Em.AddressOf(k);
                if (o.Queued.Contains(id, StringComparer.OrdinalIgnoreCase)) res.DuplicateCount++;
                else if (!r.AllowResend && Em.Sent.Values.Any(m => !m.IsTest && Db.Same(m.CampaignID, o.CampaignID) && Db.Same(m.EntryID, id))) res.AlreadySentCount++;
                else if (Em.Links.Any(l => l.FolderType == 2 && Db.Same(l.WebsiteID, c.WebsiteID) && Db.Same(l.EntryID, id))) res.UnsubscribeCount++;
                else if (k == null || k.IsDeleted || a.Length == 0) { res.NoEmailAddressCount++; if (k != null) Em.Link(id, c.WebsiteID, 9); }
                else if (!Em.IsAddress(a)) { res.BadEmailAddressCount++; Em.Link(id, c.WebsiteID, 7); }
                else { o.Queued.Add(k.EntryID); res.AddedCount++; }
            }
            if (r.CloseOutbox) { o.IsAddingToOutbox = false; o.IsReadyUTCDateValid = true; o.ReadyUTCDate = DateTime.UtcNow; }
            o.CountOutbox = o.Queued.Count;
            return res;
        }

        /// <summary>Sends what is queued and not yet sent, at once (SendSynchronous or not).</summary>
        static object Send(string id, Sess s, bool resume)
        {
            var o = Em.Outbox.Get(id);
            if (o == null) return new { OutboxGroupID = id, NotFound = true };
            if (!Db.Same(o.Uid, s.Uid) && !s.User.IsAdmin) return new { OutboxGroupID = id, PermissionDenied = true };
            var c = Em.Campaigns.Get(o.CampaignID);
            var d = Em.Docs.Get(c.EmailDocID);
            var v = Em.Verified.Get(c.VerifiedEmailID);
            string error = o.IsAborted && !resume ? "The send was aborted." : c.IsDeleted || c.StatusIsClosed ? "The campaign is closed or deleted." : d == null || d.IsDeleted ? "The campaign has no e-mail document."
                : v == null || v.IsDeleted || !v.IsVerified ? "The campaign's sender address is not verified." : null;
            if (error != null) return new { OutboxGroupID = id, ErrorMessage = error };
            o.IsAborted = false; o.IsAddingToOutbox = false;
            if (!o.IsSendStartUTCDateValid) { o.IsSendStartUTCDateValid = true; o.SendStartUTCDate = DateTime.UtcNow; }
            foreach (var eid in o.Queued.Except(o.Done).ToList())
            {
                var m = Em.Deliver(s, Pb.Contacts.Get(eid), d, v, c.WebsiteID, c.ContactNameFormat, c.CampaignID, o.OutboxGroupID, false, 0);
                o.Done.Add(eid);
                if (m.Status == 2 || m.Status == 4) o.CountSent++; else o.CountFailed++;
            }
            o.IsSendRefreshUTCDateValid = o.IsSendCompleteUTCDateValid = o.IsSendComplete = true;
            o.SendRefreshUTCDate = o.SendCompleteUTCDate = DateTime.UtcNow;
            if (o.Done.Count > 0) { c.IsLastSentDateValid = true; c.LastSentUTCDate = DateTime.UtcNow; }
            return new { OutboxGroupID = id };
        }

        public static object OutboxGroupSend(OutboxGroupSendRequest r, Sess s) => Cal.Convert<OutboxGroupSendResult>(Send(r.OutboxGroupID, s, false));
        public static object OutboxGroupResume(OutboxGroupResumeRequest r, Sess s) => Cal.Convert<OutboxGroupResumeResult>(Send(r.OutboxGroupID, s, true));

        /// <summary>What is queued and not yet sent stays unsent.</summary>
        public static object OutboxGroupAbort(OutboxGroupAbortRequest r, Sess s)
        {
            var o = Em.Outbox.Get(r.OutboxGroupID);
            if (o == null) return new OutboxGroupAbortResult { OutboxGroupID = r.OutboxGroupID, NotFound = true };
            if (!Db.Same(o.Uid, s.Uid) && !s.User.IsAdmin) return new OutboxGroupAbortResult { OutboxGroupID = r.OutboxGroupID, PermissionDenied = true };
            if (!o.IsSendComplete) { o.IsAborted = true; o.AbortUTCDate = DateTime.UtcNow; o.IsAddingToOutbox = false; }
            return new OutboxGroupAbortResult { OutboxGroupID = o.OutboxGroupID };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.EOutboxGroup;

    public static class EOutboxGroup
    {
        /// <summary>The caller's bulk sends and those of campaigns they may view, newest first.</summary>
        public static object GetConsole(GetConsoleRequest r, Sess s) => new GetConsoleResult { OutboxGroups = Em.Outbox.Values
            .Where(o => Db.Same(o.Uid, s.Uid) || Em.CanView(s, Em.Campaigns.Get(o.CampaignID))).OrderByDescending(o => o.CreateUTCDate).Select(o =>
            {
                var c = Em.Campaigns.Get(o.CampaignID);
                var x = Cal.Convert<ConsoleItem>(o);
                x.CampaignName = c?.Name ?? o.CampaignName; x.IsDeletedCampaign = c == null || c.IsDeleted; x.CountOutbox = o.Queued.Count;
                x.Status = o.IsAborted ? "Aborted" : o.IsSendComplete ? "Sent" : o.IsAddingToOutbox ? "Adding to outbox" : o.IsSendStartUTCDateValid ? "Sending" : "Ready";
                return x;
            }).ToList() };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.EScore;

    /// <summary>Counters from the sent e-mails; recipients' activity (opens, clicks, referrals) never happens here, so it counts 0.</summary>
    public static class EScore
    {
        public static object GetCampaign(GetCampaignRequest r, Sess s)
        {
            EmRec x = r.IsCampaignGroup ? (EmRec)Em.Groups.Get(r.CampaignID) : Em.Campaigns.Get(r.CampaignID);
            if (x == null || !Em.CanView(s, x)) return new GetCampaignResult { CampaignID = r.CampaignID, IsCampaignGroup = r.IsCampaignGroup, ScoreType = r.ScoreType, NotFound = x == null, PermissionDenied = x != null };
            var ids = new HashSet<string>(r.IsCampaignGroup ? Em.CampaignsOf(r.CampaignID) : new[] { r.CampaignID }, StringComparer.OrdinalIgnoreCase);
            var sent = Em.Sent.Values.Where(m => !m.IsTest && m.CampaignID != null && ids.Contains(m.CampaignID) && (r.ScoreType != 1 || m.CreateUTCDate > DateTime.UtcNow.AddDays(-1))).ToList();
            return new GetCampaignResult { CampaignID = r.CampaignID, IsCampaignGroup = r.IsCampaignGroup, ScoreType = r.ScoreType, CampaignName = (x as CampaignRec)?.Name ?? ((GroupRec)x).Name,
                SendSuccess = sent.Count(m => m.Status == 2), Failed = sent.Count(m => m.Status == 3), Bounced = sent.Count(m => m.Status == 4), BadAddress = sent.Count(m => m.Status == 5) };
        }

        /// <summary>A website's (or, with none given, every visible website's) totals and its last three months, newest first.</summary>
        public static object GetSummary(GetSummaryRequest r, Sess s)
        {
            var w = Em.Websites.Get(r.WebsiteID);
            if (!string.IsNullOrEmpty(r.WebsiteID) && (w == null || !Em.CanView(s, w))) return new GetSummaryResult { WebsiteID = r.WebsiteID, GetTotalOnly = r.GetTotalOnly, NotFound = w == null, PermissionDenied = w != null };
            var month = new DateTime(DateTime.Today.Year, DateTime.Today.Month, 1);
            return new GetSummaryResult { WebsiteID = r.WebsiteID, GetTotalOnly = r.GetTotalOnly, ScoresLoaded = true,
                Months = r.GetTotalOnly ? new List<SummaryMonthItem>() : Enumerable.Range(0, 3).Select(i => new SummaryMonthItem { WebsiteID = r.WebsiteID, MonthDate = month.AddMonths(-i) }).ToList() };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.EBounce;

    public static class EBounce
    {
        public static object GetList(GetListRequest r, Sess s) => new GetListResult { SentEmailID = r.SentEmailID,
            Bounces = Db.Copy(Em.Bounces.Values.Where(b => Db.Same(b.SentEmailID, r.SentEmailID)).OrderBy(b => b.BounceUTCDate).ToList()) };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactWebsiteLink;
    using FolderType = DorvaZa.Constants.EmWebsiteContactLink.FolderType_Enum;

    /// <summary>The website folders a contact is in; changing them needs the right to edit the website's contact folders.</summary>
    public static class ContactWebsiteLink
    {
        static bool May(Sess s, string websiteId) => Em.Can(s, Em.Websites.Get(websiteId), x => x.CanEditContactFolders);

        public static object GetList(GetListRequest r, Sess s) => new GetListResult { EntryID = r.EntryID, ContactWebsiteLinks = Em.Links
            .Where(l => Db.Same(l.EntryID, r.EntryID) && Em.CanView(s, Em.Websites.Get(l.WebsiteID)) && !Em.Websites.Get(l.WebsiteID).IsDeleted)
            .OrderBy(l => Em.Websites.Get(l.WebsiteID).Name).ThenBy(l => l.FolderType).Select(l => new ContactWebsiteLinkItem { EntryID = l.EntryID, WebsiteID = l.WebsiteID,
                WebsiteName = Em.Websites.Get(l.WebsiteID).Name, IsHidden = Em.Websites.Get(l.WebsiteID).IsHidden, CanEdit = May(s, l.WebsiteID), FolderType = l.FolderType,
                FolderTypeString = ((FolderType)l.FolderType).ToString(), CreateUTCDate = l.CreateUTCDate, CreateDate = Em.Local(l.CreateUTCDate) }).ToList() };

        public static object AddList(AddListRequest r, Sess s)
        {
            bool ok = May(s, r.WebsiteID);
            if (ok) foreach (var id in r.EntryIDs ?? new List<string>()) Em.Link(id, r.WebsiteID, r.FolderType);
            return new AddListResult { WebsiteID = r.WebsiteID, IsSaved = ok, PermissionDenied = !ok };
        }

        public static object DeleteList(DeleteListRequest r, Sess s)
        {
            bool ok = May(s, r.WebsiteID);
            if (ok) foreach (var id in r.EntryIDs ?? new List<string>()) Em.Unlink(id, r.WebsiteID, r.FolderType);
            return new DeleteListResult { WebsiteID = r.WebsiteID, IsSaved = ok, PermissionDenied = !ok };
        }

        public static object ContactAdd(ContactAddRequest r, Sess s)
        {
            var f = r.Folders ?? new List<FolderItem>();
            bool ok = f.All(x => May(s, x.WebsiteID));
            if (ok) foreach (var x in f) Em.Link(r.EntryID, x.WebsiteID, x.FolderType);
            return new ContactAddResult { EntryID = r.EntryID, IsSaved = ok, PermissionDenied = !ok };
        }

        public static object ContactDelete(ContactDeleteRequest r, Sess s)
        {
            var f = r.Folders ?? new List<FolderItem>();
            bool ok = f.All(x => May(s, x.WebsiteID));
            if (ok) foreach (var x in f) Em.Unlink(r.EntryID, x.WebsiteID, x.FolderType);
            return new ContactDeleteResult { EntryID = r.EntryID, IsSaved = ok, PermissionDenied = !ok };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactSentEmail;

    /// <summary>A contact's sent e-mails, newest first.</summary>
    public static class ContactSentEmail
    {
        public static object GetList(GetListRequest r, Sess s) => new GetListResult { EntryID = r.EntryID, ContactSentEmails = Em.Sent.Values
            .Where(m => Db.Same(m.EntryID, r.EntryID)).OrderByDescending(m => m.CreateUTCDate).Select(m => new ContactSentEmailItem
            {
                EntryID = m.EntryID, SentEmailID = m.SentEmailID, IsSentEmailIDValid = true, CreateUtcDate = m.CreateUTCDate, CreateDate = Em.Local(m.CreateUTCDate),
                SentEmailStatus = ((DorvaZa.Constants.EmSentEmail.Status_Enum)m.Status).ToString(), IsSentEmailStatusBounced = m.Status == 4,
                CampaignName = Em.Campaigns.Get(m.CampaignID)?.Name ?? "", DocName = m.DocName, SentEmailType = m.SentEmailType, IsTestEmail = m.IsTest,
                ActivityLogs = new List<ContactSentEmailLogItem>()
            }).ToList() };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Pipeline;

    public static class Pipeline
    {
        /// <summary>Logs a sent e-mail in the contact's activity log (the contact's history); PipelineIDs are the log records.</summary>
        public static object LogSentEmail(LogSentEmailRequest r, Sess s)
        {
            var m = Em.Sent.Get(r.SentEmailID);
            if (m == null || m.EntryID == null) return new LogSentEmailResult { SentEmailID = r.SentEmailID, NotFound = true };
            var log = (DorvaZa.ContactLog.AddResult)ContactLog.Add(new DorvaZa.ContactLog.AddRequest { EntryID = m.EntryID, LogType = (int)DorvaZa.Constants.Log.LogType_Enum.Email,
                Description = $"E-mail sent to {m.ToAddress}: {m.Subject} ({m.DocName})" }, s);
            return new LogSentEmailResult { SentEmailID = m.SentEmailID, EntryID = m.EntryID, IsLogged = true, PipelineIDs = new List<string> { log.Item.RecordID } };
        }
    }
}
