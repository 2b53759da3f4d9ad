/*
 * Adds no members of its own beyond those of PermissionDeniedBase.
 */
namespace DorvaZa.MsoClientAppt
{
	public class ResetStatusResult : PermissionDeniedBase
	{
		public ResetStatusResult() { }
	}
}
