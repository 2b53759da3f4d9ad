/*
 * Request setting access for the listed contact entry IDs, with one flag for each target level:
 * public, public read-only, public info read-only, proxy only and owner only.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactAccess
{
    public class SetListRequest : ApiRequest
    {
        public List<string> EntryIDs { get; set; }
        public bool ToPublic { get; set; }
        public bool ToPublicReadOnly { get; set; }
        public bool ToPublicInfoReadOnly { get; set; }
        public bool ToProxyOnly { get; set; }
        public bool ToOwnerOnly { get; set; }
    }
}
