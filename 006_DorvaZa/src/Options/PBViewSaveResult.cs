/*
 * Save response that adds nothing to PermissionDeniedBase.
 */
namespace DorvaZa.Options
{
	public partial class PBViewSaveResult : PermissionDeniedBase
	{
		public PBViewSaveResult()
		{
		}
	}
}
