using System.Collections.Generic;

namespace DorvaZa.ContactImport
{
	/// <summary>
	/// A category to import, with nested subcategories.
	/// </summary>
	public class ImportCat
	{
		public ImportCat()
		{
			// this is a guard against null FieldName in C++, where FieldName becomes a blank C# string
			CatName = "";
		} // constructor
		public string CatName { get; set; }
		public List<ImportCat> SubCats { get; set; } = null!;   // field cannot be "" or we get a name exception in the webserver
	} // ImportCat
}
