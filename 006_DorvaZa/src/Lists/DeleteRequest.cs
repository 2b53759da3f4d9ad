/*
 * Names a list by ID and carries a TestForRightsOnly flag.
 */
namespace DorvaZa.Lists
{
	public class DeleteRequest : ApiRequest
	{
		public string ListID { get; set; }
		public bool TestForRightsOnly { get; set; }

		public DeleteRequest()
		{
		}
	}
}
