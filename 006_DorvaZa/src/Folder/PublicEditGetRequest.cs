namespace DorvaZa.Folder
{
    /// <summary>
    /// Requests a public folder for editing, or a blank one when creating.
    /// </summary>
    public class PublicEditGetRequest : ApiRequest
    {
        public string FolderID { get; set; } = string.Empty; // if Empty, it will be a New Public Folder
    }
}
