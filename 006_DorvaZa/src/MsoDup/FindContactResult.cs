/*
 * Reply holding a DupFound flag and an EntryID string.
 */
using System;

namespace DorvaZa.MsoDup
{
    public class FindContactResult : PermissionDeniedBase
    {
        public bool DupFound { get; set; }
        public String EntryID { get; set; }
    }
}
