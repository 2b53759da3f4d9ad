/*
 * Returns a PrintDefItem list. It also has fields named like the four GetListRequest filters, so a
 * caller can see which owner, type and include options the list answers.
 */
using System.Collections.Generic;
namespace DorvaZa.PrintDef
{
    public partial class GetListResult : PermissionDeniedBase
    {
        public string OwnerUid { get; set; }
        public int PrintType { get; set; }
        public bool IncludeUnowned { get; set; }
        public bool IncludeDeleted { get; set; }
        public List<PrintDefItem> PrintDefs { get; set; }
        public GetListResult()
        {
        }
    }
}
