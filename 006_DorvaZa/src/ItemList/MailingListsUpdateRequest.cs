/*
 * Unlike the save request, this sends separate add and remove lists of unique folder IDs for
 * company or user mailing lists.
 */
using System.Collections.Generic;

namespace DorvaZa.ItemList
{
    public class MailingListsUpdateRequest : ApiRequest
    {
        public bool IsCompanyFolders { get; set; }
        public List<string> AddUniqueFolderIDs { get; set; }
        public List<string> RemoveUniqueFolderIDs { get; set; }
    }
}
