/*
 * Reply holding a single IsFirstLogin flag, false unless set.
 */
using System;

namespace DorvaZa.MsoSync
{
    public class ContactStatusInitResult : PermissionDeniedBase
    {
        public Boolean IsFirstLogin { get; set; }
    }
}
