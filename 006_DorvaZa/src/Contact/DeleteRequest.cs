/*
 * ApiRequest payload whose only own property is an entry ID string.
 */
namespace DorvaZa.Contact
{
    public class DeleteRequest : ApiRequest
    {
        public string EntryID { get; set; }
    }
}
