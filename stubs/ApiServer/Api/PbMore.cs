// Web API stand-in (see ../Program.cs): group changes, text forms of a contact, access levels, rights, duplicate
// merge, import/export logs, ZIP codes and map links.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;

namespace ApiServer.Api
{
    using DorvaZa.Contact;

    public static partial class Contact
    {
        /// <summary>Entries whose ticked fields (non-empty in select) equal from's get to's ticked fields; true when any did.</summary>
        static bool Change<T>(List<T> list, T from, T to, T selFrom, T selTo)
        {
            var props = typeof(T).GetProperties().Where(p => p.PropertyType == typeof(string) && p.Name != "RecordID").ToList();
            Func<T, System.Reflection.PropertyInfo, string> v = (x, p) => (string)p.GetValue(x) ?? "";
            var hit = list.Where(x => props.Where(p => v(selFrom, p).Length > 0).All(p => string.Equals(v(x, p).Trim(), v(from, p).Trim(), StringComparison.OrdinalIgnoreCase))).ToList();
            foreach (var x in hit) foreach (var p in props.Where(p => v(selTo, p).Length > 0)) p.SetValue(x, v(to, p));
            return hit.Count > 0;
        }

        static T Edited<T>(string eid, Sess s, Func<ContactRec, bool> change) where T : new()
        {
            var c = Pb.Contacts.Get(eid);
            bool done = c != null && change(c);
            if (done) { c.Created.EditUid = s.Uid; c.Created.EditUTCDate = DateTime.UtcNow; }
            return Cal.Convert<T>(new { EntryID = eid, IsChanged = done, NotFound = c == null });
        }

        public static object ChangeAddress(ChangeAddressRequest r, Sess s) => Edited<ChangeAddressResult>(r.EntryID, s, c => Change(c.Addresses, r.FromItem, r.ToItem, r.SelectFromItem, r.SelectToItem));
        public static object ChangePhone(ChangePhoneRequest r, Sess s) => Edited<ChangePhoneResult>(r.EntryID, s, c => Change(c.Phones, r.FromItem, r.ToItem, r.SelectFromItem, r.SelectToItem));
        public static object ChangeEmail(ChangeEmailRequest r, Sess s) => Edited<ChangeEmailResult>(r.EntryID, s, c =>
            c.Emails.Where(e => e.Address.EndsWith("@" + r.FromDomain, StringComparison.OrdinalIgnoreCase)).ToList()
                .Select(e => e.Address = e.Address.Substring(0, e.Address.LastIndexOf('@') + 1) + r.ToDomain).Count() > 0);
        public static object ChangeWeb(ChangeWebRequest r, Sess s) => Edited<ChangeWebResult>(r.EntryID, s, c =>
            c.Webs.Where(w => r.DoPartialReplace ? w.Address.IndexOf(r.FromValue ?? "\0", StringComparison.OrdinalIgnoreCase) >= 0 : string.Equals(w.Address, r.FromValue, StringComparison.OrdinalIgnoreCase)).ToList()
                .Select(w => w.Address = r.DoPartialReplace ? Regex.Replace(w.Address, Regex.Escape(r.FromValue), (r.ToValue ?? "").Replace("$", "$$"), RegexOptions.IgnoreCase) : r.ToValue ?? "").Count() > 0);

        /// <summary>Sets a custom field's value, over an existing one only when asked.</summary>
        static (bool saved, bool over) SetCustom(ContactRec c, string field, string value, bool overwrite)
        {
            var x = c.Customs.FirstOrDefault(y => Db.Same(y.FieldID, field));
            if (x != null && x.TypedValue.Length > 0 && !overwrite) return (false, false);
            if (x == null) c.Customs.Add(x = new CustomItem { FieldID = field });
            bool over = x.TypedValue.Length > 0;
            x.TypedValue = value ?? "";
            return (true, over);
        }

