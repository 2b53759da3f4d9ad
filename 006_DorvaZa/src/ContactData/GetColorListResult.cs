/*
 * Result returning two entry ID lists, one for user folders and one for company folders.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactData
{
    public class GetColorListResult : PermissionDeniedBase
    {
        public List<string> UserFolderEntryIDs { get; set; }
        public List<string> CompanyFolderEntryIDs { get; set; }
    }
}
