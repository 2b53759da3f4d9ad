/*
 * Returns the matching contacts as a ContactItem list.
 */
using System.Collections.Generic;
namespace DorvaZa.PBSearch
{

    public partial class SearchContactRefResult : PermissionDeniedBase
    {
        public List<ContactItem> Contacts { get; set; }
    }
}
