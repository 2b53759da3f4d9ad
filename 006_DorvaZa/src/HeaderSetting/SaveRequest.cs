/*
 * Sends a whole HeaderSettingItem, both its keys and its value, to be saved.
 */
namespace DorvaZa.HeaderSetting
{
	public class SaveRequest : ApiRequest
	{
		public HeaderSettingItem HeaderSetting { get; set; }

		public SaveRequest()
		{
		}
	}
}