        public static object CustomSet(CustomSetRequest r, Sess s)
        {
            var c = Pb.Contacts.Get(r.EntryID);
            var (saved, over) = c == null ? (false, false) : SetCustom(c, r.FieldID, r.NewValue, r.OverwriteExistingValue);
            return new CustomSetResult { EntryID = r.EntryID, IsSaved = saved, IsOverwritten = over, NotFound = c == null };
        }

        public static object CustomCopy(CustomCopyRequest r, Sess s)
        {
            var c = Pb.Contacts.Get(r.EntryID);
            var from = c?.Customs.FirstOrDefault(y => Db.Same(y.FieldID, r.FromFieldID))?.TypedValue ?? "";
            var (saved, over) = c == null || from.Length == 0 ? (false, false) : SetCustom(c, r.ToFieldID, from, r.OverwriteExistingValue);
            return new CustomCopyResult { EntryID = r.EntryID, IsSaved = saved, IsOverwritten = over, NotFound = c == null };
        }

        /// <summary>The contact as plain text lines, with the parts asked for.</summary>
        public static object QuickAddress(QuickAddressRequest r, Sess s)
        {
            var c = Pb.Contacts.Get(r.EntryID);
            if (c == null) return new QuickAddressResult { EntryID = r.EntryID, NotFound = true };
            var n = c.Name;
            var lines = new List<string>();
            if (r.IncludeDate) lines.Add(DateTime.Now.ToLongDateString());
            if (r.UseName && string.IsNullOrEmpty(r.NameFormat)) lines.Add(Pb.Join(" ", r.ForceTitle || !string.IsNullOrEmpty(n.Title) ? n.Title : "", n.First, n.Middle, n.Last, n.Post));
            else if (!string.IsNullOrEmpty(r.NameFormat)) lines.Add(NameIn(r.NameFormat, n));
            foreach (var a in c.Addresses.Take(r.AddressCount))
            {
                if (r.UseAddressType) lines.Add(a.Type);
                if (r.UsePosition) lines.Add(Pb.Join(", ", a.Position, a.Dept));
                lines.AddRange(new[] { a.Company.Length > 0 ? a.Company : n.Company, a.StreetA, a.StreetB, Pb.Join(" ", Pb.Join(", ", a.City, a.State), a.Zip), a.Country });
            }
            if (c.Addresses.Count == 0 || r.AddressCount == 0) lines.Add(n.Company);
            lines.AddRange(c.Phones.Take(r.PhoneCount).Select(p => $"{p.Type}: {Pb.Join(" ", p.Country, p.AreaCode, p.Number, p.Extension)}"));
            lines.AddRange(c.Emails.Take(r.EmailCount).Select(e => $"{e.Type}: {e.Address}"));
            lines.AddRange(c.Webs.Take(r.WebCount).Select(w => $"{w.Type}: {w.Address}"));
            if (r.UseCustoms) lines.AddRange(c.Customs.Select(x => $"{Fields.Custom.Get(x.FieldID)?.FieldName ?? x.FieldName}: {x.TypedValue}"));
            if (r.UseCats) lines.Add(string.Join("; ", c.CatLinks.Select(l => Pb.Cats.Get(l.CatID)?.Name ?? l.Name)));
            if (r.UseNotes) lines.Add(c.Notes);
            if (r.UseMyNotes) lines.Add(Pb.Setting<Pb.Note>(s.Uid, "MyNotes|" + c.EntryID).Text);
            return new QuickAddressResult { EntryID = c.EntryID, Text = string.Join(Environment.NewLine, lines.Where(x => !string.IsNullOrWhiteSpace(x))) };
        }

