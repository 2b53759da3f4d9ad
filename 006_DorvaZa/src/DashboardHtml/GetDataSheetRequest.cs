/*
 * ApiRequest payload with a Bootstrap4 flag plus entry and user IDs.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetDataSheetRequest : ApiRequest
    {
        public Boolean Bootstrap4 { get; set; }
        public string EntryID { get; set; }
        public string UserID { get; set; }
    }
}
