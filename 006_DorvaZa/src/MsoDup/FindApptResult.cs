/*
 * Reply holding a DupFound flag and an ApptID string.
 */
using System;

namespace DorvaZa.MsoDup
{
    public class FindApptResult : PermissionDeniedBase
    {
        public bool DupFound { get; set; }
        public String ApptID { get; set; }
    }
}
