using System;

namespace DorvaZa.ContactImport
{
	/// <summary>
	/// An imported phone number; the constructor keeps the strings non-null.
	/// </summary>
	public class ImportPhone
	{
		public ImportPhone()
		{
			// this is a guard against null FieldName in C++, where FieldName becomes a blank C# string
			// and a null C++ string
			Type = "";
			Country = "";
			AreaCode = "";
			Number = "";
			Extension = "";
		} // constructor

		public string Type { get; set; }
		public string Country { get; set; }
		public string AreaCode { get; set; }
		public string Number { get; set; }
		public string Extension { get; set; }
	} // ImportPhone
}
