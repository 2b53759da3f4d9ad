namespace DorvaZa.Contact
{
	/// <summary>
	/// Outcome of an address change, with permission-denied state inherited from the base.
	/// </summary>
	public class ChangeAddressResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		// if address not changed because of invalid address ID, lock ID, wrong
		// contact ID or some other error, IsChanged is false
		public bool IsChanged { get; set; } = false;
	} // ChangeAddressResult
}
