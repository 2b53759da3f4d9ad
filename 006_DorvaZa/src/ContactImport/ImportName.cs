using System;

namespace DorvaZa.ContactImport
{
	/// <summary>
	/// An imported name block; the constructor keeps the strings non-null.
	/// </summary>
	public class ImportName
	{
		public ImportName()
		{
			// this is a guard against null FieldName in C++, where FieldName becomes a blank C# string
			// and a null C++ string
			Title = "";
			First = "";
			Middle = "";
			Last = "";
			Post = "";
			Nickname = "";
			Company = "";
		} // constructor

		public string Title { get; set; }
		public string First { get; set; }
		public string Middle { get; set; }
		public string Last { get; set; }
		public string Post { get; set; }
		public string Nickname { get; set; }
		public string Company { get; set; }
		public bool IsCompanyLink { get; set; }
	} // ImportName
}
