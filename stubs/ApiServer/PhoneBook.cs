// Phone-book stores of the web API stand-in (see Program.cs): contacts (kept in the form Contact/EditGet
// answers), folder membership, categories, per-user lists and option blobs, and field lookup by code.
using System;
using System.Collections.Generic;
using System.Linq;
using DorvaZa.Contact;

namespace ApiServer
{
    public class ContactRec : EditGetResult { public bool IsDeleted { get; set; } public string DeleteUid { get; set; } public DateTime DeleteUTCDate { get; set; } }

    public class Audit
    {
        public string CreateUid { get; set; }
        public DateTime CreateUTCDate { get; set; }
        public string EditUid { get; set; }
        public DateTime EditUTCDate { get; set; }
        public bool IsDeleted { get; set; }
        public string DeleteUid { get; set; }
        public DateTime DeleteUTCDate { get; set; }
        public void Touch(Sess s, bool? deleted = null)
        {
            if (CreateUid == null) { CreateUid = s.Uid; CreateUTCDate = DateTime.UtcNow; }
            EditUid = s.Uid; EditUTCDate = DateTime.UtcNow;
            if (deleted != null) { IsDeleted = deleted.Value; DeleteUid = s.Uid; DeleteUTCDate = DateTime.UtcNow; }
        }
    }

    public class CatRec : Audit
    {
        public string CatID { get; set; }
        public string Name { get; set; }
        public string ParentCatID { get; set; }
        public string OwnerUid { get; set; }
        public bool IsAccessOwner { get; set; }
        public bool IsAccessProxy { get; set; }
        public bool IsAccessPublicReadOnly { get; set; }
        public bool IsAccessPublic { get; set; }
    }

    /// <summary>A folder: public (no owner) or one user's, which that user may share.</summary>
    public class FolderRec : Audit
    {
        public string FolderID { get; set; }
        public string Name { get; set; }
        public string OwnerUid { get; set; }
        public bool IsPublic { get; set; }
        public bool IsAccessReadOnly { get; set; }
        public List<string> AccessFullUserIDs { get; set; } = new List<string>();
        public List<string> AccessEditLinksOnlyUserIDs { get; set; } = new List<string>();
        public List<string> AccessReadOnlyUserIDs { get; set; } = new List<string>();
    }

    public class ListRec : Audit
    {
        public string ListID { get; set; }
        public string FolderID { get; set; }
        public string ParentListID { get; set; }
        public string Name { get; set; }
    }

    public static class Pb
    {
        public const string NullGuid = "{00000000-0000-0000-0000-000000000000}";
        public static Table<ContactRec> Contacts = new Table<ContactRec>();
        /// <summary>FolderID, ListID or My PB ("{uid}/100") → its contacts.</summary>
        public static Dictionary<string, HashSet<string>> Members = new Dictionary<string, HashSet<string>>(StringComparer.OrdinalIgnoreCase);
        public static Table<CatRec> Cats = new Table<CatRec>();
        public static Table<FolderRec> Folders = new Table<FolderRec>();
        public static Table<ListRec> Lists = new Table<ListRec>();
        /// <summary>EntryID → (LockID, user) of the edit lock.</summary>
        public static Dictionary<string, (string LockID, string Uid, DateTime Utc)> Locks = new Dictionary<string, (string, string, DateTime)>(StringComparer.OrdinalIgnoreCase);
        /// <summary>Per-user values by key: ListItems selections, Options settings.</summary>
        public static Dictionary<string, object> PerUser = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);

        public static T Setting<T>(string uid, string kind = null) where T : new() =>
            PerUser.TryGetValue($"{uid}|{kind ?? typeof(T).Name}", out var v) ? Db.Copy((T)v) : new T();
        public static void Save<T>(string uid, T value, string kind = null) => PerUser[$"{uid}|{kind ?? typeof(T).Name}"] = value;

        public static HashSet<string> Of(string key) =>
            Members.TryGetValue(key, out var m) ? m : Members[key] = new HashSet<string>(StringComparer.OrdinalIgnoreCase);

        /// <summary>The store key of a UniqueID: the list ID after ";", the folder ID after ":", else the root itself.</summary>
        public static string Key(string uniqueId) =>
            uniqueId.Contains(";") ? uniqueId.Substring(uniqueId.IndexOf(';') + 1) : uniqueId.Contains(":") ? uniqueId.Substring(uniqueId.IndexOf(':') + 1).Split('/')[0] : uniqueId;

