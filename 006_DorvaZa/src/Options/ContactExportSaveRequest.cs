/*
 * Sends one UserID's ContactExportSettings to be saved.
 */
namespace DorvaZa.Options
{
	public partial class ContactExportSaveRequest : ApiRequest
	{
		public string UserID {get;set;}
		public ContactExportSettings Settings {get;set;}
		public ContactExportSaveRequest()
		{
		}
	}
}
