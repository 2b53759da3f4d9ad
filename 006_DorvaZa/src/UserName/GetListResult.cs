/*
 * Result for one user ID: the user item and the ProxyToUsers and ProxyOfUsers lists, matching the
 * three Get flags of GetListRequest, with permission and error flags.
 */
using System.Collections.Generic;

namespace DorvaZa.UserName
{
    public class GetListResult : PermissionDeniedBase
    {
        // Echo the request.
        public string UserID { get; set; }

        public UserNameItem User { get; set; }
        public List<UserNameItem> ProxyToUsers { get; set; }
        public List<UserNameItem> ProxyOfUsers { get; set; }
    }
}
