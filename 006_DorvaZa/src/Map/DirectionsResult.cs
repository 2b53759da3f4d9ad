/*
 * Returns two URL strings, one for each direction between the two addresses.
 */
namespace DorvaZa.Map
{
	public class DirectionsResult : PermissionDeniedBase
	{
		public string FromAtoBUrl { get; set; }
		public string FromBtoAUrl { get; set; }

		public DirectionsResult()
		{
		}
	}
}
