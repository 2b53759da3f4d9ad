/*
 * ApiRequest payload with a Bootstrap4 flag, an entry ID, ShowLinks, ShowDetails and
 * ShowKeyFolders flags, and a CSZFormat string.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetContactInfoRequest : ApiRequest
    {
        public Boolean Bootstrap4 { get; set; }
        public string EntryID { get; set; }
        public Boolean ShowLinks { get; set; }
        public Boolean ShowDetails { get; set; }
        public string CSZFormat { get; set; }
        public Boolean ShowKeyFolders { get; set; }
    }
}
