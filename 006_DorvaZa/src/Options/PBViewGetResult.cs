/*
 * Returns phone book view settings for a UserID, giving Settings, DefaultSettings and an
 * IsDefaultOnly flag.
 */
using System;
namespace DorvaZa.Options
{
	public partial class PBViewGetResult : PermissionDeniedBase
	{
		public string UserID {get;set;}
		public Boolean IsDefaultOnly {get;set;}
		public PBViewSettings Settings {get;set;}
		public PBViewSettings DefaultSettings {get;set;}
	}
}
