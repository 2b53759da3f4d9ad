namespace DorvaZa.Zipcode
{
    /// <summary>
    /// Zipcode lookup by city or by leading digits; which text fields apply depends on SearchBy.
    /// </summary>
    public class SearchRequest : ApiRequest
    {
        // (ZipcodeSearchMethod_ByCity, ZipcodeSearchMethod_ByStart)
        public int SearchBy { get; set; }

        // (ZipcodeStatus_Active, ZipcodeStatus_Inactive, ZipcodeStatus_Both)
        public int SearchStatus { get; set; }

        /// <summary>
        /// City and State are used for a city search; Zipcode holds the leading digits for a prefix
        /// search.
        /// </summary>
        public string City { get; set; }
        public string State { get; set; }
        public string Zipcode { get; set; }

        // Exclude records of the specified type.
        // If all are true, no records are returned.
        public bool ExcludeTypeStandard { get; set; }
        public bool ExcludeTypeMilitary { get; set; }
        public bool ExcludeTypeUnique { get; set; }
        public bool ExcludeTypePOBoxOnly { get; set; }
    }
}
