/*
 * Requests, for one user ID, the user's own item and the ProxyToUsers and ProxyOfUsers lists, each
 * chosen by its own Get flag.
 */
namespace DorvaZa.UserName
{
    public class GetListRequest : ApiRequest
    {
        public string UserID { get; set; }
        public bool GetUser { get; set; }
        public bool GetProxyToUsers { get; set; }        
        public bool GetProxyOfUsers { get; set; }
    }
}
