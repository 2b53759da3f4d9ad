/*
 * Request with no fields of its own beyond ApiRequest.
 */
namespace DorvaZa.Options
{
	public partial class DesktopMailToRequest : ApiRequest
	{
		public DesktopMailToRequest()
		{
		}
	}
}
