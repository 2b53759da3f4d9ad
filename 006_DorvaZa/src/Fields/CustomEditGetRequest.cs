namespace DorvaZa.Fields
{
    /// <summary>
    /// Loads one custom field; each Include or Get flag adds optional data.
    /// </summary>
    public class CustomEditGetRequest : ApiRequest
    {
        public string FieldID { get; set; }

        // This returns a list of dropdown values and descriptions/sort orders.
        public bool IncludeDropdowns { get; set; }

        // For list with acccessList results: User names we have access to.
        public bool IncludeAccessUsers { get; set; }

        // For list with acccessList results: Names we can add to the access users list.
        public bool IncludeAllUsers { get; set; }

        // Only used in Admin.aspx, it binds for user names later.
        public bool GetEditUserName { get; set; }
        public bool GetCreateUserName { get; set; }
        public bool GetInactiveUserName { get; set; }
    }
}
