/*
 * Reports an IsSaved flag, on top of PermissionDeniedBase.
 */
namespace DorvaZa.HeaderSetting
{
	public class SaveResult : PermissionDeniedBase
	{
		public bool IsSaved { get; set; }

		public SaveResult()
		{
		}
	}
}
