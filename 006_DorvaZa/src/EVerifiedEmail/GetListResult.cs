/*
 * List reply that echoes user, access and deleted-only and holds slimmer ListItem rows; the list
 * is null unless set.
 */
using System.Collections.Generic;

namespace DorvaZa.EVerifiedEmail
{
    public class GetListResult : PermissionDeniedBase
    {
        public string UserID { get; set; } = string.Empty;
        public int UserAccess { get; set; }
        public bool DeletedOnly { get; set; }

        public List<ListItem> VerifiedEmails { get; set; }
    }
}
