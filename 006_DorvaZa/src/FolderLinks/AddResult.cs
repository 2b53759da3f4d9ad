namespace DorvaZa.FolderLinks
{
    /// <summary>
    /// Echo of the folder the links were added to.
    /// </summary>
    public class AddResult : PermissionDeniedBase
    {
        // This is an echo of the requested FolderID.
        public string FolderID { get; set; }
    }
}
