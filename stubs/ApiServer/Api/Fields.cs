// Web API stand-in (see ../Program.cs): the account's standard and custom field definitions and panels.
using System;
using System.Collections.Generic;
using System.Linq;
using DorvaZa.Constants.Custom;

namespace ApiServer
{
    public class StdField : Audit
    {
        public string FieldID { get; set; }
        public string FieldName { get; set; }
        public string DefaultValue { get; set; } = "";
        public int TextFormat { get; set; }
        public List<DorvaZa.Fields.DropdownItem> Dropdowns { get; set; } = new List<DorvaZa.Fields.DropdownItem>();
    }

    public class CustomField : StdField
    {
        public int FieldType { get; set; }
        public bool IsInactive { get; set; }
        public string InactiveUid { get; set; }
        public DateTime InactiveUTCDate { get; set; }
        public int AccessLevel { get; set; }
        public List<string> AccessUserIDs { get; set; } = new List<string>();
    }

    public class PanelRec : Audit
    {
        public string PanelID { get; set; }
        public string PanelName { get; set; }
        public bool IsInactive { get; set; }
        public string InactiveUid { get; set; }
        public DateTime InactiveUTCDate { get; set; }
        public bool IsAccessLevelSelectUsers { get; set; }
        public List<string> UserIDs { get; set; } = new List<string>();
        public List<string> FieldIDs { get; set; } = new List<string>();
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Fields;

    public static class Fields
    {
        static List<DropdownItem> Choices(string values) => values.Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries).Select(v => new DropdownItem { ListValue = v, Description = v }).ToList();

        /// <summary>Every standard field by ID, named after its constant, with the usual choices for the type fields.</summary>
        public static readonly Dictionary<string, StdField> Standard = typeof(DorvaZa.Constants.QuavabexConst.StandardFieldID).GetFields().ToDictionary(f => (string)f.GetValue(null), f => new StdField
        {
            FieldID = (string)f.GetValue(null), FieldName = f.Name.Replace("_", " "),
            Dropdowns = Choices(f.Name == "Address_Type" ? "Business;Home;Other" : f.Name == "Phone_Type" ? "Business;Home;Mobile;Fax;Other" : f.Name.EndsWith("l_Type") || f.Name == "Web_Type" ? "Business;Personal;Other" : "")
        }, StringComparer.OrdinalIgnoreCase);
        public static readonly Table<CustomField> Custom = new Table<CustomField>();
        public static readonly Table<PanelRec> Panels = new Table<PanelRec>();

        /// <summary>A custom field a user may see: not private to others.</summary>
        public static bool Sees(CustomField f, Sess s) => s.User.IsAdmin || f.AccessLevel != (int)DorvaZa.Constants.Field.AccessLevel_Enum.PrivateOnly || f.AccessUserIDs.Any(u => Db.Same(u, s.Uid));
        static UserItem User(string uid) => new UserItem { UserID = uid, UserFullName = Cal.Name(uid) };

        public static object StandardEditGet(StandardEditGetRequest r, Sess s)
        {
            var f = Standard.TryGetValue(r.FieldID ?? "", out var x) ? x : null;
            if (f == null) return new StandardEditGetResult { FieldID = r.FieldID };
            var g = Cal.Convert<StandardEditGetResult>(f);
            g.PermissionToEdit = g.AllowEdit = g.AllowDefault = g.AllowTextFormat = g.AllowDropdown = s.User.IsAdmin;
            g.IsEditUTCDateValid = f.EditUid != null; g.EditUserName = Cal.Name(f.EditUid); g.IsEditUserNameValid = f.EditUid != null;
            g.IsDropdownLoaded = r.IncludeDropdowns;
            if (!r.IncludeDropdowns) g.Dropdowns = null;
            return g;
        }

