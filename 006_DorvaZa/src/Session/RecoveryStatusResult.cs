/*
 * Recovery response with IsEnabled and IsConfirmed flags.
 */
namespace DorvaZa.Session
{
	public class RecoveryStatusResult : PermissionDeniedBase
	{
		public bool IsEnabled { get; set; }
		public bool IsConfirmed { get; set; }
		public RecoveryStatusResult()
		{
		}
	}
}
