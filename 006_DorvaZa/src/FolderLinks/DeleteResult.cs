namespace DorvaZa.FolderLinks
{
    /// <summary>
    /// Echo of the folder the links were removed from.
    /// </summary>
    public class DeleteResult : PermissionDeniedBase
    {
        // This is an echo of the requested FolderID.
        public string FolderID { get; set; }
    }
}
