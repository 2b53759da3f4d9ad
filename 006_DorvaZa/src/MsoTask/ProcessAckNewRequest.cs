/*
 * Request that adds an AccID and an ItemID to ProcessRequestBase.
 */
namespace DorvaZa.MsoTask
{
	public partial class ProcessAckNewRequest : ProcessRequestBase
	{
		public string AccID { get; set; }
		public string ItemID { get; set; }
	}
}
