/*
 * ApiRequest payload naming an entry and a NewOwnerUid string.
 */
namespace DorvaZa.Contact
{
    public class SetOwnerRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public string NewOwnerUid { get; set; }
    }
}
