/*
 * Adds no members of its own; everything it carries comes from ApiRequest.
 */
namespace DorvaZa.MsoClientAppt
{
	public class GetAllRequest : ApiRequest
	{
		public GetAllRequest() { }
	}
}
