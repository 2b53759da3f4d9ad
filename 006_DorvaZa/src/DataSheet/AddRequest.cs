/*
 * ApiRequest payload with entry, user and field IDs plus a DataValue string.
 */
namespace DorvaZa.DataSheet
{
    public class AddRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public string UserID { get; set; }
        public string FieldID { get; set; }
        public string DataValue { get; set; }
    }
}
