/*
 * Console reply that echoes the request's values and adds a view-all flag and the website rows, a
 * list that is null unless set.
 */
using System.Collections.Generic;

namespace DorvaZa.EWebsite
{
    public class GetConsoleResult : PermissionDeniedBase
    {
        public string UserID { get; set; } = string.Empty;
        public int UserAccess { get; set; }
        public bool DeletedOnly { get; set; }

        public bool CanViewAll { get; set; }
        public List<ConsoleItem> Websites { get; set; }
    }
}
