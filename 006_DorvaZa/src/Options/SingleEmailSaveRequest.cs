/*
 * Sends one UserID's SingleEmailSettings to be saved.
 */
namespace DorvaZa.Options
{
	public partial class SingleEmailSaveRequest : ApiRequest
	{
		public string UserID {get;set;}
		public SingleEmailSettings Settings {get;set;}
		public SingleEmailSaveRequest()
		{
		}
	}
}
