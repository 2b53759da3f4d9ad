/*
 * PermissionDeniedBase result pairing an entry ID with an IsChanged flag.
 */
using System;

namespace DorvaZa.Contact
{
    public class ChangeWebResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public Boolean IsChanged { get; set; }
    }
}
