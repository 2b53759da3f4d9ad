/*
 * Abstract base that gives list entries a RecordID and an Order that defaults to 0.
 */
namespace DorvaZa.Contact
{
	public abstract class OrderedItemBase
	{
		public string RecordID { get; set; } = "";
		public int Order { get; set; } = 0;
	} // OrderedItemBase
}
