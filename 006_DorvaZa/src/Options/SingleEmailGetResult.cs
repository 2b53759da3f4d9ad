/*
 * Returns single email settings for a UserID, giving Settings, DefaultSettings and an
 * IsDefaultOnly flag.
 */
using System;
namespace DorvaZa.Options
{
	public partial class SingleEmailGetResult: PermissionDeniedBase
	{
		public string UserID {get;set;}
		public Boolean IsDefaultOnly {get;set;}
		public SingleEmailSettings Settings {get;set;}
		public SingleEmailSettings DefaultSettings {get;set;}
		public SingleEmailGetResult()
		{
		}
	}
}
