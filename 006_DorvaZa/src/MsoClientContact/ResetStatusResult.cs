/*
 * Adds no members of its own beyond those of PermissionDeniedBase.
 */
namespace DorvaZa.MsoClientContact
{
	public class ResetStatusResult : PermissionDeniedBase
	{
		public ResetStatusResult() { }
	}
}