        /// <summary>Where a folder shows: public root, or its owner's My Folders (and the shared root for those it is shared with).</summary>
        public static string Root(FolderRec f) => f.IsPublic ? NullGuid + "/2" : f.OwnerUid + "/201";
        /// <summary>Who may put contacts in and out of a folder and its lists: a public one everyone unless read-only (then the administrator and
        /// those with full access), another all but those it is shared with read-only.</summary>
        public static bool MayLink(FolderRec f, Sess s) => f.IsPublic ? !f.IsAccessReadOnly || s.User.IsAdmin || f.AccessFullUserIDs.Any(u => Db.Same(u, s.Uid)) : !f.AccessReadOnlyUserIDs.Any(u => Db.Same(u, s.Uid));
        public static bool SharedWith(FolderRec f, string uid) => new[] { f.AccessFullUserIDs, f.AccessEditLinksOnlyUserIDs, f.AccessReadOnlyUserIDs }.Any(l => l.Any(x => Db.Same(x, uid)));
        public static IEnumerable<FolderRec> InRoot(string root, string uid) => Folders.Values.Where(f =>
            root.EndsWith("/1") && root.StartsWith(NullGuid) ? !f.IsPublic && SharedWith(f, uid) : Db.Same(Root(f), root));

        /// <summary>The contacts of a scope: a root (all its folders), folder, list, My PB or import folder (a plain ID).</summary>
        public static HashSet<string> Scope(string uniqueId, string uid)
        {
            if (uniqueId.Contains(":") || uniqueId.EndsWith("/100") || !uniqueId.Contains("/")) return Of(Key(uniqueId));
            return new HashSet<string>(InRoot(uniqueId, uid).Where(f => !f.IsDeleted).SelectMany(f => Of(f.FolderID)), StringComparer.OrdinalIgnoreCase);
        }

        /// <summary>"First Last" or the company, as lists show a contact; null for an unknown ID.</summary>
        public static string Listing(string id)
        {
            var n = Contacts.Get(id)?.Name;
            if (n == null) return null;
            var fl = Join(" ", n.First, n.Last);
            return fl.Length > 0 ? fl : n.Company;
        }

        public static string Join(string sep, params string[] parts) => string.Join(sep, parts.Where(x => !string.IsNullOrWhiteSpace(x)));

        /// <summary>Contacts the caller may see, within a folder scope (root, folder or list UniqueID; empty = all).</summary>
        public static IEnumerable<ContactRec> Visible(Sess s, string scope = null, bool deleted = false)
        {
            var all = Contacts.Values.Where(c => c.IsDeleted == deleted && (!c.Access.IsOwnerOnly || Db.Same(c.OwnerUid, s.Uid)));
            if (string.IsNullOrEmpty(scope) || scope.StartsWith(NullGuid + "/0")) return all;
            var m = Scope(scope, s.Uid);
            return all.Where(c => m.Contains(c.EntryID));
        }

        static readonly Dictionary<string, string> Codes = typeof(DorvaZa.Constants.QuavabexConst.StandardFieldID).GetFields()
            .ToDictionary(f => (string)f.GetValue(null), f => (string)typeof(DorvaZa.Constants.QuavabexConst.FieldDataID).GetField(f.Name.Replace("_Ext", "_Extension")
                .Replace("Notes_Full", "Notes_All").Replace("LastEdit", "Edit").Replace("Category_Name", "Cat_Name"))?.GetValue(null) ?? f.Name, StringComparer.OrdinalIgnoreCase);

