using System.Collections.Generic;

namespace DorvaZa.ListLinks
{
    /// <summary>
    /// Links the given contacts to a list.
    /// </summary>
    public class AddRequest : ApiRequest
    {
        // The ListLinks item to add contacts to.
        public string ListID { get; set; }

        // The contacts to add to the ListLinks item.
        public List<string> EntryIDs { get; set; }
    }
}
