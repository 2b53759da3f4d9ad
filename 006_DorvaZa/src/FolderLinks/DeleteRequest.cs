/*
 * Asks to unlink the listed contact EntryIDs from the folder named by FolderID.
 */
using System.Collections.Generic;

namespace DorvaZa.FolderLinks
{
    public class DeleteRequest : ApiRequest
    {
        public string FolderID { get; set; }
        public List<string> EntryIDs { get; set; }
    }
}
