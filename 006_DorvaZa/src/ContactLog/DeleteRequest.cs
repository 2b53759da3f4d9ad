/*
 * Deletes a log entry given only its RecordID.
 */
namespace DorvaZa.ContactLog
{
	public class DeleteRequest : ApiRequest
	{
		public string RecordID { get; set; } = "";
	} // DeleteRequest
}
