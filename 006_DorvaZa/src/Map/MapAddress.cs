/*
 * Holds a postal address as five plain strings, with no checks on their contents.
 */
namespace DorvaZa.Map
{
	public class MapAddress
	{
		public string Street { get; set; }
		public string City { get; set; }
		public string State { get; set; }
		public string Zip { get; set; }
		public string Country { get; set; }

		public MapAddress()
		{
		}
	}
}
