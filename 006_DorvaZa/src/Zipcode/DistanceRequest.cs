namespace DorvaZa.Zipcode
{
    /// <summary>
    /// Zipcode radius search; the exclude flags filter out zipcode types from the result.
    /// </summary>
    public class DistanceRequest : ApiRequest
    {
        public string Zipcode { get; set; }
        /// <summary>
        /// Radius around Zipcode; units are not given here.
        /// </summary>
        public decimal Distance { get; set; }

        // Computed or Measured
        public int DistanceType { get; set; }

        // Exclude records of the specified type.
        // If all are true, no records are returned.
        public bool ExcludeTypeStandard { get; set; }
        public bool ExcludeTypeMilitary { get; set; }
        public bool ExcludeTypeUnique { get; set; }
        public bool ExcludeTypePOBoxOnly { get; set; }
    }
}
