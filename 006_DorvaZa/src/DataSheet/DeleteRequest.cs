/*
 * ApiRequest payload carrying a single RecordID.
 */
namespace DorvaZa.DataSheet
{
    public class DeleteRequest : ApiRequest
    {
        public string RecordID { get; set; }
    }
}