        /// <summary>The name in the copy format the client picks, e.g. "&lt;Title First Last (Nick)&gt;" or "&lt;Last, First&gt;".</summary>
        static string NameIn(string format, DorvaZa.Contact.NameItem n)
        {
            var f = Regex.Replace(format.Trim('<', '>').ToUpperInvariant(), "FULL NAME", "TITLE FIRST MIDDLE LAST POST");
            var words = Regex.Matches(f, @"[A-Z]+|,").Cast<Match>().Select(m => m.Value switch
            {
                "TITLE" => n.Title, "FIRST" => n.First, "MIDDLE" => n.Middle, "LAST" => n.Last, "POST" => n.Post,
                "NICK" => string.IsNullOrWhiteSpace(n.Nickname) ? "" : "(" + n.Nickname + ")", "," => ",", _ => ""
            });
            return Regex.Replace(Pb.Join(" ", words.ToArray()), @" ,", ",").Trim(',', ' ');
        }

        /// <summary>Splits pasted text into name, company, address, phones, e-mail and web site, line by line.</summary>
        public static object ParseContact(ParseContactRequest r, Sess s)
        {
            var res = new ParseContactResult { ParseText = r.ParseText, ParseOption = r.ParseOption };
            var rest = new List<string>();
            foreach (var raw in (r.ParseText ?? "").Split('\n').Select(x => x.Trim()).Where(x => x.Length > 0))
            {
                var csz = Regex.Match(raw, @"^(.+?),\s*([A-Za-z]{2})\s+(\d{5}(-\d{4})?)$");
                if (raw.Contains("@") && res.Email == null) res.Email = raw;
                else if (Regex.IsMatch(raw, @"^(https?://|www\.)", RegexOptions.IgnoreCase) && res.Website == null) res.Website = raw;
                else if (Regex.IsMatch(raw, @"^[^A-Za-z]*\d{3}[^A-Za-z]*\d{4}[^A-Za-z]*$|^(tel|phone|mobile|cell|home|fax)\b", RegexOptions.IgnoreCase))
                {
                    var no = Regex.Replace(raw, @"^[A-Za-z ]+:?\s*", "");
                    if (Regex.IsMatch(raw, "^(mobile|cell)", RegexOptions.IgnoreCase)) res.MobileNumber = no;
                    else if (Regex.IsMatch(raw, "^home", RegexOptions.IgnoreCase)) res.HomeNumber = no;
                    else if (res.BusinessNumber == null) res.BusinessNumber = no; else res.OtherNumber = no;
                }
                else if (csz.Success) { res.City = csz.Groups[1].Value; res.State = csz.Groups[2].Value; res.Zip = csz.Groups[3].Value; }
                else if (Regex.IsMatch(raw, @"^\d+\s") && res.StreetA == null) res.StreetA = raw;
                else if (res.StreetA != null && res.City == null && res.StreetB == null) res.StreetB = raw;
                else rest.Add(raw);
            }
            if (rest.Count > 0)
            {
                var words = rest[0].Split(' ').Where(w => w.Length > 0).ToList();
                if (words.Count > 0 && Regex.IsMatch(words[0], @"^(Mr|Mrs|Ms|Miss|Dr|Prof)\.?$", RegexOptions.IgnoreCase)) { res.Title = words[0]; words.RemoveAt(0); }
                res.LastName = words.LastOrDefault(); res.FirstName = words.Count > 1 ? string.Join(" ", words.Take(words.Count - 1)) : null;
                res.IsNameUsed = words.Count > 0;
            }
            if (rest.Count > 1) res.Company = rest[1];
            if (rest.Count > 2) res.Notes = string.Join(Environment.NewLine, rest.Skip(2));
            res.IsParsed = res.IsNameUsed || res.Email != null || res.BusinessNumber != null || res.StreetA != null;
            return res;
        }

