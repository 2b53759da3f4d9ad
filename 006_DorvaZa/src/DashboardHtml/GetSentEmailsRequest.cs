/*
 * ApiRequest payload with a Bootstrap4 flag, an entry ID and an IncludeDeleted flag.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetSentEmailsRequest : ApiRequest
    {
        public Boolean Bootstrap4 { get; set; }
        public string EntryID { get; set; }
        public Boolean IncludeDeleted { get; set; }
    }
}
