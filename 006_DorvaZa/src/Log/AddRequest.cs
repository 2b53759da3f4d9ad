/*
 * Asks to log a key and value under a topic for the given user.
 */
namespace DorvaZa.Log
{
    public class AddRequest : ApiRequest
    {
        public string UserID { get; set; }
        public string Topic { get; set; }
        public string ItemKey { get; set; }
        public string ItemValue { get; set; }
    }
}
