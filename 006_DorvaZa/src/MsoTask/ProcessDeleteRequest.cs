/*
 * Request that adds only an ItemID string to ProcessRequestBase.
 */
namespace DorvaZa.MsoTask
{
	public partial class ProcessDeleteRequest : ProcessRequestBase
	{
		public string ItemID { get; set; }
	}
}