        /// <summary>Fills ZIP codes (from city and state) or counties (from ZIP) in the contact's addresses.</summary>
        static bool FromZipTable(ContactRec c, bool replace, bool zip) => c.Addresses.Where(a => replace || (zip ? a.Zip : a.County).Length == 0).Select(a =>
        {
            var z = Db.Acc.Zipcodes.FirstOrDefault(x => zip ? Db.Same(x.City, a.City) && Db.Same(x.State, a.State) : a.Zip.StartsWith(x.Zipcode));
            if (z == null) return false;
            if (zip) a.Zip = z.Zipcode; else a.County = z.County;
            return true;
        }).ToList().Any(x => x);
        public static object AddZipcode(AddZipcodeRequest r, Sess s) => Edited<AddZipcodeResult>(r.EntryID, s, c => FromZipTable(c, r.ReplaceExistingValue, true));
        public static object AddCounty(AddCountyRequest r, Sess s) => Edited<AddCountyResult>(r.EntryID, s, c => FromZipTable(c, r.ReplaceExistingValue, false));
    }
}

namespace ApiServer.Api
{
    using DorvaZa.PBSearch;

    public static partial class PBSearch
    {
        static List<ContactItem> List(Sess s, int max, Func<ContactRec, bool> where) =>
            Pb.Visible(s).Where(where).OrderBy(c => c.Name.Last).ThenBy(c => c.Name.First).Take(max > 0 ? max : int.MaxValue).Select(Item).ToList();
        /// <summary>Contacts with an entry whose Use* fields all equal the request's.</summary>
        static bool Exact<T>(IEnumerable<T> entries, object r) => entries.Any(x => typeof(T).GetProperties().Where(p => p.PropertyType == typeof(string) && (bool?)r.GetType().GetProperty("Use" + p.Name)?.GetValue(r) == true)
            .All(p => string.Equals(((string)p.GetValue(x) ?? "").Trim(), ((string)r.GetType().GetProperty(p.Name).GetValue(r) ?? "").Trim(), StringComparison.OrdinalIgnoreCase)));

        public static object ExactAddress(ExactAddressRequest r, Sess s) => new ExactAddressResult { Contacts = List(s, 0, c => Exact(c.Addresses, r)) };
        public static object ExactPhone(ExactPhoneRequest r, Sess s) => new ExactPhoneResult { Contacts = List(s, 0, c => Exact(c.Phones, r)) };
        public static object ExactDomain(ExactDomainRequest r, Sess s) => new ExactDomainResult { Contacts = List(s, r.MaxCount, c => c.Emails.Any(e => e.Address.EndsWith("@" + r.EmailDomain, StringComparison.OrdinalIgnoreCase))) };
        public static object ExactWebsite(ExactWebsiteRequest r, Sess s) => new ExactWebsiteResult { Contacts = List(s, r.MaxCount, c => c.Webs.Any(w =>
            r.DoContainingWebsiteUrl ? w.Address.IndexOf(r.WebsiteUrl ?? "\0", StringComparison.OrdinalIgnoreCase) >= 0 : string.Equals(w.Address, r.WebsiteUrl, StringComparison.OrdinalIgnoreCase))) };
        /// <summary>The contacts with this person or company as their reference: in their Refer By text, or referred by such a contact.</summary>
        public static object SearchContactRef(SearchContactRefRequest r, Sess s)
        {
            var refs = ((SimpleResult)Simple(new SimpleRequest { FirstName = r.FirstName, LastName = r.LastName, Company = r.Company }, s)).Contacts.Select(c => c.EntryID).ToList();
            var names = new[] { Pb.Join(" ", r.FirstName, r.LastName), r.Company }.Where(x => !string.IsNullOrWhiteSpace(x)).ToList();
            return new SearchContactRefResult { Contacts = List(s, r.MaxCount, c => names.Any(n => (c.Name.ReferBy ?? "").IndexOf(n.Trim(), StringComparison.OrdinalIgnoreCase) >= 0)
                || Sat.Referrals.Values.Any(x => !x.IsDeleted && Db.Same(x.ReferredEid, c.EntryID) && refs.Contains(x.ReferredByEid, StringComparer.OrdinalIgnoreCase))) };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactAccess;

