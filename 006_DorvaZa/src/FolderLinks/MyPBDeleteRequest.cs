using System.Collections.Generic;

namespace DorvaZa.FolderLinks
{
    /// <summary>
    /// Removes contacts from a user's phone book.
    /// </summary>
    public class MyPBDeleteRequest : ApiRequest
    {
        // UserID is required, as folder links might be from any user.  No other user could or should have their ID in this session anyway.
        public string UserID { get; set; }
        public List<string> EntryIDs { get; set; }
    }
}
