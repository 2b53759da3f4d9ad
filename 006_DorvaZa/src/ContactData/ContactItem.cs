namespace DorvaZa.ContactData
{
    /// <summary>
    /// One contact's data; the flags report why the contact could not be returned.
    /// </summary>
    public class ContactItem
    {
        public bool ContactAccessDenied { get; set; }
        public bool ContactNotFound { get; set; }
        public bool IsDeleted { get; set; }
        public string EntryID { get; set; }

        // a contact list may contain any combination of entryids, depending on the data for each contact
        // any value may be an empty string
        public System.Collections.Generic.List<string> Values { get; set; }
    }
}
