/*
 * Holds one string value stored under three string keys: user ID, topic and item key.
 */
namespace DorvaZa.HeaderSetting
{
	public class HeaderSettingItem
	{
		public string UserID { get; set; }
		public string Topic { get; set; }
		public string ItemKey { get; set; }
		public string ItemValue { get; set; }

		public HeaderSettingItem()
		{
		}
	}
}
