using System;

namespace DorvaZa.ContactImport
{
	/// <summary>
	/// An imported email address; the constructor keeps both strings non-null.
	/// </summary>
	public class ImportEmail
	{
		public ImportEmail()
		{
			// this is a guard against null FieldName in C++, where FieldName becomes a blank C# string
			// and a null C++ string
			Type = "";
			Address = "";
		} // constructor

		public string Type { get; set; }
		public string Address { get; set; }
	} // ImportEmail
}