    public static class ContactAccess
    {
        public static object SetAll(SetAllRequest r, Sess s)
        {
            if (!s.User.IsAdmin) return new SetAllResult { PermissionDenied = true };
            if (r.DoSetAll) foreach (var c in Pb.Contacts.Values) c.Access = new DorvaZa.Contact.AccessItem { IsPublic = true };
            return new SetAllResult { IsSaved = r.DoSetAll };
        }

        public static object SetList(SetListRequest r, Sess s)
        {
            foreach (var c in (r.EntryIDs ?? new List<string>()).Select(Pb.Contacts.Get).Where(c => c != null && (s.User.IsAdmin || Db.Same(c.OwnerUid, s.Uid))))
                c.Access = new DorvaZa.Contact.AccessItem { IsPublic = r.ToPublic, IsPublicReadOnly = r.ToPublicReadOnly, IsPublicInfoReadOnly = r.ToPublicInfoReadOnly, IsOwnerAndProxies = r.ToProxyOnly, IsOwnerOnly = r.ToOwnerOnly };
            return new SetListResult { IsSaved = true };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactDup;

    public static class ContactDup
    {
        static string Key(ContactRec c, string kind) => kind == "e" ? c.Emails.FirstOrDefault()?.Address?.ToLowerInvariant()
            : kind == "p" ? Regex.Replace(c.Phones.FirstOrDefault()?.AreaCode + c.Phones.FirstOrDefault()?.Number, @"\D", "") : Pb.Join("|", c.Addresses.FirstOrDefault()?.StreetA, c.Addresses.FirstOrDefault()?.Zip).ToLowerInvariant();

        /// <summary>Pairs of contacts that share the chosen e-mail, phone and/or address (older first).</summary>
        public static object Search(SearchRequest r, Sess s)
        {
            var kinds = new[] { (r.SameEmail, "e"), (r.SamePhone, "p"), (r.SameAddress, "a") }.Where(k => k.Item1).Select(k => k.Item2).ToList();
            var list = Pb.Visible(s).Where(c => !r.UseCreateDate || c.CreateUTCDate >= r.SinceCreateDate).OrderBy(c => c.CreateUTCDate).ToList();
            Func<ContactRec, ContactRec, bool> same = (a, b) => kinds.Count > 0 && (r.RequireAllSameValues ? kinds.All(k => !string.IsNullOrEmpty(Key(a, k)) && Key(a, k) == Key(b, k))
                : kinds.Any(k => !string.IsNullOrEmpty(Key(a, k)) && Key(a, k) == Key(b, k)));
            return new SearchResult { SameEmail = r.SameEmail, SamePhone = r.SamePhone, SameAddress = r.SameAddress, RequireAllSameValues = r.RequireAllSameValues,
                Items = list.SelectMany((a, i) => list.Skip(i + 1).Where(b => same(a, b)).Select(b => Tuple.Create(a.EntryID, b.EntryID))).ToList() };
        }

        public static object MergeTest(MergeTestRequest r, Sess s)
        {
            ContactRec k = Pb.Contacts.Get(r.KeepEntryID), d = Pb.Contacts.Get(r.DeleteEntryID);
            var t = new MergeTestResult { KeepEntryID = r.KeepEntryID, DeleteEntryID = r.DeleteEntryID,
                ResultKeepEntryIDIsNotDeleted = k != null && !k.IsDeleted ? 1 : 0, ResultKeepEntryIDIsNotDeletedRule = "The contact to keep is not deleted.",
                ResultDeleteEntryIDIsNotDeleted = d != null && !d.IsDeleted ? 1 : 0, ResultDeleteEntryIDIsNotDeletedRule = "The contact to merge is not deleted.",
                ResultCanAccessContacts = k != null && d != null ? 1 : 0, ResultCanAccessContactsRule = "You can see both contacts.",
                ResultEntryIDsNotLinked = k != null && d != null && k.EntryID != d.EntryID ? 1 : 0, ResultEntryIDsNotLinkedRule = "They are two different contacts.",
                ResultAccessLevelMatch = 1, ResultNamesMatch = 1, ResultNoProspectLogsForDeleteEntryID = 1, ResultNoSentEmailsForDeleteEntryID = 1, ResultNoUnsubscribesForDeleteEntryID = 1 };
            var failed = typeof(MergeTestResult).GetProperties().Where(p => p.PropertyType == typeof(int) && (int)p.GetValue(t) == 0)
                .Select(p => (string)typeof(MergeTestResult).GetProperty(p.Name + "Rule").GetValue(t)).ToList();
            t.AllTestsPassed = failed.Count == 0; t.FailedRules = string.Join(Environment.NewLine, failed);
            return t;
        }

