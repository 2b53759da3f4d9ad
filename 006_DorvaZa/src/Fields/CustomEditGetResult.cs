/*
 * Holds what the custom-field edit screen reads: the field's identity and type, who created,
 * edited and deactivated it and when, its access level and text format, and optional dropdown and
 * user lists. Each user name sits beside an Is...NameValid flag, and each list beside an
 * Is...Loaded flag. The request's IncludeDropdowns, IncludeAccessUsers and IncludeAllUsers options
 * ask for those lists. UserItem is one entry in the AccessUsers and AllUsers lists.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.Fields
{
    public class CustomEditGetResult
    {

        public bool PermissionToEdit { get; set; }
        public string FieldID { get; set; }
        public string FieldName { get; set; }

        // Fields.CatEntryDataTypes_PublicPrivate = Pubic Private list
        // Fields.CatEntryDataTypes_Choice = List
        // Fields.CatEntryDataTypes_ChoiceMultiple = List Multiple
        public string FieldType { get; set; }

        public DateTime CreateUTCDate { get; set; }
        public string CreateUid { get; set; }
        public bool IsCreateUserNameValid { get; set; }
        public string CreateUserName { get; set; }

        public DateTime EditUTCDate { get; set; }
        public string EditUid { get; set; }
        public bool IsEditUserNameValid { get; set; }
        public string EditUserName { get; set; }

        /// <summary>
        /// IsInactive, its UTC date, user ID and user name together describe the field's inactive
        /// state.
        /// </summary>
        public bool IsInactive { get; set; }
        public DateTime InactiveUTCDate { get; set; }
        public string InactiveUid { get; set; }
        public bool IsInactiveUserNameValid { get; set; }
        public string InactiveUserName { get; set; }

        /// <summary>
        /// Here the access level is two bools, while CustomEditSaveRequest sends a single int
        /// AccessLevel.
        /// </summary>
        public bool IsAccessLevel_PrivateOnly { get; set; }
        public bool IsAccessLevel_PublicReadOnly { get; set; }

        public bool AllowTextFormat { get; set; }
        public int TextFormat { get; set; }

        public bool AllowDropdown { get; set; }
        public bool IsDropdownLoaded { get; set; }
        public List<DropdownItem> Dropdowns { get; set; }

        public bool IsAccessUsersLoaded { get; set; }
        public List<UserItem> AccessUsers { get; set; }

        public bool IsAllUsersLoaded { get; set; }
        public List<UserItem> AllUsers { get; set; }
    }

    public class UserItem
    {
        public string UserID { get; set; }
        public string UserFullName { get; set; }
        public bool IsInactive { get; set; }
    }
}
