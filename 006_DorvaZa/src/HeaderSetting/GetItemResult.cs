/*
 * Returns the single HeaderSettingItem that was found.
 */
namespace DorvaZa.HeaderSetting
{
	public class GetItemResult : PermissionDeniedBase
	{
		public HeaderSettingItem HeaderSetting { get; set; }

		public GetItemResult()
		{
		}
	}
}
