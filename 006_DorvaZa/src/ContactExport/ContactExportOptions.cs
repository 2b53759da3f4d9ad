/*
 * Export option set shared by GetHeaderRequest and DoExportRequest, so a header and an exported
 * row can be built from the same choices. Its bools select name parts, address parts and public or
 * private notes, and they default to false without explicit initializers. Five integer counts
 * cover addresses, phones, emails, webs and categories, each starting at 0.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactExport
{
	public class ContactExportOptions
	{
		public bool EntryID { get; set; }
		public bool NameTitle { get; set; }
		public bool NameFirst { get; set; }
		public bool NameMiddle { get; set; }
		public bool NameLast { get; set; }
		public bool NamePost { get; set; }
		public bool NameNick { get; set; }
		public bool NameCompany { get; set; }
		public bool NameFirstLast { get; set; }
		public bool NameLastFirst { get; set; }
		public bool NameFull { get; set; }
		public bool AddressType { get; set; }
		public bool AddressPosition { get; set; }
		public bool AddressCompany { get; set; }
		public bool AddressDept { get; set; }
		public bool AddressStreetA { get; set; }
		public bool AddressStreetB { get; set; }
		public bool AddressStreetAB { get; set; }
		public bool AddressCSZ { get; set; }
		public bool AddressCity { get; set; }
		public bool AddressState { get; set; }
		public bool AddressZip { get; set; }
		public bool AddressCountry { get; set; }
		public bool AddressCounty { get; set; }
		public bool AddressConvertStateTo2Letters { get; set; }
		public bool PublicNotes { get; set; }
		public bool PrivateNotes { get; set; }
		public int AddressCount { get; set; } = 0;
		public int PhoneCount { get; set; } = 0;
		public int EmailCount { get; set; } = 0;
		public int WebCount { get; set; } = 0;
		public int CategoryCount { get; set; } = 0;
		/// <summary>
		/// CustomFieldIDs starts null, unlike the bools and counts, so an options object built
		/// without it has no custom-field list at all.
		/// </summary>
		public List<string> CustomFieldIDs { get; set; }=null!;
	} // ContactExportOptions
}
