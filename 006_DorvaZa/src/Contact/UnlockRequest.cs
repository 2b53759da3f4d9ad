/*
 * ApiRequest payload with two selector flags, ByLockID and ByEntryID, each beside its own ID
 * string.
 */
using System;

namespace DorvaZa.Contact
{
    public class UnlockRequest : ApiRequest
    {
        public Boolean ByLockID { get; set; }
        public string LockID { get; set; }

        public Boolean ByEntryID { get; set; }
        public string EntryID { get; set; }
    }
}
