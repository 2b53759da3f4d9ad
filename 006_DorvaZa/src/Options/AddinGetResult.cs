/*
 * Returns add-in settings for a UserID as two AddinSettings objects, Settings and Deprecated, with
 * an IsDeprecatedOnly flag.
 */
using System;
namespace DorvaZa.Options
{
	public partial class AddinGetResult: PermissionDeniedBase
	{
		public string UserID {get;set;}
		public Boolean IsDeprecatedOnly {get;set;}
		public AddinSettings Settings {get;set;}
		public AddinSettings Deprecated {get;set;}
		public AddinGetResult()
		{
		}
	}
}
