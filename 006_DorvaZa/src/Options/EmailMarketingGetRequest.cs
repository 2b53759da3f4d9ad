/*
 * Asks for one UserID's email marketing settings, or the defaults only.
 */
using System;
namespace DorvaZa.Options
{
	public partial class EmailMarketingGetRequest : ApiRequest
	{
		public string UserID {get;set;}
		public Boolean GetDefaultOnly { get; set; }
		public EmailMarketingGetRequest()
		{
		}
	}
}
