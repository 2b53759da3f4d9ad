/*
 * Sends unique folder IDs to save as key folders; IsCompanyFolders picks company or user scope.
 */
using System.Collections.Generic;

namespace DorvaZa.ItemList
{
    public class KeyFoldersSaveRequest : ApiRequest
    {
        public bool IsCompanyFolders { get; set; }
        public List<string> UniqueFolderIDs { get; set; }
    }
}
