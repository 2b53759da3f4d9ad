/*
 * Deletes a notation given only its RecordID.
 */
namespace DorvaZa.ContactNotation
{
	public class DeleteRequest : ApiRequest
	{
		public string RecordID { get; set; } = "";
	} // DeleteRequest
}
