/*
 * Reports an IsSaved flag, on top of PermissionDeniedBase.
 */
namespace DorvaZa.MsoClientContact
{
	public class UpdateStatusResult : PermissionDeniedBase
	{
		public bool IsSaved { get; set; }

		public UpdateStatusResult()
		{
		}
	}
}
