/*
 * PermissionDeniedBase result echoing the RecordID with an IsSaved flag.
 */
using System;

namespace DorvaZa.DataSheet
{
    public class UpdateResult : PermissionDeniedBase
    {
        public string RecordID { get; set; }
        public Boolean IsSaved { get; set; }
    }
}
