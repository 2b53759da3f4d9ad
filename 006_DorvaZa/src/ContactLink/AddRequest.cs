namespace DorvaZa.ContactLink
{
	/// <summary>
	/// Links two contacts; the side flag picks which ID comes first in the stored pair.
	/// </summary>
	public class AddRequest : ApiRequest
	{
		// this contact (contact of interest, eidc)
		public string EntryID { get; set; } = "";
		// linked contact (eida)
		public string LinkedEntryID { get; set; } = "";
		// if we have multiple links for the same contact EntryID, we need to
		// know if the interest is on the first or second ID
		public bool IsEntryIDFirst { get; set; } = false;
		public string Description { get; set; } = "";
	} // AddRequest
}
