/*
 * PermissionDeniedBase result echoing the entry ID with separate IsSaved and IsOverwritten flags.
 */
using System;

namespace DorvaZa.Contact
{
    public class CustomSetResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public Boolean IsSaved { get; set; }
        public Boolean IsOverwritten { get; set; }
    }
}
