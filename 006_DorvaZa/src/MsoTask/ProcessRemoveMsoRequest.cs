/*
 * Request that adds only an ItemID string to ProcessRequestBase.
 */
namespace DorvaZa.MsoTask
{
	public partial class ProcessRemoveMsoRequest : ProcessRequestBase
	{
		public string ItemID { get; set; }
	}
}
