/*
 * Reply holding a DupFound flag and a TaskID string.
 */
using System;

namespace DorvaZa.MsoDup
{
    public class FindTaskResult : PermissionDeniedBase
    {
        public bool DupFound { get; set; }
        public String TaskID { get; set; }
    }
}
