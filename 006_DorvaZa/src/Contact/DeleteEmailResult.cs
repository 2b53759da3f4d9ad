/*
 * PermissionDeniedBase result echoing entry and record IDs with an IsDeleted flag.
 */
using System;

namespace DorvaZa.Contact
{
    public class DeleteEmailResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public string RecordID { get; set; }
        public Boolean IsDeleted { get; set; }
    }
}
