/*
 * Sends one UserID's AddinSettings to be saved.
 */
namespace DorvaZa.Options
{
	public partial class AddinSaveRequest : ApiRequest
	{
		public string UserID {get;set;}
		public AddinSettings Settings {get;set;}
		public AddinSaveRequest()
		{
		}
	}
}
