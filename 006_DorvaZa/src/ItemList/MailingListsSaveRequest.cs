/*
 * Sends unique folder IDs to save as mailing lists; IsCompanyFolders picks company or user scope.
 */
using System.Collections.Generic;

namespace DorvaZa.ItemList
{
    public class MailingListsSaveRequest : ApiRequest
    {
        public bool IsCompanyFolders { get; set; }
        public List<string> UniqueFolderIDs { get; set; }
    }
}
