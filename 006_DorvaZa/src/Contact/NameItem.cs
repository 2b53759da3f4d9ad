/*
 * A plain data holder for a contact's name block; every string starts empty rather than null, and
 * IsCompanyLink starts false.
 */
namespace DorvaZa.Contact
{
	/// <summary>
	/// The name block of a contact.
	/// </summary>
	public class NameItem
	{
		public string Title { get; set; } = "";
		public string First { get; set; } = "";
		public string Middle { get; set; } = "";
		public string Last { get; set; } = "";
		public string Post { get; set; } = "";
		public string Nickname { get; set; } = "";
		public string Company { get; set; } = "";
		public bool IsCompanyLink { get; set; } = false;
		public string ReferBy { get; set; } = "";
	} // NameItem
}
