/*
 * ApiRequest payload naming an entry, a field ID, a NewValue string and an overwrite flag.
 */
using System;

namespace DorvaZa.Contact
{
    public class CustomSetRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public string FieldID { get; set; }
        public string NewValue { get; set; }
        public Boolean OverwriteExistingValue { get; set; }
    }
}
