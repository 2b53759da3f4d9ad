/*
 * Sets a new numeric client status for one item.
 */
namespace DorvaZa.MsoClientAppt
{
	public class UpdateStatusRequest : ApiRequest
	{
		public string ItemID { get; set; }
		public int ClientStatus { get; set; }

		public UpdateStatusRequest()
		{
		}
	}
}
