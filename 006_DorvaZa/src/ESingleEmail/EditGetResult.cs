/*
 * Notification settings returned for editing: the sender's flags and per-user flags, both null
 * unless set.
 */
using System.Collections.Generic;

namespace DorvaZa.ESingleEmail
{
    public class EditGetResult : PermissionDeniedBase
    {
        public NotifyItem NotifyFrom { get; set; }
        public List<NotifyUser> NotifyUsers { get; set; }
    }
}