        /// <summary>Adds what the merged contact has to the kept one, moves its links over, and deletes it.</summary>
        public static object Merge(MergeRequest r, Sess s)
        {
            var test = (MergeTestResult)MergeTest(new MergeTestRequest { KeepEntryID = r.KeepEntryID, DeleteEntryID = r.DeleteEntryID }, s);
            var res = new MergeResult { KeepEntryID = r.KeepEntryID, DeleteEntryID = r.DeleteEntryID, TestFailed = !test.AllTestsPassed, TestFailedReason = test.FailedRules,
                KeepName = Pb.Listing(r.KeepEntryID), DeleteName = Pb.Listing(r.DeleteEntryID) };
            if (res.TestFailed) return res;
            ContactRec k = Pb.Contacts.Get(r.KeepEntryID), d = Pb.Contacts.Get(r.DeleteEntryID);
            foreach (var p in typeof(DorvaZa.Contact.NameItem).GetProperties().Where(p => p.PropertyType == typeof(string) && ((string)p.GetValue(k.Name)).Length == 0)) p.SetValue(k.Name, p.GetValue(d.Name));
            k.Addresses.AddRange(d.Addresses); k.Phones.AddRange(d.Phones); k.Emails.AddRange(d.Emails); k.Webs.AddRange(d.Webs);
            k.Customs.AddRange(d.Customs.Where(x => !k.Customs.Any(y => Db.Same(y.FieldID, x.FieldID))));
            k.CatLinks.AddRange(d.CatLinks.Where(x => !k.CatLinks.Any(y => Db.Same(y.CatID, x.CatID))));
            k.Notes = Pb.Join(Environment.NewLine, k.Notes, d.Notes);
            foreach (var m in Pb.Members.Values.Where(m => m.Remove(d.EntryID))) m.Add(k.EntryID);
            if (!r.SkipLogMerge) foreach (var l in Sat.Logs.Values.Where(l => Db.Same(l.EntryID, d.EntryID))) l.EntryID = k.EntryID;
            foreach (var x in Cal.Appts.Values.SelectMany(a => a.ContactList ?? new List<DorvaZa.CalEdit.CalContactItem>()).Concat(Cal.Tasks.Values.SelectMany(t => t.ContactList ?? new List<DorvaZa.CalEdit.CalContactItem>())).Where(x => Db.Same(x.EntryID, d.EntryID)))
                x.EntryID = k.EntryID;
            d.IsDeleted = true; d.DeleteUid = s.Uid; d.DeleteUTCDate = DateTime.UtcNow;
            return res;
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Rights;

    public static partial class Rights
    {
        static PBRights Level(int level) => Level<PBRights>(level, null);
        /// <summary>1 read only, 2 standard (own contacts), 3 power (group work, import/export, categories), 4 all.</summary>
        static T Level<T>(int level, T r) where T : PBRights, new()
        {
            r = r ?? new T();
            // The level numbers the client stores: 0 standard, 1 read only, 2 power, 3 all rights (4 custom).
            r.UserLevel = new[] { 0, 1, 0, 2, 3 }[level];
            foreach (var p in typeof(PBRights).GetProperties().Where(p => p.PropertyType == typeof(bool)))
                p.SetValue(r, level >= 4 || level >= 2 && (p.Name.StartsWith("Contact_C") || p.Name.StartsWith("Contact_E") || p.Name.StartsWith("ContactDelete_O"))
                    || level >= 3 && (p.Name.Contains("Group") || p.Name.StartsWith("DupMerge_C") || p.Name.EndsWith("Data") || p.Name.StartsWith("Category")));
            return r;
        }