        /// <summary>A contact's value for a field code (PNA_First, PAD_City ...) or standard field ID; order picks the n-th address, phone ...</summary>
        public static string Value(ContactRec c, string field, int order)
        {
            var code = Codes.TryGetValue(field ?? "", out var k) ? k : field ?? "";
            // A numbered form (PEX_PhoneRev2, PAD_City1 ...) names its order; field codes end in no digit.
            var numbered = System.Text.RegularExpressions.Regex.Match(code, @"^([A-Z]{3}_\D+)(\d+)$");
            if (numbered.Success) { code = numbered.Groups[1].Value; order = int.Parse(numbered.Groups[2].Value); }
            string part = code.Length > 4 ? code.Substring(4) : "";
            Func<IEnumerable<object>, string> nth = l => { var x = l.ElementAtOrDefault(Math.Max(0, order - 1)); return x?.GetType().GetProperty(part)?.GetValue(x)?.ToString() ?? ""; };
            var n = c.Name;
            switch (code)
            {
                case "PNA_Eid": return c.EntryID;
                case "PNA_OwnerUid": return c.OwnerUid;
                case "PNA_OwnerName": return Cal.Name(c.OwnerUid);
                case "PNA_CreateUid": return c.Created.CreateUid;
                case "PNA_LastEditUid": return c.Created.EditUid;
                // The access level as the admin search sends it: proxy 0 owner only, else 1; public 0 none, 1 read only, 113 address read only, 127 read/write.
                case "PNA_AccessProxy": return c.Access.IsOwnerOnly ? "0" : "1";
                case "PNA_AccessPublic": return c.Access.IsPublic ? "127" : c.Access.IsPublicInfoReadOnly ? "113" : c.Access.IsPublicReadOnly ? "1" : "0";
                case "PNA_CreateDate": return c.Details.CreateDate.ToString("g");
                case "PNA_LastEditDate": return c.Details.EditDate.ToString("g");
                case "PNT_Notes": return c.Notes;
                case "PEX_NameFull": return Join(" ", n.Title, n.First, n.Middle, n.Last, n.Post);
                case "PEX_NameFL": return Join(" ", n.First, n.Last);
                case "PEX_NameTFL": return Join(" ", n.Title, n.First, n.Last);
                case "PEX_NameTFML": return Join(" ", n.Title, n.First, n.Middle, n.Last);
                case "PEX_NameLF": return Join(", ", n.Last, n.First);
                case "PEX_AnyCompany": return n.Company.Length > 0 ? n.Company : c.Addresses.Select(a => a.Company).FirstOrDefault(x => !string.IsNullOrEmpty(x)) ?? "";
                case "PEX_CityAndState": return Join(", ", Value(c, "PAD_City", order), Value(c, "PAD_State", order));
                case "PEX_CityStateAndZip": return (Value(c, "PEX_CityAndState", order) + " " + Value(c, "PAD_Zip", order)).Trim();
                case "PEX_PhoneFull": return Join(" ", Value(c, "PPH_AreaCode", order), Value(c, "PPH_Number", order), Value(c, "PPH_Extension", order));
                case "PEX_PhoneRev": return Phone(c, order, false) is var rev && rev.Length > 0 ? Join(" ", rev, Value(c, "PPH_Type", order).Trim()) : "";
                case "PEX_PhoneShort": return Phone(c, order, true);
                case "PEX_PhoneAreaNumber": return Join("-", Value(c, "PPH_AreaCode", order).Trim(), Value(c, "PPH_Number", order).Trim());
            }
            switch (code.Length > 4 ? code.Substring(0, 4) : "")
            {
                case "PNA_": return n.GetType().GetProperty(part)?.GetValue(n)?.ToString() ?? "";
                case "PAD_": return nth(c.Addresses);
                case "PPH_": return nth(c.Phones);
                case "PEM_": return nth(c.Emails);
                case "PWB_": return nth(c.Webs);
                case "PCS_": return c.Customs.FirstOrDefault(x => Db.Same(x.FieldID, part) || Db.Same(x.FieldID, field))?.TypedValue ?? "";
                case "PCA_": return string.Join("; ", c.CatLinks.Select(x => x.Name));
            }
            return c.Customs.FirstOrDefault(x => Db.Same(x.FieldID, field))?.TypedValue ?? "";
        }

        /// <summary>The n-th phone as the phone book writes it: "+1 (555) 1234567 x12", or short "[1](555) 1234567 x12"; no type.</summary>
        static string Phone(ContactRec c, int order, bool brief)
        {
            var p = c.Phones.ElementAtOrDefault(Math.Max(0, order - 1));
            string cc = p?.Country?.Trim() ?? "", area = p?.AreaCode?.Trim() ?? "", ext = p?.Extension?.Trim() ?? "";
            return ((cc.Length == 0 ? "" : brief ? $"[{cc}]" : (cc.StartsWith("*") ? cc : "+" + cc) + " ") + (area.Length == 0 ? "" : $"({area}) ")
                + (p?.Number?.Trim() ?? "") + (ext.Length == 0 ? "" : " x" + ext)).Trim();
        }

