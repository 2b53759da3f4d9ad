/*
 * Describes a contact export. It holds a file format, a Header flag, one bool for each named name,
 * address and notes field, and int counts for the repeated address, phone, email, web and category
 * entries. ContactExportGetResult and ContactExportSaveRequest carry it.
 */
namespace DorvaZa.Options
{
	public partial class ContactExportSettings
	{
        /// <summary>
        /// The values take the default numbering 0, 1 and 2 in declaration order, so a FileFormat
        /// that was never set reads as AccText; reordering the members changes their numbers.
        /// </summary>
        public enum FileFormat_Enum
        {
            AccText,
            Tab,
            CSV
        }
		public FileFormat_Enum FileFormat { get; set; }
		public bool Header { get; set; }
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
		/// <summary>
		/// These counts are plain ints beside the bool switches; unset, they read as zero, and this
		/// class enforces no range on them.
		/// </summary>
		public int AddressCount { get; set; }
		public int PhoneCount { get; set; }
		public int EmailCount { get; set; }
		public int WebCount { get; set; }
		public int CategoryCount { get; set; }
	}
}
