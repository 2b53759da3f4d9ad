namespace DorvaZa.PBSearch
{
    /// <summary>
    /// One contact found by a search: its ID and the name fields shown in result lists.
    /// </summary>
    public partial class ContactItem
    {
        public string EntryID { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string Company { get; set; }
    }
}
