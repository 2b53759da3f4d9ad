/*
 * Request that adds only an AccID string to ProcessRequestBase.
 */
namespace DorvaZa.MsoTask
{
	public partial class ProcessAckEditRequest : ProcessRequestBase
	{
		public string AccID { get; set; }
	}
}
