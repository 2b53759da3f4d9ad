/*
 * PermissionDeniedBase result pairing an entry ID with an IsDeleted flag.
 */
using System;

namespace DorvaZa.Contact
{
    public class DeleteResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public Boolean IsDeleted { get; set; }
    }
}
