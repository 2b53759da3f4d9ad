using System.Collections.Generic;

namespace DorvaZa.ContactFolderLinks
{
    /// <summary>
    /// Adds and removes folder links for one contact in a single call.
    /// </summary>
    public class UpdateRequest : ApiRequest
    {
        // This is the contact whos folders are being changed.
        public string EntryID { get; set; }

        // This is the (non-Fld) unique folder IDs that should be added.
        public List<string> AddUniqueIDs { get; set; }

        // This is the (non-Fld) folder IDs that should be removed.
        public  List<string> RemoveUniqueIDs { get; set; }
    }
}
