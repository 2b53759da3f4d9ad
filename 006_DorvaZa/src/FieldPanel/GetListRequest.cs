/*
 * Adds no members of its own; everything it carries comes from ApiRequest.
 */
namespace DorvaZa.FieldPanel
{
	public class GetListRequest : ApiRequest
	{
		public GetListRequest()
		{
		}
	}
}
