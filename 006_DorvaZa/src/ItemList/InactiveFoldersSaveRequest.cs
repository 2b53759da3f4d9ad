/*
 * Sends a list of unique folder IDs to save as the inactive folders.
 */
using System.Collections.Generic;

namespace DorvaZa.ItemList
{
    public class InactiveFoldersSaveRequest : ApiRequest
    {
        public List<string> UniqueFolderIDs { get; set; }
    }
}
