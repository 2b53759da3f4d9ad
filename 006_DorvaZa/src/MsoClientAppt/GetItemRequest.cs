/*
 * Names the item to fetch by its ItemID.
 */
namespace DorvaZa.MsoClientAppt
{
	public class GetItemRequest : ApiRequest
	{
		public string ItemID { get; set; }

        public GetItemRequest()
		{
		}
	}
}
