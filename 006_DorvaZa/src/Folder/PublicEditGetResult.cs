/*
 * Edit data for a public folder: a read-only access flag and a single full-access user ID list.
 */
using System.Collections.Generic;

namespace DorvaZa.Folder
{
    public class PublicEditGetResult : ResultBaseEditGet
    {
        public bool IsAccessReadOnly { get; set; }
        public List<string> AccessFullUserIDs { get; set; }
    }
}
