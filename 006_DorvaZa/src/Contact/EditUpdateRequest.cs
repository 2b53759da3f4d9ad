/*
 * Request to save edits to one contact, found by EntryID, with a LockID and an Unlock flag for the
 * edit lock. Each section (access, name, address, phone, email, web, custom, category links,
 * notes, my notes) has a bool Update flag beside its data. The ordered sections split their
 * changes into edited, new and deleted lists. UpdateEditDate and UpdateReferBy are flags that have
 * no data field of their own.
 */
using System.Collections.Generic;

namespace DorvaZa.Contact
{
	public class EditUpdateRequest : ApiRequest
	{
		// initialize for json deserializer
		public string EntryID { get; set; } = "";
		public bool Unlock { get; set; } = false;
		public string LockID { get; set; } = "";

		public bool UpdateEditDate { get; set; } = false;

		public bool UpdateAccess { get; set; } = false;
		/// <summary>
		/// Like the other section objects and all the lists here, Access starts null despite its
		/// type, so it has no value unless a sender assigns one.
		/// </summary>
		public AccessItem Access { get; set; } = null!;

		public bool UpdateName { get; set; } = false;
		public bool UpdateReferBy { get; set; } = false;
		public NameItem Name { get; set; } = null!;

		public bool UpdateAddress { get; set; } = false;
		public List<AddressItem> AddressesEdited { get; set; } = null!;
		public List<AddressItem> AddressesNew { get; set; } = null!;
		public List<AddressItem> AddressesDeleted { get; set; } = null!;

		public bool UpdatePhone { get; set; } = false;
		public List<PhoneItem> PhonesEdited { get; set; } = null!;
		public List<PhoneItem> PhonesNew { get; set; } = null!;
		public List<PhoneItem> PhonesDeleted { get; set; } = null!;

		public bool UpdateEmail { get; set; } = false;
		public List<EmailItem> EmailsEdited { get; set; } = null!;
		public List<EmailItem> EmailsNew { get; set; } = null!;
		public List<EmailItem> EmailsDeleted { get; set; } = null!;

		public bool UpdateWeb { get; set; } = false;
		public List<WebItem> WebsEdited { get; set; } = null!;
		public List<WebItem> WebsNew { get; set; } = null!;
		public List<WebItem> WebsDeleted { get; set; } = null!;
		 	
		public bool UpdateCustom { get; set; } = false;
		// we need to figure out which customs are added and/or edited
		public List<CustomItem> CustomsEdited { get; set; } = null!;
		public List<CustomItem> CustomsNew { get; set; } = null!;
		public List<CustomItem> CustomsDeleted { get; set; } = null!;
		
		public bool UpdateCatLink { get; set; } = false;
		/// <summary>
		/// Category links are sent as ID strings to remove and to add, not as CatLinkItem objects.
		/// </summary>
		public List<string> CatLinksRemove { get; set; } =null!;
		public List<string> CatLinksAdd { get; set; } =null!;
		
		public bool UpdateNotes { get; set; } = false;
		/// <summary>
		/// Notes and MyNotes start as empty strings rather than null, unlike the lists above.
		/// </summary>
		public string Notes { get; set; } = "";

		public bool UpdateMyNotes { get; set; } = false;
		public string MyNotes { get; set; } = "";
	} // EditUpdateRequest
}
