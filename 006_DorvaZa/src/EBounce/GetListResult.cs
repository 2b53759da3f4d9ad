/*
 * PermissionDeniedBase result holding a SentEmailID and a list of bounce ListItem rows.
 */
using System.Collections.Generic;

namespace DorvaZa.EBounce
{
    public class GetListResult : PermissionDeniedBase
    {
        public string SentEmailID { get; set; }
        public List<ListItem> Bounces { get; set; }
    }
}
