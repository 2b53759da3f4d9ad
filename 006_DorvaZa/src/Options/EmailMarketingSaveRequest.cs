/*
 * Sends one UserID's EmailMarketingSettings to be saved.
 */
namespace DorvaZa.Options
{
	public partial class EmailMarketingSaveRequest : ApiRequest
	{
		public string UserID { get; set; }
		public EmailMarketingSettings Settings { get; set; }

	}
}
