/*
 * Updates a public folder's name. An UpdateAccess flag is paired with the read-only flag and the
 * full-access user list, which is null unless set.
 */
using System.Collections.Generic;

namespace DorvaZa.Folder
{
    public class PublicEditUpdateRequest : ApiRequest
    {
        public string FolderID { get; set; } = string.Empty;
        public string Name { get; set; } = string.Empty;

        public bool UpdateAccess { get; set; }
        public bool IsAccessReadOnly { get; set; }
        public List<string> AccessFullUserIDs { get; set; }
    }
}
