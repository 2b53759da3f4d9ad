/*
 * ApiRequest payload with an entry ID, a FromValue/ToValue pair and a DoPartialReplace flag, false
 * by default.
 */
using System;

namespace DorvaZa.Contact
{
    public class ChangeWebRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public Boolean DoPartialReplace { get; set; }
        public string FromValue { get; set; }
        public string ToValue { get; set; }
    }
}
