/*
 * Asks for one UserID's contact export settings, or the defaults only.
 */
namespace DorvaZa.Options
{
	public partial class ContactExportGetRequest : ApiRequest
	{
		public string UserID {get;set;}
		public bool GetDefaultOnly { get; set; }
		public ContactExportGetRequest()
		{
		}
	}
}
