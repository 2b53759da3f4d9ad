namespace DorvaZa.Fields
{
    /// <summary>
    /// Loads one built-in field for editing.
    /// </summary>
    public class StandardEditGetRequest : ApiRequest
    {
        public string FieldID { get; set; }
        public bool IncludeDropdowns { get; set; }

        // Only used in Admin.aspx, it binds for user names later.
        public bool GetEditUserName { get; set; }
    }
}
