/*
 * Save response that adds nothing to PermissionDeniedBase.
 */
namespace DorvaZa.Options
{
	public partial class SingleEmailSaveResult : PermissionDeniedBase
	{
		public SingleEmailSaveResult()
		{
		}
	}
}
