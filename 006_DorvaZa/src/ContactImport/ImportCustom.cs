namespace DorvaZa.ContactImport
{
	/// <summary>
	/// A raw custom value to import, keyed by CustomID.
	/// </summary>
	public class ImportCustom
	{
		public ImportCustom()
		{
			// this is a guard against null FieldName in C++, where FieldName becomes a blank C# string
			// and a null C++ string
			CustomID = "";
			RawValue = "";
		} // constructor

		public string CustomID { get; set; }
		public string RawValue { get; set; }
	} // ImportCustom
}
