/*
 * Request that adds only an AccID string to ProcessRequestBase.
 */
namespace DorvaZa.MsoTask
{
	public partial class ProcessRemoveAccRequest : ProcessRequestBase
	{
		public string AccID { get; set; }
	}
}
