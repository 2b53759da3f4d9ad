/*
 * Updates a personal folder's name. An UpdateAccess flag is paired with the same three access
 * lists that the edit get returns, and those lists are null unless set.
 */
using System.Collections.Generic;

namespace DorvaZa.Folder
{
    public class MyFolderEditUpdateRequest : ApiRequest
    {
        public string FolderID { get; set; } = string.Empty;
        public string Name { get; set; } = string.Empty;

        public bool UpdateAccess { get; set; }
        public List<string> AccessFullUserIDs { get; set; }
        public List<string> AccessEditLinksOnlyUserIDs { get; set; }
        public List<string> AccessReadOnlyUserIDs { get; set; }
    }
}
