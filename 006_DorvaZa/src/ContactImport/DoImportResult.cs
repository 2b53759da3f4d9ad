namespace DorvaZa.ContactImport
{
	/// <summary>
	/// Outcome of importing one contact, including how a duplicate was handled.
	/// </summary>
	public class DoImportResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public bool NewContactSaved { get; set; } = false;
		/// <summary>
		/// The DupContact flags only mean something once DupContactCheckDone is true.
		/// </summary>
		public bool DupContactCheckDone { get; set; } = false;
		public bool DupContactFound { get; set; } = false;
		public bool DupContactInImportFolder { get; set; } = false;
		public bool DupContactEdited { get; set; } = false;
		// if new contact has categories, whether to split the categories between multiple contacts is
		// checked in the export settings. the category process and settings are different because in
		// the existing contact the categories are linked together, in the new one they can be split
		// into multiple contacts
		public bool DupContactCatsMerged { get; set; } = false;
		public int CreatedCategoryCount { get; set; } = 0;
	} // DoImportResult
}
