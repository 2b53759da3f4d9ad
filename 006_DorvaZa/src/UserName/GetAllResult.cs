/*
 * Returns user name items, echoing the IncludeInactive option, with permission and error flags.
 */
using System.Collections.Generic;

namespace DorvaZa.UserName
{
    public class GetAllResult : PermissionDeniedBase
    {
        // Echo the request.
        public bool IncludeInactive { get; set; }

        public List<UserNameItem> Users { get; set; }
    }
}
