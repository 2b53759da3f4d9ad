/*
 * ApiRequest payload carrying one SentEmailID.
 */
namespace DorvaZa.EBounce
{
    public class GetListRequest : ApiRequest
    {
        public string SentEmailID { get; set; }
    }
}
