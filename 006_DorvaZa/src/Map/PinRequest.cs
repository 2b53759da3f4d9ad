/*
 * Carries the single MapAddress to pin.
 */
namespace DorvaZa.Map
{
	public class PinRequest : ApiRequest
	{
		public MapAddress Address { get; set; }

		public PinRequest()
		{
		}
	}
}
