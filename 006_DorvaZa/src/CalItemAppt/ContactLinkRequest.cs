/*
 * Request carrying an appointment ID, an entry ID and a delete flag.
 */
namespace DorvaZa.CalItemAppt
{
    public class ContactLinkRequest : ApiRequest
    {
        public string ApptID { get; set; }
        public bool DoDelete { get; set; }
        public string EntryID { get; set; }
    }
}
