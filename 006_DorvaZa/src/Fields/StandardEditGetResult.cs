/*
 * Holds what the standard-field edit screen reads: the field's identity, its last edit time and
 * user, and its default value, text format and dropdowns, each behind an Allow flag. Unlike
 * CustomEditGetResult, the edit date has its own validity flag, because a DateTime cannot be null.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.Fields
{
    public class StandardEditGetResult
    {

        public bool PermissionToEdit { get; set; }

        public string FieldID { get; set; }
        public string FieldName { get; set; }

        public bool AllowEdit { get; set; }

        public bool IsEditUTCDateValid { get; set; }
        public DateTime EditUTCDate { get; set; }

        public string EditUid { get; set; }
        public bool IsEditUserNameValid { get; set; }
        public string EditUserName { get; set; }

        public bool AllowDefault { get; set; }
        public string DefaultValue { get; set; }

        public bool AllowTextFormat { get; set; }
        public int TextFormat { get; set; }

        public bool AllowDropdown { get; set; }
        public bool IsDropdownLoaded { get; set; }
        public List<DropdownItem> Dropdowns { get; set; }
    }
}
