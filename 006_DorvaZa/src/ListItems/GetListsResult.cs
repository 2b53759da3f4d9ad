/*
 * Batch result holding several GetListResult entries, with overall permission flags.
 */
using System.Collections.Generic;

namespace DorvaZa.ListItems
{
    public class GetListsResult : PermissionDeniedBase
    {
        public List<GetListResult> Results {get; set;}
    }
}
