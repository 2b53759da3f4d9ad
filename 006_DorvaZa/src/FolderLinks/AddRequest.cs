/*
 * Asks to link the listed contact EntryIDs to the folder named by FolderID.
 */
using System.Collections.Generic;

namespace DorvaZa.FolderLinks
{
    public class AddRequest : ApiRequest
    {
        public string FolderID { get; set; }
        public List<string> EntryIDs { get; set; }
    }
}
