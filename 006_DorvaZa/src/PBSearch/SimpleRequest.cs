namespace DorvaZa.PBSearch
{
	public partial class SimpleRequest : ApiRequest
	{
        public int MaxCount { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string Company { get; set; }
        /// <summary>
        /// When true, only contacts of the caller's own phone book are searched.
        /// </summary>
        public bool MyPhoneBook { get; set; }
	}
}
