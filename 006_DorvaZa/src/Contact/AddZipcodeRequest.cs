/*
 * ApiRequest payload with an entry ID and a ReplaceExistingValue flag, false unless set.
 */
using System;

namespace DorvaZa.Contact
{
    public class AddZipcodeRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public Boolean ReplaceExistingValue { get; set; }
    }
}
