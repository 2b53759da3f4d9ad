/*
 * Same shape as the edit get reply, sent back to save the sender's and each user's notification
 * flags.
 */
using System.Collections.Generic;

namespace DorvaZa.ESingleEmail
{
    public class EditSaveRequest : ApiRequest
    {
        public NotifyItem NotifyFrom { get; set; }
        public List<NotifyUser> NotifyUsers { get; set; }
    }
}
