/*
 * ApiRequest payload identifying one record by its entry ID and record ID.
 */
namespace DorvaZa.Contact
{
    public class DeleteAddressRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public string RecordID { get; set; }
    }
}
