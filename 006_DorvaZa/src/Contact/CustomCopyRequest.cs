/*
 * ApiRequest payload naming an entry, a FromFieldID and ToFieldID, and an OverwriteExistingValue
 * flag defaulting to false.
 */
using System;

namespace DorvaZa.Contact
{
    public class CustomCopyRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public string FromFieldID { get; set; }
        public string ToFieldID { get; set; }
        public Boolean OverwriteExistingValue { get; set; }
    }
}
