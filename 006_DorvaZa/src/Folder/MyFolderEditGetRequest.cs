namespace DorvaZa.Folder
{
    /// <summary>
    /// Requests a personal folder for editing, or a blank one when creating.
    /// </summary>
    public class MyFolderEditGetRequest : ApiRequest
    {
        public string FolderID { get; set; } = string.Empty; // if Empty, it will be a New My Folder
    }
}
