/*
 * Save response that adds nothing to PermissionDeniedBase.
 */
namespace DorvaZa.Options
{
	public partial class AddinSaveResult : PermissionDeniedBase
	{
		public AddinSaveResult()
		{
		}
	}
}