        public static object GetLevels(GetLevelsRequest r, Sess s) => new GetLevelsResult { ReadonlyRights = Level(1), StandardRights = Level(2), PowerRights = Level(3), MaxRights = Level(4),
            Descriptions = Cal.Convert<PBRightsText>(typeof(PBRights).GetProperties().Where(p => p.PropertyType == typeof(bool)).ToDictionary(p => p.Name, p => Regex.Replace(p.Name.Replace("_", ": "), "(?<=[a-z])(?=[A-Z])", " "))) };

        public static object GetUserList(GetUserListRequest r, Sess s) => new GetUserListResult { GetActiveOnly = r.GetActiveOnly,
            Users = Db.Acc.Users.Select(u => new UserListItem { UserID = u.UserID, UserName = Cal.Name(u.UserID), UserLevel = Of(u).UserLevel }).ToList() };

        public static object UpdateUser(UpdateUserRequest r, Sess s)
        {
            if (!s.User.IsAdmin) return new UpdateUserResult { UserID = r.Rights?.UserID, PermissionDenied = true };
            Pb.Save(r.Rights.UserID, r.Rights, "Rights");
            return new UpdateUserResult { UserID = r.Rights.UserID, IsSaved = true };
        }

        /// <summary>The user's saved rights, or those of their level (administrators all).</summary>
        public static UserRights Of(User u) => Pb.PerUser.ContainsKey(u.UserID + "|Rights") ? Pb.Setting<UserRights>(u.UserID, "Rights")
            : Level(u.IsAdmin ? 4 : 2, new UserRights { UserID = u.UserID, ContactOwnerUidDefault = u.UserID });
    }
}

namespace ApiServer.Api
{
    using DorvaZa.BigHeader;

    /// <summary>Import and export logs: text records per user.</summary>
    public static class BigHeader
    {
        static readonly Table<BigHeaderItem> Exports = new Table<BigHeaderItem>(), Imports = new Table<BigHeaderItem>();
        static string Save(Table<BigHeaderItem> t, string value, Sess s) { var x = new BigHeaderItem { CreateUTCDate = DateTime.UtcNow, OwnerUid = s.Uid, ItemKey = s.Uid, ItemValue = value }; return x.RecordID = t.Add(x); }
        static List<BigHeaderItem> List(Table<BigHeaderItem> t, Sess s, bool proxies, string text) => t.Values
            .Where(x => (Db.Same(x.OwnerUid, s.Uid) || proxies && s.User.ProxyTo.Any(n => Db.Same(n, Db.UserOf(x.OwnerUid)?.UserName))) && (string.IsNullOrEmpty(text) || (x.ItemValue ?? "").IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0))
            .OrderByDescending(x => x.CreateUTCDate).Select(x => { var c = Db.Copy(x); c.OwnerName = Cal.Name(x.OwnerUid); return c; }).ToList();

        public static object SaveExportLog(SaveExportLogRequest r, Sess s) => new SaveExportLogResult { IsSaved = true, RecordID = Save(Exports, r.ItemValue, s) };
        public static object SaveImportLog(SaveImportLogRequest r, Sess s) => new SaveImportLogResult { IsSaved = true, RecordID = Save(Imports, r.ItemValue, s) };
        public static object GetExportList(GetExportListRequest r, Sess s) => new GetExportListResult { BigHeaders = List(Exports, s, r.GetCreatedByProxyOnly, r.ContainingText) };
        public static object GetImportList(GetImportListRequest r, Sess s) => new GetImportListResult { BigHeaders = List(Imports, s, r.GetCreatedByProxyOnly, r.ContainingText) };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Zipcode;

