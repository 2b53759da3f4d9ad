/*
 * Names the item to delete by its ItemID.
 */
namespace DorvaZa.MsoClientAppt
{
	public class DeleteItemRequest : ApiRequest
	{
		public string ItemID { get; set; }

		public DeleteItemRequest()
		{
		}
	}
}
