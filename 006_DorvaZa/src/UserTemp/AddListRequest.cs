using System.Collections.Generic;

namespace DorvaZa.UserTemp
{
    /// <summary>
    /// Replaces or appends a user's temporary list of ids of one ItemType.
    /// </summary>
    public class AddListRequest : ApiRequest
    {
        // If there are existing items, delete them first.
        public bool ClearFirst { get; set; }

        public string UserID { get; set; }
        public int ItemType { get; set; }
        /// <summary>
        /// With ClearFirst set and an empty list, the stored items are removed and none are added.
        /// </summary>
        public List<string> Ids { get; set; }
    }
}
