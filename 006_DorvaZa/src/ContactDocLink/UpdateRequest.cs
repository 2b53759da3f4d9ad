/*
 * Changes only the Description of the link named by RecordID.
 */
namespace DorvaZa.ContactDocLink
{
	public class UpdateRequest : ApiRequest
	{
		public string RecordID { get; set; } = "";
		public string Description { get; set; } = "";
	} // UpdateRequest
}
