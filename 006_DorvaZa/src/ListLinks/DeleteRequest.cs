using System.Collections.Generic;

namespace DorvaZa.ListLinks
{
    /// <summary>
    /// Removes contact links from a list; EntryIDs narrows the removal to those contacts.
    /// </summary>
    public class DeleteRequest : ApiRequest
    {
        // The ListLinks item to delete (all contact associations).
        public string ListID { get; set; }

        // Only specific contacts should be deleted from the ListLinks item.
        public List<string> EntryIDs { get; set; }
    }
}
