/*
 * Save response that adds nothing to PermissionDeniedBase.
 */
namespace DorvaZa.Options
{
	public partial class ContactExportSaveResult : PermissionDeniedBase
	{
		public ContactExportSaveResult()
		{
		}
	}
}
