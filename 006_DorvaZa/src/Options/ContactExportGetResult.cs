/*
 * Returns contact export settings for a UserID, giving both the user's Settings and the
 * DefaultSettings, with an IsDefaultOnly flag.
 */
namespace DorvaZa.Options
{
	public partial class ContactExportGetResult: PermissionDeniedBase
	{
		public string UserID {get;set;}
		public bool IsDefaultOnly {get;set;}
		public ContactExportSettings Settings {get;set;}
		public ContactExportSettings DefaultSettings {get;set;}
		public ContactExportGetResult()
		{
		}
	}
}
