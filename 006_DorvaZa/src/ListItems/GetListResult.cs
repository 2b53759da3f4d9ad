/*
 * Returns the stored selection strings for one ListKey, echoing the key back, with permission and
 * error flags.
 */
using System.Collections.Generic;

namespace DorvaZa.ListItems
{
    public class GetListResult : PermissionDeniedBase
    {
        // Echo original request.
        public ListKey Key { get; set; }

        public List<string> Selection { get; set; }
    }
}
