/*
 * Returns the matching contacts as DeletedContactItem entries.
 */
using System.Collections.Generic;
namespace DorvaZa.PBSearch
{
    public partial class DeletedContactResult : PermissionDeniedBase
    {
        public List<DeletedContactItem> Contacts { get; set; }
    }
}
