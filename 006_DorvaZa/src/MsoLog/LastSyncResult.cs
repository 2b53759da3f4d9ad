/*
 * Reply holding a first-sync flag and a UTC log time.
 */
using System;

namespace DorvaZa.MsoLog
{
    public class LastSyncResult : PermissionDeniedBase
    {
        public Boolean IsFirstSync { get; set; }
        public DateTime LogUTCDate { get; set; }
    }
}