        public static object StandardEditSave(StandardEditSaveRequest r, Sess s)
        {
            if (!Standard.TryGetValue(r.FieldID ?? "", out var f)) return new StandardEditSaveResult { FieldID = r.FieldID, FieldIsNotEditable = true };
            if (!s.User.IsAdmin) return new StandardEditSaveResult { FieldID = r.FieldID, PermissionDenied = true };
            if (r.SaveDefault) f.DefaultValue = r.DefaultValue ?? "";
            if (r.SaveTextFormat) f.TextFormat = r.TextFormat;
            if (r.SaveDropdowns) f.Dropdowns = r.Dropdowns ?? new List<DropdownItem>();
            f.Touch(s);
            return new StandardEditSaveResult { FieldID = f.FieldID, UpdatedDefaultValue = r.SaveDefault, UpdatedTextFormat = r.SaveTextFormat, UpdatedDropdowns = r.SaveDropdowns };
        }

        public static object CustomNewSave(CustomNewSaveRequest r, Sess s)
        {
            if (!s.User.IsAdmin) return new CustomNewSaveResult { PermissionDenied = true };
            var f = new CustomField { FieldName = r.FieldName, FieldType = r.FieldType };
            f.Touch(s);
            f.FieldID = Custom.Add(f);
            return new CustomNewSaveResult { FieldID = f.FieldID };
        }

        public static object CustomEditGet(CustomEditGetRequest r, Sess s)
        {
            var f = Custom.Get(r.FieldID);
            if (f == null) return new CustomEditGetResult { FieldID = r.FieldID };
            var g = Cal.Convert<CustomEditGetResult>(new { f.FieldID, f.FieldName, FieldType = ((FieldType_Enum)f.FieldType).ToString(), f.CreateUTCDate, f.CreateUid, f.EditUTCDate, f.EditUid,
                f.IsInactive, f.InactiveUTCDate, f.InactiveUid, f.TextFormat, Dropdowns = r.IncludeDropdowns ? f.Dropdowns : null });
            g.PermissionToEdit = s.User.IsAdmin;
            g.CreateUserName = Cal.Name(f.CreateUid); g.EditUserName = Cal.Name(f.EditUid); g.InactiveUserName = Cal.Name(f.InactiveUid);
            g.IsCreateUserNameValid = f.CreateUid != null; g.IsEditUserNameValid = f.EditUid != null; g.IsInactiveUserNameValid = f.InactiveUid != null;
            g.IsAccessLevel_PrivateOnly = f.AccessLevel == 2; g.IsAccessLevel_PublicReadOnly = f.AccessLevel == 1;
            g.AllowTextFormat = g.AllowDropdown = f.FieldType == (int)FieldType_Enum.TextValue;
            g.IsDropdownLoaded = r.IncludeDropdowns;
            g.IsAccessUsersLoaded = r.IncludeAccessUsers; g.AccessUsers = r.IncludeAccessUsers ? f.AccessUserIDs.Select(User).ToList() : null;
            g.IsAllUsersLoaded = r.IncludeAllUsers; g.AllUsers = r.IncludeAllUsers ? Db.Acc.Users.Select(u => User(u.UserID)).ToList() : null;
            return g;
        }

        public static object CustomEditSave(CustomEditSaveRequest r, Sess s)
        {
            var f = Custom.Get(r.FieldID);
            if (f == null || !s.User.IsAdmin) return new CustomEditSaveResult { FieldID = r.FieldID, PermissionDenied = true };
            if (r.SaveFieldName) f.FieldName = r.FieldName;
            if (r.SaveInactive && f.IsInactive != r.IsInactive) { f.IsInactive = r.IsInactive; f.InactiveUid = s.Uid; f.InactiveUTCDate = DateTime.UtcNow; }
            if (r.SaveTextFormat) f.TextFormat = r.TextFormat;
            if (r.SaveDropdowns) f.Dropdowns = r.Dropdowns ?? new List<DropdownItem>();
            if (r.SaveAccessLevel) f.AccessLevel = r.AccessLevel;
            if (r.SaveAccessUserLinks) f.AccessUserIDs = r.AccessUserLinks ?? new List<string>();
            f.Touch(s);
            return new CustomEditSaveResult { FieldID = f.FieldID, UpdatedFieldName = r.SaveFieldName, UpdatedInactive = r.SaveInactive, UpdatedTextFormat = r.SaveTextFormat,
                UpdatedDropdowns = r.SaveDropdowns, UpdatedAccessLevel = r.SaveAccessLevel, UpdatedAccessUserLinks = r.SaveAccessUserLinks };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.FieldList;

