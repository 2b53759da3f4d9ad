namespace DorvaZa.Contact
{
    /// <summary>
    /// Moves a contact's email addresses from one domain to another.
    /// </summary>
    public class ChangeEmailRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public string FromDomain { get; set; }
        public string ToDomain { get; set; }
    }
}
