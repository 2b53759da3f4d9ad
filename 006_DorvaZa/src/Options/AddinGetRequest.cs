/*
 * Asks for one UserID's add-in settings, optionally only the deprecated ones.
 */
using System;
namespace DorvaZa.Options
{
	public partial class AddinGetRequest : ApiRequest
	{
		public string UserID {get;set;}
		public Boolean GetDeprecatedOnly { get; set; }
		public AddinGetRequest()
		{
		}
	}
}
