using System.Collections.Generic;

namespace DorvaZa.CatLinks
{
    /// <summary>
    /// Removes the given contacts from a category.
    /// </summary>
    public class DeleteRequest : ApiRequest
    {
        // The category to delete contacts from.
        public string CatID { get; set; }

        public List<string> EntryIDs { get; set; }
    }
}
