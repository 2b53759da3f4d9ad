/*
 * Reports an IsSaved flag, on top of PermissionDeniedBase.
 */
namespace DorvaZa.MsoClientTask
{
	public class UpdateStatusResult : PermissionDeniedBase
	{
		public bool IsSaved { get; set; }

		public UpdateStatusResult()
		{
		}
	}
}
