/*
 * Adds no members of its own beyond those of PermissionDeniedBase.
 */
namespace DorvaZa.MsoClientTask
{
	public class ResetStatusResult : PermissionDeniedBase
	{
		public ResetStatusResult() { }
	}
}
