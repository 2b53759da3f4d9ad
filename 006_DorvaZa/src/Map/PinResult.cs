/*
 * Returns three URL strings for one address, at street, city and zip level.
 */
namespace DorvaZa.Map
{
	public class PinResult : PermissionDeniedBase
	{
		public string StreetUrl { get; set; }
		public string CityUrl { get; set; }
		public string ZipUrl { get; set; }

		public PinResult()
		{
		}
	}
}