    public static class FieldList
    {
        static ContactEditStandardItem Std(StdField f) => new ContactEditStandardItem { FieldID = f.FieldID, DefaultValue = f.DefaultValue, TextFormat = f.TextFormat, Dropdowns = Db.Copy(f.Dropdowns) };

        /// <summary>What the contact forms need: standard fields' defaults and choices, the custom fields the user sees, the user's panels.</summary>
        public static object ContactEditList(ContactEditListRequest r, Sess s) => new ContactEditListResult
        {
            StandardFields = Fields.Standard.Values.Select(Std).ToList(),
            CustomFields = Fields.Custom.Values.Where(f => !f.IsInactive && Fields.Sees(f, s)).OrderBy(f => f.FieldName).Select(f => new ContactEditCustomItem
            {
                FieldID = f.FieldID, FieldName = f.FieldName, TextFormat = f.TextFormat, Dropdowns = Db.Copy(f.Dropdowns),
                CanEditValue = s.User.IsAdmin || f.AccessLevel == 0 || f.AccessUserIDs.Any(u => Db.Same(u, s.Uid)),
                IsFieldText = f.FieldType == 0, IsFieldDate = f.FieldType == 100, IsFieldTime = f.FieldType == 101, IsFieldDateTime = f.FieldType == 102, IsFieldFloat = f.FieldType == 200,
                IsFieldPosInt = f.FieldType == 201, IsFieldInt = f.FieldType == 202, IsFieldCurrency = f.FieldType == 203, IsFieldBool = f.FieldType == 204
            }).ToList(),
            Panels = Panels(s).Select(p => new ContactEditPanelItem { PanelID = p.PanelID, PanelName = p.PanelName, FieldIDs = p.FieldIDs.ToList() }).ToList()
        };

        static IEnumerable<PanelRec> Panels(Sess s) => Fields.Panels.Values.Where(p => !p.IsInactive && (!p.IsAccessLevelSelectUsers || p.UserIDs.Any(u => Db.Same(u, s.Uid)))).OrderBy(p => p.PanelName);

        public static object ContactNewList(ContactNewListRequest r, Sess s) => new ContactNewListResult { Fields = Fields.Standard.Values.Select(Std).ToList() };

        public static object StandardEditList(StandardEditListRequest r, Sess s) => new StandardEditListResult { PermissionToEdit = s.User.IsAdmin,
            Fields = Fields.Standard.Values.OrderBy(f => f.FieldName).Select(f => new StandardEditItem { FieldID = f.FieldID, FieldName = f.FieldName, IsEditUTCDateValid = f.EditUid != null, EditUTCDate = f.EditUTCDate }).ToList() };

        public static object CustomEditList(CustomEditListRequest r, Sess s) => new CustomEditListResult { PermissionToEdit = s.User.IsAdmin,
            Fields = Fields.Custom.Values.Where(f => Fields.Sees(f, s)).OrderBy(f => f.FieldName).Select(f => new CustomEditItem { FieldID = f.FieldID, FieldName = f.FieldName, IsInactive = f.IsInactive,
                FieldType = ((FieldType_Enum)f.FieldType).ToString(), IsAccessLevel_PrivateOnly = f.AccessLevel == 2, IsAccessLevel_PublicReadOnly = f.AccessLevel == 1, EditUTCDate = f.EditUTCDate, CreateUTCDate = f.CreateUTCDate }).ToList() };

        public static object CustomViewList(CustomViewListRequest r, Sess s)
        {
            var seen = Fields.Custom.Values.Where(f => !f.IsInactive && Fields.Sees(f, s)).OrderBy(f => f.FieldName).ToList();
            return new CustomViewListResult
            {
                AllFields = seen.Select(f => new CustomViewFieldItem { FieldID = f.FieldID, FieldName = f.FieldName }).ToList(),
                Panels = Panels(s).Select(p => new CustomViewPanelItem { PanelID = p.PanelID, PanelName = p.PanelName,
                    FieldList = seen.Where(f => p.FieldIDs.Contains(f.FieldID, StringComparer.OrdinalIgnoreCase)).Select(f => new CustomViewFieldItem { FieldID = f.FieldID, FieldName = f.FieldName }).ToList() }).ToList()
            };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.FieldPanel;

