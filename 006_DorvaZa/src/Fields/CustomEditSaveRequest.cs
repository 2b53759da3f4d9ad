/*
 * Carries a custom-field update in which each value has a Save flag beside it.
 * CustomEditSaveResult answers each Save flag with an Updated flag.
 */
using System.Collections.Generic;

namespace DorvaZa.Fields
{
    // null means to not change
    public class CustomEditSaveRequest : ApiRequest
    {
        public string FieldID { get; set; }

        public bool SaveFieldName { get; set; }
        public string FieldName { get; set; }

        public bool SaveInactive { get; set; }
        public bool IsInactive { get; set; }

        public bool SaveTextFormat { get; set; }
        public int TextFormat { get; set; }

        public bool SaveDropdowns { get; set; }
        public List<DropdownItem> Dropdowns { get; set; }

        public bool SaveAccessLevel { get; set; }
        /// <summary>
        /// A single int here, where CustomEditGetResult reports access level as two bools.
        /// </summary>
        public int AccessLevel { get; set; }

        public bool SaveAccessUserLinks { get; set; }
        /// <summary>
        /// Plain user ID strings, where CustomEditGetResult lists users as UserItem objects.
        /// </summary>
        public List<string> AccessUserLinks { get; set; }
    }
}
