/*
 * Returns email marketing settings for a UserID, giving the user's Settings, the DefaultSettings
 * and an IsDefaultOnly flag.
 */
using System;
namespace DorvaZa.Options
{
	public partial class EmailMarketingGetResult: PermissionDeniedBase
	{
		public string UserID {get;set;}
		public Boolean IsDefaultOnly {get;set;}
		public EmailMarketingSettings Settings {get;set;}
		public EmailMarketingSettings DefaultSettings {get;set;}
		public EmailMarketingGetResult()
		{
		}
	}
}
