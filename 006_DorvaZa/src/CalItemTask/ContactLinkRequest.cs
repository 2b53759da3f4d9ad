/*
 * Request carrying a task ID, an entry ID and a delete flag.
 */
namespace DorvaZa.CalItemTask
{
    public class ContactLinkRequest : ApiRequest
    {
        public string TaskID { get; set; }
        public bool DoDelete { get; set; }
        public string EntryID { get; set; }
    }
}
