/*
 * Zipcode items found by a zipcode search, with permission and error flags.
 */
using System.Collections.Generic;

namespace DorvaZa.Zipcode
{
    public class SearchResult : PermissionDeniedBase
    {
        public List<ZipcodeItem> Items { get; set; }
    }
}
