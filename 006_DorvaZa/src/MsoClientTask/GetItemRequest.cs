/*
 * Names the item to fetch by its ItemID.
 */
namespace DorvaZa.MsoClientTask
{
	public class GetItemRequest : ApiRequest
	{
		public string ItemID { get; set; }

		public GetItemRequest()
		{
		}
	}
}
