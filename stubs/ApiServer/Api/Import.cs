// Web API stand-in (see ../Program.cs): saved import formats, import folders, importing one contact, and the
// columns of an export.
using System;
using System.Collections.Generic;
using System.Linq;

namespace ApiServer.Api
{
    using DorvaZa.ImportFormat;

    public static class ImportFormat
    {
        static readonly Table<ImportFormatItem> Formats = new Table<ImportFormatItem>();

        public static object Add(AddRequest r, Sess s)
        {
            var f = Cal.Convert<ImportFormatItem>(r);
            return new AddResult { IsSaved = true, ImportID = f.ImportID = Formats.Add(f) };
        }
        public static object Update(UpdateRequest r, Sess s)
        {
            var f = Formats.Get(r.ImportID);
            if (f != null) { f.FormatName = r.FormatName; f.FileType = r.FileType; f.SkipHeader = r.SkipHeader; f.FieldIDs = r.FieldIDs; }
            return new UpdateResult { ImportID = r.ImportID, IsSaved = f != null, NotFound = f == null };
        }
        public static object Delete(DeleteRequest r, Sess s) => new DeleteResult { ImportID = r.ImportID, IsSaved = Formats.Remove(r.ImportID ?? "") };
        public static object GetList(GetListRequest r, Sess s) => new GetListResult { ImportType = r.ImportType,
            ImportFormats = Db.Copy(Formats.Values.Where(f => f.ImportType == r.ImportType).OrderBy(f => f.FormatName).ToList()) };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ImportFolder;

    public static class ImportFolder
    {
        public static readonly Table<ImportFolderItem> Folders = new Table<ImportFolderItem>();
        public static object GetList(GetListRequest r, Sess s) => new GetListResult { ImportType = r.ImportType, Folders = Db.Copy(Folders.Values.OrderBy(f => f.FolderName).ToList()) };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactImport;

    public static class ContactImport
    {
        public static object CreateImportFolder(CreateImportFolderRequest r, Sess s)
        {
            var f = new DorvaZa.ImportFolder.ImportFolderItem { FolderName = r.FolderName };
            f.FolderID = ImportFolder.Folders.Add(f);
            return new CreateImportFolderResult { IsCreated = true, FolderID = f.FolderID, FolderName = f.FolderName };
        }

        /// <summary>The category path of an imported name, made where missing; returns the IDs linked and how many were made.</summary>
        static IEnumerable<(string id, bool made)> Cats(IEnumerable<ImportCat> cats, string parent, Sess s) => (cats ?? new List<ImportCat>()).Where(c => !string.IsNullOrWhiteSpace(c.CatName)).SelectMany(c =>
        {
            var k = Pb.Cats.Values.FirstOrDefault(x => !x.IsDeleted && Db.Same(x.Name, c.CatName.Trim()) && Db.Same(x.ParentCatID ?? "", parent ?? ""));
            bool made = k == null;
            var id = k?.CatID ?? ((DorvaZa.Cat.CreateResult)Cat.Create(new DorvaZa.Cat.CreateRequest { Name = c.CatName.Trim(), ParentCatID = parent }, s)).CatID;
            return new[] { (id, made) }.Concat(Cats(c.SubCats, id, s));
        }).ToList();

        /// <summary>Adds one contact, or with the duplicate checks on, merges into the one with the same e-mail or first and last name.</summary>
        public static object DoImport(DoImportRequest r, Sess s)
        {
            var i = r.Contact;
            var n = i.Name ?? new ImportName();
            var emails = (i.Emails ?? new List<ImportEmail>()).Select(e => e.Address).Where(e => !string.IsNullOrWhiteSpace(e)).ToList();
            bool check = r.IsDupCheckEmailEnabled || r.DupCheckFirstLast;
            var dup = !check ? null : Pb.Visible(s).FirstOrDefault(c => r.IsDupCheckEmailEnabled && c.Emails.Any(e => emails.Any(x => Db.Same(x, e.Address)))
                || r.DupCheckFirstLast && Db.Same(c.Name.First, n.First ?? "") && Db.Same(c.Name.Last, n.Last ?? "") && (n.First ?? n.Last ?? "").Length > 0);
            var c = dup ?? Pb.New(s);
            var res = new DoImportResult { EntryID = c.EntryID, DupContactCheckDone = check, DupContactFound = dup != null, NewContactSaved = dup == null,
                DupContactInImportFolder = dup != null && Pb.Of(r.ImportFolderID ?? "").Contains(dup.EntryID) };
            if (dup == null)
            {
                c.Name = Cal.Convert<DorvaZa.Contact.NameItem>(n);
                foreach (var p in typeof(DorvaZa.Contact.NameItem).GetProperties().Where(p => p.PropertyType == typeof(string) && p.GetValue(c.Name) == null)) p.SetValue(c.Name, "");
                c.Emails = Items<DorvaZa.Contact.EmailItem>(i.Emails); c.Webs = Items<DorvaZa.Contact.WebItem>(i.Webs);
                c.Notes = i.Notes ?? "";
                if (!string.IsNullOrEmpty(i.MyNotes)) Pb.Save(s.Uid, new Pb.Note { Text = i.MyNotes }, "MyNotes|" + c.EntryID);
                c.Customs = (i.Customs ?? new List<ImportCustom>()).Select(x => new DorvaZa.Contact.CustomItem { FieldID = x.CustomID, TypedValue = x.RawValue ?? "" }).ToList();
            }
            if (dup == null || r.DupMergeAddress) { c.Addresses.AddRange(Items<DorvaZa.Contact.AddressItem>(i.Addresses)); res.DupContactEdited |= dup != null && i.Addresses?.Count > 0; }
            if (dup == null || r.DupMergePhone) { c.Phones.AddRange(Items<DorvaZa.Contact.PhoneItem>(i.Phones)); res.DupContactEdited |= dup != null && i.Phones?.Count > 0; }
            if (dup == null || r.DupMergeCategory)
            {
                var cats = Cats(i.Cats, null, s);
                res.CreatedCategoryCount = cats.Count(x => x.made);
                res.DupContactCatsMerged = dup != null && CatLinks.Link(c, cats.Select(x => x.id).ToList(), true);
                if (dup == null) CatLinks.Link(c, cats.Select(x => x.id).ToList(), true);
            }
            if (!string.IsNullOrEmpty(r.ImportFolderID)) Pb.Of(r.ImportFolderID).Add(c.EntryID);
            return res;
        }

