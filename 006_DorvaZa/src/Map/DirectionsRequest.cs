/*
 * Carries the two MapAddress values to route between.
 */
namespace DorvaZa.Map
{
	public class DirectionsRequest : ApiRequest
	{
		public MapAddress AddressA { get; set; }
		public MapAddress AddressB { get; set; }

		public DirectionsRequest()
		{
		}
	}
}
