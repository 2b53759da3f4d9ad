/*
 * ApiRequest payload with entry and user IDs and an IncludeFieldNames flag.
 */
using System;

namespace DorvaZa.DataSheet
{
    public class GetListRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public string UserID { get; set; }
        public Boolean IncludeFieldNames { get; set; }
    }
}
