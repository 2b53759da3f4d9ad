/*
 * Reply whose IsSaved flag reads false until set.
 */
using System;

namespace DorvaZa.MsoLog
{
    public class LogMessageResult : PermissionDeniedBase
    {
        public Boolean IsSaved { get; set; }
    }
}
