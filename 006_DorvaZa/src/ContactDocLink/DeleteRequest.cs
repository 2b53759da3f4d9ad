/*
 * Names the document link to delete by its RecordID alone.
 */
namespace DorvaZa.ContactDocLink
{
	public class DeleteRequest : ApiRequest
	{
		public string RecordID { get; set; } = "";
	} // DeleteRequest
}
