/*
 * ApiRequest payload naming a RecordID with a DataValue string.
 */
namespace DorvaZa.DataSheet
{
    public class UpdateRequest : ApiRequest
    {
        public string RecordID { get; set; }
        public string DataValue { get; set; }
    }
}
