namespace DorvaZa.PBSearch
{
	public partial class ExactPhoneRequest : ApiRequest
	{
        /// <summary>
        /// Each Use flag decides whether the value that follows it takes part in the match.
        /// </summary>
        public bool UseType { get; set; }
        public string Type { get; set; }
        public bool UseCountry { get; set; }
        public string Country { get; set; }
        public bool UseAreaCode { get; set; }
        public string AreaCode { get; set; }
        public bool UseNumber { get; set; }
        public string Number { get; set; }
        public bool UseExtension { get; set; }
        public string Extension { get; set; }
	}
}
