/*
 * Carries a standard-field update: the default value, text format and dropdowns, each with a Save
 * flag beside it. StandardEditSaveResult answers each one with an Updated flag.
 */
using System.Collections.Generic;

namespace DorvaZa.Fields
{
    public class StandardEditSaveRequest : ApiRequest
    {
        public string FieldID { get; set; }

        // null means to not change these values.
        public bool SaveDefault { get; set; }
        public string DefaultValue { get; set; }
        public bool SaveTextFormat { get; set; }
        public int TextFormat { get; set; }
        public bool SaveDropdowns { get; set; }
        public List<DropdownItem> Dropdowns { get; set; }
    }
}
