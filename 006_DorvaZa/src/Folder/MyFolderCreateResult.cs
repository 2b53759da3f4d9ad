namespace DorvaZa.Folder
{
    /// <summary>
    /// Adds nothing to ResultBase and returns the folder ID with the permission fields.
    /// </summary>
    public class MyFolderCreateResult : ResultBase
    { }
}
