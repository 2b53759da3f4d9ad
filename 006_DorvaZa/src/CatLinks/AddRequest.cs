using System.Collections.Generic;

namespace DorvaZa.CatLinks
{
    /// <summary>
    /// Links contacts to a category.
    /// </summary>
    public class AddRequest : ApiRequest
    {
        // The category to add contacts to.
        public string CatID { get; set; }

        // The contacts to add to the category.
        public List<string> EntryIDs { get; set; }
    }
}
