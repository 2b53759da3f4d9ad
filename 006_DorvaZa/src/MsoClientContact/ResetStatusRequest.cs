/*
 * Adds no members of its own; everything it carries comes from ApiRequest.
 */
namespace DorvaZa.MsoClientContact
{
	public class ResetStatusRequest : ApiRequest
	{
		public ResetStatusRequest() { }
	}
}
