/*
 * Console reply that echoes the request's user, access and deleted-only values. It adds a view-all
 * flag and the rows, a list that is null unless set.
 */
using System.Collections.Generic;

namespace DorvaZa.EVerifiedEmail
{
    public class GetConsoleResult : PermissionDeniedBase
    {
        public string UserID { get; set; } = string.Empty;
        public int UserAccess { get; set; }
        public bool DeletedOnly { get; set; }

        public bool CanViewAll { get; set; }
        public List<ConsoleItem> VerifiedEmails { get; set; }
    }
}