        /// <summary>
        /// One search criterion: the field's value in any address, phone ... starts with the text; "quoted" is exact, * a
        /// wildcard, "a TO b" a range (either end open); an ItemID ending " OR" takes ";"-separated alternatives.
        /// </summary>
        public static bool Match(ContactRec c, string itemId, string data)
        {
            bool any = itemId.EndsWith(" OR");
            var id = any ? itemId.Substring(0, itemId.Length - 3).Trim() : itemId.Trim();
            // "a;b"* (the list quoted, then *) takes each alternative as a prefix: a* or b*.
            var t = data.Trim();
            var wanted = (any && t.Length > 3 && t.StartsWith("\"") && t.EndsWith("\"*") ? t.Substring(1, t.Length - 3).Split(';').Select(x => x.Trim() + "*")
                : any ? data.Split(';') : new[] { data }).Select(x => x.Trim()).Where(x => x.Length > 0).ToList();
            if (wanted.Count == 0) return true;
            if (id == "PNA_Eid" || id.StartsWith("PNA_Access")) return wanted.Any(w => Db.Same(w.Trim('"'), Value(c, id, 1)));
            var values = id.StartsWith("PCA_") ? c.CatLinks.Select(l => Cats.Get(l.CatID)?.Name ?? l.Name).Concat(c.CatLinks.Select(l => l.CatID))
                : Enumerable.Range(1, Math.Max(1, new[] { c.Addresses.Count, c.Phones.Count, c.Emails.Count, c.Webs.Count }.Max())).Select(i => Value(c, id, i));
            return values.Any(v => wanted.Any(w => Like(v ?? "", w)));
        }

        static bool Like(string v, string w)
        {
            var cmp = StringComparer.OrdinalIgnoreCase;
            if (w.Length > 1 && w.StartsWith("\"") && w.EndsWith("\"")) return cmp.Equals(v, w.Trim('"'));
            var pad = " " + w + " ";
            int to = pad.IndexOf(" TO ", StringComparison.OrdinalIgnoreCase);
            if (to >= 0)
            {
                string lo = pad.Substring(0, to).Trim(), hi = pad.Substring(to + 4).Trim();
                return v.Length > 0 && (lo.Length == 0 || cmp.Compare(v, lo) >= 0) && (hi.Length == 0 || cmp.Compare(v, hi) <= 0 || v.StartsWith(hi, StringComparison.OrdinalIgnoreCase));
            }
            if (w == "*") return v.Length > 0;
            if (w.Contains("*")) return System.Text.RegularExpressions.Regex.IsMatch(v, "^" + System.Text.RegularExpressions.Regex.Escape(w).Replace("\\*", ".*") + "$", System.Text.RegularExpressions.RegexOptions.IgnoreCase);
            return v.StartsWith(w, StringComparison.OrdinalIgnoreCase);
        }

        /// <summary>The record as the caller sees it: names, rights and "is it mine" worked out for them.</summary>
        public static ContactRec ForCaller(ContactRec c, Sess s)
        {
            var r = Db.Copy(c);
            r.IsOwnerMe = Db.Same(c.OwnerUid, s.Uid);
            bool edit = r.IsOwnerMe || s.User.IsAdmin || c.Access.IsPublic || c.Access.IsOwnerAndProxies && s.User.ProxyTo.Any(x => Db.Same(x, Db.UserOf(c.OwnerUid)?.UserName));
            r.Rights = new RightsItem { CanEditInfo = edit && !c.Access.IsPublicInfoReadOnly, CanEditNonInfo = edit, CanEditAccess = r.IsOwnerMe || s.User.IsAdmin };
            r.Details.OwnerName = Cal.Name(c.OwnerUid); r.Details.CreateName = Cal.Name(c.Created.CreateUid); r.Details.EditName = Cal.Name(c.Created.EditUid);
            r.MyNotes = Setting<Note>(s.Uid, "MyNotes|" + c.EntryID).Text;
            foreach (var x in r.Customs) x.FieldName = Api.Fields.Custom.Get(x.FieldID)?.FieldName ?? x.FieldName;
            foreach (var l in r.CatLinks) if (Cats.Get(l.CatID) is var k && k != null) { l.Name = k.Name; l.ParentCatID = k.ParentCatID; l.CanEditLink = true; }
            return r;
        }

        public class Note { public string Text { get; set; } = ""; }

        public static ContactRec New(Sess s)
        {
            var now = DateTime.UtcNow;
            var c = new ContactRec { OwnerUid = s.Uid, CreateUTCDate = now, Name = new NameItem(), Access = new AccessItem { IsPublic = true },
                Created = new CreatedItem { CreateUid = s.Uid, EditUid = s.Uid, CreateUTCDate = now, EditUTCDate = now },
                Details = new DetailsItem { CreateUTCDate = now, EditUTCDate = now, CreateDate = Cal.Now, EditDate = Cal.Now } };
            c.EntryID = Contacts.Add(c);
            return c;
        }
    }
}
