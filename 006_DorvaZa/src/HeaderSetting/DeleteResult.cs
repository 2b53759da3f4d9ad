/*
 * Reports an IsDeleted flag, on top of PermissionDeniedBase.
 */
namespace DorvaZa.HeaderSetting
{
	public class DeleteResult : PermissionDeniedBase
	{
		public bool IsDeleted { get; set; }

		public DeleteResult()
		{
		}
	}
}
