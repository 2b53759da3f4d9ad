/*
 * Adds no members of its own; everything it carries comes from ApiRequest.
 */
namespace DorvaZa.FieldList
{
	public class CustomViewListRequest : ApiRequest
	{
		public CustomViewListRequest()
		{
		}
	}
}
