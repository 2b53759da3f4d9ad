using System.Collections.Generic;

namespace DorvaZa.ListItems
{
    /// <summary>
    /// Batch of list lookups in one call.
    /// </summary>
    public class GetListsRequest : ApiRequest
    {
        // Select all like lists (Zipcode Search, etc.)
        public List<GetListRequest> Requests { get; set; }
    }
}
