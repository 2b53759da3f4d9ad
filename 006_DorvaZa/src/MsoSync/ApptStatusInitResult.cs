/*
 * Reply holding a single IsFirstLogin flag, false unless set.
 */
using System;

namespace DorvaZa.MsoSync
{
    public class ApptStatusInitResult : PermissionDeniedBase
    {
        public Boolean IsFirstLogin { get; set; }
    }
}