        static List<T> Items<T>(object list) where T : DorvaZa.Contact.OrderedItemBase
        {
            var items = Cal.Convert<List<T>>(list ?? new List<T>());
            for (int k = 0; k < items.Count; k++) { items[k].RecordID = Db.NewId(); items[k].Order = k + 1; }
            foreach (var x in items) foreach (var p in typeof(T).GetProperties().Where(p => p.PropertyType == typeof(string) && p.GetValue(x) == null)) p.SetValue(x, "");
            return items;
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.ContactExport;

    /// <summary>Export columns: names and one contact's values, in the same order.</summary>
    public static class ContactExport
    {
        static IEnumerable<(string head, Func<ContactRec, Sess, string> value)> Columns(ContactExportOptions o)
        {
            var cols = new List<(string, Func<ContactRec, Sess, string>)>();
            void Add(bool on, string head, Func<ContactRec, Sess, string> v) { if (on) cols.Add((head, v)); }
            Add(o.EntryID, "EntryID", (c, s) => c.EntryID);
            foreach (var (on, head, code) in new[] { (o.NameTitle, "Title", "PNA_Title"), (o.NameFirst, "First", "PNA_First"), (o.NameMiddle, "Middle", "PNA_Middle"), (o.NameLast, "Last", "PNA_Last"),
                (o.NamePost, "Suffix", "PNA_Post"), (o.NameNick, "Nickname", "PNA_Nickname"), (o.NameCompany, "Company", "PNA_Company"), (o.NameFirstLast, "First Last", "PEX_NameFL"),
                (o.NameLastFirst, "Last, First", "PEX_NameLF"), (o.NameFull, "Full Name", "PEX_NameFull") })
                Add(on, head, (c, s) => Pb.Value(c, code, 1));
            for (int n = 1; n <= o.AddressCount; n++)
            {
                int k = n;
                foreach (var (on, head, code) in new[] { (o.AddressType, "Type", "PAD_Type"), (o.AddressPosition, "Position", "PAD_Position"), (o.AddressCompany, "Company", "PAD_Company"),
                    (o.AddressDept, "Dept", "PAD_Dept"), (o.AddressStreetA, "Street", "PAD_StreetA"), (o.AddressStreetB, "Street 2", "PAD_StreetB"), (o.AddressCSZ, "City State Zip", "PEX_CityStateAndZip"),
                    (o.AddressCity, "City", "PAD_City"), (o.AddressState, "State", "PAD_State"), (o.AddressZip, "Zip", "PAD_Zip"), (o.AddressCountry, "Country", "PAD_Country"), (o.AddressCounty, "County", "PAD_County") })
                    Add(on, $"Address {k} {head}", (c, s) => Pb.Value(c, code, k));
                Add(o.AddressStreetAB, $"Address {k} Streets", (c, s) => Pb.Join(" ", Pb.Value(c, "PAD_StreetA", k), Pb.Value(c, "PAD_StreetB", k)));
            }
            for (int n = 1; n <= o.PhoneCount; n++) { int k = n; Add(true, $"Phone {k} Type", (c, s) => Pb.Value(c, "PPH_Type", k)); Add(true, $"Phone {k}", (c, s) => Pb.Value(c, "PEX_PhoneFull", k)); }
            for (int n = 1; n <= o.EmailCount; n++) { int k = n; Add(true, $"Email {k}", (c, s) => Pb.Value(c, "PEM_Address", k)); }
            for (int n = 1; n <= o.WebCount; n++) { int k = n; Add(true, $"Web {k}", (c, s) => Pb.Value(c, "PWB_Address", k)); }
            for (int n = 1; n <= o.CategoryCount; n++) { int k = n; Add(true, $"Category {k}", (c, s) => c.CatLinks.Skip(k - 1).Select(l => Pb.Cats.Get(l.CatID)?.Name ?? l.Name).FirstOrDefault() ?? ""); }
            foreach (var id in o.CustomFieldIDs ?? new List<string>()) Add(true, Fields.Custom.Get(id)?.FieldName ?? id, (c, s) => c.Customs.FirstOrDefault(x => Db.Same(x.FieldID, id))?.TypedValue ?? "");
            Add(o.PublicNotes, "Notes", (c, s) => c.Notes);
            Add(o.PrivateNotes, "Private Notes", (c, s) => Pb.Setting<Pb.Note>(s.Uid, "MyNotes|" + c.EntryID).Text);
            return cols;
        }

        public static object GetHeader(GetHeaderRequest r, Sess s) => new GetHeaderResult { Values = Columns(r.Options).Select(x => x.head).ToList() };

        public static object DoExport(DoExportRequest r, Sess s)
        {
            var c = Pb.Contacts.Get(r.EntryID);
            return new DoExportResult { EntryID = r.EntryID, NotFound = c == null, Values = c == null ? new List<string>() : Columns(r.Options).Select(x => x.value(c, s) ?? "").ToList() };
        }
    }
}