    public static class FieldPanel
    {
        static LinkedFieldItem Linked(CustomField f) => new LinkedFieldItem { FieldID = f.FieldID, FieldName = f.FieldName, IsInactive = f.IsInactive };

        public static object Add(AddRequest r, Sess s)
        {
            var p = new PanelRec { PanelName = r.Name };
            p.Touch(s);
            p.PanelID = Fields.Panels.Add(p);
            return new AddResult { PanelID = p.PanelID, IsSaved = true };
        }

        public static object GetList(GetListRequest r, Sess s) => new GetListResult { Panels = Fields.Panels.Values.OrderBy(p => p.PanelName).Select(p => new PanelListItem { PanelID = p.PanelID,
            PanelName = p.PanelName, IsInactive = p.IsInactive, CreateUtcDate = p.CreateUTCDate, CreateDate = p.CreateUTCDate.ToLocalTime(), EditUtcDate = p.EditUTCDate, EditDate = p.EditUTCDate.ToLocalTime() }).ToList() };

        public static object EditGet(EditGetRequest r, Sess s)
        {
            var p = Fields.Panels.Get(r.PanelID);
            if (p == null) return new EditGetResult { PanelID = r.PanelID, NotFound = true };
            return new EditGetResult
            {
                PanelID = p.PanelID,
                Panel = new PanelItem { PanelID = p.PanelID, PanelName = p.PanelName, IsInactive = p.IsInactive, IsAccessLevelSelectUsers = p.IsAccessLevelSelectUsers,
                    CreateUtcDate = p.CreateUTCDate, CreateDate = p.CreateUTCDate.ToLocalTime(), CreateUserName = Cal.Name(p.CreateUid), EditUtcDate = p.EditUTCDate, EditDate = p.EditUTCDate.ToLocalTime(),
                    EditUserName = Cal.Name(p.EditUid), InactiveUtcDate = p.InactiveUTCDate, InactiveDate = p.InactiveUTCDate.ToLocalTime(), InactiveUserName = Cal.Name(p.InactiveUid) },
                SelectedUsers = p.UserIDs.Select(u => new DorvaZa.Fields.UserItem { UserID = u, UserFullName = Cal.Name(u) }).ToList(),
                LinkedFields = p.FieldIDs.Select(Fields.Custom.Get).Where(f => f != null).Select(Linked).ToList(),
                AllUsers = Db.Acc.Users.Select(u => new DorvaZa.Fields.UserItem { UserID = u.UserID, UserFullName = Cal.Name(u.UserID) }).ToList(),
                AllFields = Fields.Custom.Values.OrderBy(f => f.FieldName).Select(Linked).ToList()
            };
        }

        public static object EditSave(EditSaveRequest r, Sess s)
        {
            var p = Fields.Panels.Get(r.PanelID);
            if (p == null) return new EditSaveResult { PanelID = r.PanelID, NotFound = true };
            if (r.UpdatePanelName) p.PanelName = r.PanelName;
            if (r.UpdateIsInactive && p.IsInactive != r.IsInactive) { p.IsInactive = r.IsInactive; p.InactiveUid = s.Uid; p.InactiveUTCDate = DateTime.UtcNow; }
            if (r.UpdateAccessLevel) { p.IsAccessLevelSelectUsers = r.IsAccessLevelSelectUsers; p.UserIDs = (r.SelectedUsers ?? new List<DorvaZa.Fields.UserItem>()).Select(u => u.UserID).ToList(); }
            if (r.UpdateLinkedFields) p.FieldIDs = (r.LinkedFields ?? new List<LinkedFieldItem>()).Select(f => f.FieldID).ToList();
            p.Touch(s);
            return new EditSaveResult { PanelID = p.PanelID, IsSaved = true };
        }
    }
}
