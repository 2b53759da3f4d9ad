/*
 * Names one setting to delete by user ID, topic and item key.
 */
namespace DorvaZa.HeaderSetting
{
	public class DeleteRequest : ApiRequest
	{
		public string UserID { get; set; }
		public string Topic { get; set; }
		public string ItemKey { get; set; }

		public DeleteRequest()
		{
		}
	}
}
