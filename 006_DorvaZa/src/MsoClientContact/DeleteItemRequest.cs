/*
 * Names the contact item to delete by its ItemID.
 */
namespace DorvaZa.MsoClientContact
{
	public class DeleteItemRequest : ApiRequest
	{
		public string ItemID { get; set; }

		public DeleteItemRequest()
		{
		}
	}
}
