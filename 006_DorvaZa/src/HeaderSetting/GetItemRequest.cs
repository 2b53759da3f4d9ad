/*
 * Looks up one setting by its user ID, topic and item key.
 */
namespace DorvaZa.HeaderSetting
{
	public class GetItemRequest : ApiRequest
	{
		public string UserID { get; set; }
		public string Topic { get; set; }
		public string ItemKey { get; set; }

		public GetItemRequest()
		{
		}
	}
}
