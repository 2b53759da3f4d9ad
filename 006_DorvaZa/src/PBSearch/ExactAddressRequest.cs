/*
 * Describes an exact address search as eleven flag-and-value pairs over the same fields as
 * AddressItem. None has an initializer, so unset strings are null, unlike AddressItem's empty
 * defaults.
 */
namespace DorvaZa.PBSearch
{
	public partial class ExactAddressRequest : ApiRequest
	{
        /// <summary>
        /// Each Use flag decides whether the value that follows it takes part in the match.
        /// </summary>
        public bool UseType { get; set; }
        public string Type { get; set; }
        public bool UseCompany { get; set; }
        public string Company { get; set; }
        public bool UseDept { get; set; }
        public string Dept { get; set; }
        public bool UsePosition { get; set; }
        public string Position { get; set; }
        public bool UseStreetA { get; set; }
        public string StreetA { get; set; }
        public bool UseStreetB { get; set; }
        public string StreetB { get; set; }
        public bool UseCity { get; set; }
        public string City { get; set; }
        public bool UseState { get; set; }
        public string State { get; set; }
        public bool UseZip { get; set; }
        public string Zip { get; set; }
        /// <summary>
        /// Country comes before County here, the reverse of AddressItem's order.
        /// </summary>
        public bool UseCountry { get; set; }
        public string Country { get; set; }
        public bool UseCounty { get; set; }
        public string County { get; set; }
	}
}
