namespace DorvaZa.ContactImport
{
	/// <summary>
	/// Imports one contact; the flags choose how duplicates are detected and merged.
	/// </summary>
	public class DoImportRequest : ApiRequest
	{
		public bool IsDupCheckEmailEnabled { get; set; } = false;
		// assume we dupe check if first and last name match
		public bool DupCheckFirstLast { get; set; } = false;
		// merge address if we can
		public bool DupMergeAddress { get; set; } = false;
		// merge phone if we can
		public bool DupMergePhone { get; set; } = false;
		// merge category if we can
		public bool DupMergeCategory { get; set; } = false;
		// if duplicate is in folder that we arr currently importing into
		public string ImportFolderID { get; set; } = "";
		// currently redundant, 0 causes a Name exception
		public ImportContact Contact { get; set; } = null!;
	} // DoImportRequest
}
