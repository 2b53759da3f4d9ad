/*
 * Sends one UserID's PBViewSettings to be saved.
 */
namespace DorvaZa.Options
{
	public partial class PBViewSaveRequest : ApiRequest
	{
		public string UserID {get;set;}
		public PBViewSettings Settings {get;set;}
		public PBViewSaveRequest()
		{
		}
	}
}
