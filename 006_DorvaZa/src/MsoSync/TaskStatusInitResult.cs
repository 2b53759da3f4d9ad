/*
 * Reply holding a single IsFirstLogin flag, false unless set.
 */
using System;

namespace DorvaZa.MsoSync
{
    public class TaskStatusInitResult : PermissionDeniedBase
    {
        public Boolean IsFirstLogin { get; set; }
    }
}
