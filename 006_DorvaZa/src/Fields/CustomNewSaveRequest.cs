/*
 * Requests a new custom field by name and int type code. It also defines DropdownItem, the list
 * value and description pair used by the field get and save types.
 */
using System.Collections.Generic;

namespace DorvaZa.Fields
{
    public class CustomNewSaveRequest : ApiRequest
    {
        public string FieldName { get; set; }

        // Fields.CatEntryDataTypes_PublicPrivate = Pubic Private list
        // Fields.CatEntryDataTypes_Choice = List
        // Fields.CatEntryDataTypes_ChoiceMultiple = List Multiple
        public int FieldType { get; set; }

    }

    public class DropdownItem
    {
        public string ListValue { get; set; }
        public string Description { get; set; }
    }
}
