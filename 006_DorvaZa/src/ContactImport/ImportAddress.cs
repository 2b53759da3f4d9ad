using System;

namespace DorvaZa.ContactImport
{
	/// <summary>
	/// An imported address; the constructor keeps the strings non-null.
	/// </summary>
	public class ImportAddress
	{
		public ImportAddress()
		{
			// this is a guard against null FieldName in C++, where FieldName becomes a blank C# string
			// and a null C++ string
			Type = "";
			Company = "";
			Dept = "";
			Position = "";
			StreetA = "";
			StreetB = "";
			City = "";
			State = "";
			Zip = "";
			County = "";
			Country = "";
		} // constructor

		public string Type { get; set; }
		public string Company { get; set; }
		public string Dept { get; set; }
		public string Position { get; set; }
		public string StreetA { get; set; }
		public string StreetB { get; set; }
		public string City { get; set; }
		public string State { get; set; }
		public string Zip { get; set; }
		public string County { get; set; }
		public string Country { get; set; }
	} // ImportAddress
}
