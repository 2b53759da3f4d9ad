/*
 * Edit data for a personal folder. It adds three user ID lists for full, edit-links-only and
 * read-only access, each null unless set.
 */
using System.Collections.Generic;

namespace DorvaZa.Folder
{
    public class MyFolderEditGetResult : ResultBaseEditGet
    {
        public List<string> AccessFullUserIDs { get; set; }
        public List<string> AccessEditLinksOnlyUserIDs { get; set; }
        public List<string> AccessReadOnlyUserIDs { get; set; }
    }
}