    /// <summary>Look-ups in the data file's ZIP code table.</summary>
    public static class Zipcode
    {
        static IEnumerable<ZipcodeItem> Allowed(bool standard, bool poBox, bool military, bool unique) =>
            Db.Acc.Zipcodes.Where(z => !(standard && z.ZipType == 0 || poBox && z.ZipType == 1 || military && z.ZipType == 2 || unique && z.ZipType == 3));

        /// <summary>By ZIP (SearchBy 0) or city and state (1, a blank one matching all); SearchStatus 0 preferred only, 1 approved too, 2 any.</summary>
        public static object Search(SearchRequest r, Sess s) => new SearchResult { Items = Db.Copy(Allowed(r.ExcludeTypeStandard, r.ExcludeTypePOBoxOnly, r.ExcludeTypeMilitary, r.ExcludeTypeUnique).Where(z => z.ZipStatus <= (r.SearchStatus >= 2 ? int.MaxValue : r.SearchStatus)
            && (r.SearchBy == 0 ? z.Zipcode.StartsWith(r.Zipcode ?? "\0") : (string.IsNullOrWhiteSpace(r.City) || Db.Same(z.City, r.City.Trim())) && (string.IsNullOrWhiteSpace(r.State) || Db.Same(z.State, r.State.Trim())))).OrderBy(z => z.Zipcode).ToList()) };

        /// <summary>ZIP codes within the distance (miles, or kilometres when DistanceType is 1) of one.</summary>
        public static object Distance(DistanceRequest r, Sess s)
        {
            var from = Db.Acc.Zipcodes.FirstOrDefault(z => z.Zipcode == r.Zipcode);
            Func<ZipcodeItem, double> miles = z => 3958.8 * 2 * Math.Asin(Math.Sqrt(Math.Pow(Math.Sin(Rad(z.Latitude - from.Latitude) / 2), 2)
                + Math.Cos(Rad(from.Latitude)) * Math.Cos(Rad(z.Latitude)) * Math.Pow(Math.Sin(Rad(z.Longitude - from.Longitude) / 2), 2)));
            double max = (double)r.Distance / (r.DistanceType == 1 ? 1.609344 : 1);
            return new DistanceResult { Items = from == null ? new List<ZipcodeItem>() : Db.Copy(Allowed(r.ExcludeTypeStandard, r.ExcludeTypePOBoxOnly, r.ExcludeTypeMilitary, r.ExcludeTypeUnique).Where(z => miles(z) <= max).OrderBy(miles).ToList()) };
        }
        static double Rad(decimal d) => (double)d * Math.PI / 180;
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Map;

    /// <summary>Map and directions links from the data file's URL forms.</summary>
    public static class Map
    {
        static string Q(params string[] parts) => Uri.EscapeDataString(Pb.Join(", ", parts));
        static string Full(MapAddress a) => Q(a?.Street, a?.City, a?.State, a?.Zip, a?.Country);

        public static object Pin(PinRequest r, Sess s) => new PinResult { StreetUrl = string.Format(Db.Acc.MapSearchUrl, Full(r.Address)),
            CityUrl = string.Format(Db.Acc.MapSearchUrl, Q(r.Address?.City, r.Address?.State, r.Address?.Country)), ZipUrl = string.Format(Db.Acc.MapSearchUrl, Q(r.Address?.Zip, r.Address?.Country)) };
        public static object Directions(DirectionsRequest r, Sess s) => new DirectionsResult { FromAtoBUrl = string.Format(Db.Acc.MapDirectionsUrl, Full(r.AddressA), Full(r.AddressB)),
            FromBtoAUrl = string.Format(Db.Acc.MapDirectionsUrl, Full(r.AddressB), Full(r.AddressA)) };
    }
}
