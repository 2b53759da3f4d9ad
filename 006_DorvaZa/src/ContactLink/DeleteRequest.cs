/*
 * Removes a contact link given only its RecordID.
 */
namespace DorvaZa.ContactLink
{
	public class DeleteRequest : ApiRequest
	{
		public string RecordID { get; set; } = "";
	} // DeleteRequest
}
