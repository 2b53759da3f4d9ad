/*
 * Result wrapping a list of ContactItem entries.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactData
{
    public class GetListResult : PermissionDeniedBase
    {
        public List<ContactItem> Contacts { get; set; }
    }
}
