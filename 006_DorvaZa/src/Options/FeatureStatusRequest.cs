/*
 * Request with no fields of its own beyond ApiRequest.
 */
namespace DorvaZa.Options
{
	public partial class FeatureStatusRequest : ApiRequest
	{
		public FeatureStatusRequest()
		{
		}
	}
}
