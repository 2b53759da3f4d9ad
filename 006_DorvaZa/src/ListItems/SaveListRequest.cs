/*
 * Sends the selection strings to store under one ListKey of user and list type.
 */
using System.Collections.Generic;

namespace DorvaZa.ListItems
{
    public class SaveListRequest : ApiRequest
    {
        public ListKey Key { get; set; }
        public List<string> Selection { get; set; }
    }
}
