namespace DorvaZa.FolderLinks
{
    /// <summary>
    /// Echo of the phone book owner.
    /// </summary>
    public class MyPBDeleteResult : PermissionDeniedBase
    {
        // This is an echo of the requested UserID (Phone book owner's ID).
        public string UserID { get; set; }
    }
}
