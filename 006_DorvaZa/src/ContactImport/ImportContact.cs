using System.Collections.Generic;

namespace DorvaZa.ContactImport
{
	/// <summary>
	/// One contact to import; only the note strings are made non-null by the constructor.
	/// </summary>
	public class ImportContact
	{
		public ImportContact()
		{
			// this is a guard against null FieldName in C++, where FieldName becomes a blank C# string
			// and a null C++ string
			Notes = "";
			MyNotes = "";
		} // constructor

		/// <summary>
		/// Name and the lists start null and must be filled in before sending.
		/// </summary>
		public ImportName Name { get; set; } = null!;
		public List<ImportAddress> Addresses { get; set; } = null!;
		public List<ImportPhone> Phones { get; set; } = null!;
		public List<ImportEmail> Emails { get; set; } = null!;
		public List<ImportWeb> Webs { get; set; } = null!;
		public string Notes { get; set; }
		public string MyNotes { get; set; }
		public List<ImportCat> Cats { get; set; } = null!;
		public List<ImportCustom> Customs { get; set; } = null!;
	} // ImportContact
}
