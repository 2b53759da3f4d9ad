namespace DorvaZa.Contact
{
	/// <summary>
	/// Each Get flag selects one section of EditGetResult; all flags start false.
	/// </summary>
	public class EditGetRequest : ApiRequest
	{
		// initialize for json deserializer
		public bool LockRequest { get; set; } = false;
		public string EntryID { get; set; } = "";
		// category info is returned unless all categories are unticked
		public bool GetDetails { get; set; } = false;
		public bool GetAddress { get; set; } = false;
		public bool GetPhone { get; set; } = false;
		public bool GetEmail { get; set; } = false;
		public bool GetWeb { get; set; } = false;
		public bool GetNotes { get; set; } = false;
		public bool GetMyNotes { get; set; } = false;
		public bool GetCustoms { get; set; } = false;
		public bool GetCatLinks { get; set; } = false;
	} // EditGetRequest
}
